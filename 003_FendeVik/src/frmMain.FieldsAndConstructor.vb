' Holds the main ribbon form's state: references to each business type's shared Instance object, a
' few defaults, and one web service proxy shared by the class, while the constructor only builds
' the designer controls.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraTabbedMdi
Imports FendeVik.Licensing
Imports System.IO
Imports FendeVik.BusObj
Imports DevExpress.XtraGrid
Imports FendeVik.Common

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private DefaultDashboardId As Integer = 0

    Private _DefaultRefreshTime As Integer = 5
    ''' <summary>
    ''' Field initializers run before the constructor body, so these references are set before
    ''' InitializeComponent runs.
    ''' </summary>
    Private oLicense As FendeVik.Licensing.License = FendeVik.Licensing.License.Instance
    Private oDatabase As Database = Database.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private oReportingApp As ReportingApp = ReportingApp.Instance
    Private oDashboards As Dashboards = Dashboards.Instance
    Private oViews As Views = Views.Instance
    Private oStoredProcs As StoredProcs = StoredProcs.Instance
    Private oReports As Reports = Reports.Instance
    Private oCustomParameters As CustomParameters = CustomParameters.Instance
    Private oDashboardFavorites As DashboardFavorites = DashboardFavorites.Instance
    Private oDashboardDefault As DefaultDashboards = DefaultDashboards.Instance
    Private oCustomers As Customers = Customers.Instance

    ''' <summary>
    ''' Because this is Shared, every frmMain uses this single proxy, which is created once for the
    ''' class rather than once per form.
    ''' </summary>
    Public Shared remoteWebService As New ReportingAppWebSVC.ReportingAppWebService

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
