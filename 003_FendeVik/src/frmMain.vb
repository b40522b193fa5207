' Part of the main ribbon form that holds the designer's component container, a timer field, two
' delay constants and the licensing constants: the license name and an RSA public key in XML form.
Imports System.ComponentModel
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit
Imports DevExpress.DataAccess.DashboardConnectionHelpers
Imports FendeVik.Licensing
Imports FendeVik.Snapshot.BO
Imports DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
Imports FendeVik.Snapshot.Common.Utilities
Imports FendeVik.Snapshot.DAC
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing

Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardWin
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.DataAccess.Native.Sql

Partial Public Class frmMain

#Region " Windows Form Designer generated code"

    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

    ''' <summary>
    ''' Both delay constants are fixed at compile time, so changing them means rebuilding.
    ''' </summary>
    Const delay As Integer = 0
    Const usedelay As Boolean = True
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so handlers that touch controls must marshal to the UI thread.
    ''' </summary>
    Private _timer As System.Timers.Timer


#Region " Licensing Variables "

    Public Const ApplicationLicenseName As String = "Snapshot"
    ''' <summary>
    ''' This holds only the public half of an RSA key, with Modulus and Exponent in the XML layout
    ''' that RSA.FromXmlString reads, so it can verify signatures but cannot create them.
    ''' </summary>
    Public Const LicensePublicKey As String = "<RSAKeyValue><Modulus>xnD8kMnnZgCVaJBFrch9FaUo1epkDR7XHhw92CV8VXeZa0jUv2IIpWGLt/S1T0J7xA6f2Um/UP880ILYW6TdoeQgLr0XtQllgGYDi9ks0rbC5H7gxk5pV36QTs0niad1QX/3oQ3tsCmbUbMXf2aGcs8VKwVJfEaU69ZdEsl/PWc=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"

#End Region

#Region " Declarations "

#End Region

End Class
