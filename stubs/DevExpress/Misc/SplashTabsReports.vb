' Stand-in for DevExpress splash/wait forms, tab control, reports, printing and rich-edit repository items.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraSplashScreen

    ''' <summary>Base of splash screens: a borderless form; commands sent to the manager arrive at ProcessCommand.</summary>
    Public Class SplashScreen
        Inherits DevExpress.XtraEditors.XtraForm

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
        End Sub

        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

    ''' <summary>Base of wait forms: a small form with a caption and a description.</summary>
    Public Class WaitForm
        Inherits DevExpress.XtraEditors.XtraForm

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            StartPosition = FormStartPosition.CenterParent
            ShowInTaskbar = False
        End Sub

        Public Overridable Sub SetCaption(caption As String)
            Text = caption
        End Sub

        Public Overridable Sub SetDescription(description As String)
        End Sub

        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

    ''' <summary>Shows one splash or wait form at a time without blocking the caller.</summary>
    Public Class SplashScreenManager
        Private Shared ReadOnly _default As New SplashScreenManager()
        Private Shared _form As Form

        Public Shared ReadOnly Property [Default] As SplashScreenManager
            Get
                Return _default
            End Get
        End Property

        Public Shared ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return _form IsNot Nothing AndAlso Not _form.IsDisposed
            End Get
        End Property

        Public Shared Sub ShowForm(owner As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwExceptionIfAlreadyOpened As Boolean)
            If IsSplashFormVisible Then
                If throwExceptionIfAlreadyOpened Then Throw New InvalidOperationException("A splash form is already shown.")
                Return
            End If
            ' The form is created and shown on the calling thread, and Application.DoEvents pumps
            ' messages once so that it paints. DevExpress runs splash and wait forms on a thread
            ' of their own. Here the form stays unresponsive while the caller works, and useFadeIn
            ' and useFadeOut are ignored.
            _form = DirectCast(Activator.CreateInstance(formType), Form)
            _form.TopMost = True
            If owner IsNot Nothing AndAlso owner.Visible AndAlso TypeOf _form Is WaitForm Then _form.StartPosition = FormStartPosition.CenterScreen
            _form.Show()
            _form.Refresh()
            Application.DoEvents()
        End Sub

        Public Shared Sub ShowForm(formType As Type)
            ShowForm(Nothing, formType, False, False, False)
        End Sub

        Public Shared Sub CloseForm(throwExceptionIfAlreadyClosed As Boolean)
            If Not IsSplashFormVisible Then
                If throwExceptionIfAlreadyClosed Then Throw New InvalidOperationException("No splash form is shown.")
                Return
            End If
            _form.Close()
            _form.Dispose()
            _form = Nothing
        End Sub

        Public Shared Sub CloseForm()
            CloseForm(False)
        End Sub

        ''' <summary>Hands a command to the shown form's ProcessCommand.</summary>
        Public Sub SendCommand(cmd As [Enum], arg As Object)
            ' ProcessCommand runs synchronously on the caller's thread. DevExpress passes the
            ' command over to the splash form's own thread.
            If Not IsSplashFormVisible Then Return
            If TypeOf _form Is SplashScreen Then DirectCast(_form, SplashScreen).ProcessCommand(cmd, arg)
            If TypeOf _form Is WaitForm Then DirectCast(_form, WaitForm).ProcessCommand(cmd, arg)
            _form.Refresh()
            Application.DoEvents()
        End Sub

        Public Sub SetWaitFormDescription(description As String)
            Dim w = TryCast(_form, WaitForm)
            If w Is Nothing OrElse w.IsDisposed Then Return
            w.SetDescription(description)
            w.Refresh()
            Application.DoEvents()
        End Sub

        Public Sub SetWaitFormCaption(caption As String)
            Dim w = TryCast(_form, WaitForm)
            If w Is Nothing OrElse w.IsDisposed Then Return
            w.SetCaption(caption)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTab

    Public Class XtraTabPage
        Inherits TabPage

        Public Property PageVisible As Boolean = True
        Public Property Tooltip As String = ""
        Public ReadOnly Property Appearance As New AppearanceObject()
    End Class

    ''' <summary>A TabControl whose headers can be hidden (ShowTabHeader = False).</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private _showHeader As DefaultBoolean = DefaultBoolean.Default

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return _showHeader
            End Get
            Set(value As DefaultBoolean)
                _showHeader = value
                If value = DefaultBoolean.False Then
                    Appearance = TabAppearance.FlatButtons
                    ItemSize = New Size(0, 1)
                    SizeMode = TabSizeMode.Fixed
                Else
                    Appearance = TabAppearance.Normal
                    SizeMode = TabSizeMode.Normal
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraPrinting

    Public Enum CommandVisibility
        None = 0
        Toolbar = 1
        Menu = 2
        All = 3
    End Enum

    Public Enum PrintingSystemCommand
        None = 0
        Open = 1
        Save = 2
        Print = 3
        PrintDirect = 4
        ExportFile = 5
        SendFile = 6
    End Enum

    ''' <summary>Which preview commands are shown.</summary>
    Public Class PrintingSystemBase
        Inherits Component

        Private ReadOnly _visibility As New Dictionary(Of PrintingSystemCommand, CommandVisibility)

        Public Function GetCommandVisibility(command As PrintingSystemCommand) As CommandVisibility
            Dim v As CommandVisibility
            Return If(_visibility.TryGetValue(command, v), v, CommandVisibility.All)
        End Function

        Public Sub SetCommandVisibility(command As PrintingSystemCommand, visibility As CommandVisibility)
            _visibility(command) = visibility
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraPrinting.Preview

    ''' <summary>A document preview area: an empty panel in the stand-in.</summary>
    Public Class DocumentViewer
        Inherits Panel

        Public Property IsMetric As Boolean
        ''' <summary>
        ''' IsMetric and DocumentSource are stored but never used: the panel draws nothing, whereas
        ''' the DevExpress DocumentViewer renders the document assigned to DocumentSource.
        ''' </summary>
        Public Property DocumentSource As Object
    End Class

End Namespace

Namespace DevExpress.XtraReports.UI

    ''' <summary>A report layout with its data source; the stand-in keeps the layout bytes and shows no pages.</summary>
    Public Class XtraReport
        Inherits Component

        ''' <summary>
        ''' DataSource, DataAdapter and DataMember are stored but never read. In DevExpress they
        ''' supply the rows the report prints.
        ''' </summary>
        Public Property DataSource As Object
        Public Property DataAdapter As Object
        Public Property DataMember As String = ""
        Public Property LayoutData As Byte()

        Public Sub LoadLayout(stream As IO.Stream)
            Using ms As New IO.MemoryStream()
                stream.CopyTo(ms)
                LayoutData = ms.ToArray()
            End Using
        End Sub

        Public Sub LoadLayout(fileName As String)
            LayoutData = IO.File.ReadAllBytes(fileName)
        End Sub
    End Class

    ''' <summary>Shows a report preview: a plain dialog saying the report was loaded.</summary>
    Public Class ReportPrintTool
        Implements IDisposable

        Public Sub New(report As XtraReport)
            Me.Report = report
            PrintingSystem = New DevExpress.XtraPrinting.PrintingSystemBase()
        End Sub

        Public ReadOnly Property Report As XtraReport
        Public ReadOnly Property PrintingSystem As DevExpress.XtraPrinting.PrintingSystemBase

        Public Sub ShowRibbonPreviewDialog()
            Using f As New Form With {.Text = "Report preview", .Size = New Size(640, 480), .StartPosition = FormStartPosition.CenterParent}
                f.Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                                               .Text = "The report layout was loaded (" & If(Report.LayoutData Is Nothing, 0, Report.LayoutData.Length) & " bytes)."})
                f.ShowDialog()
            End Using
        End Sub

        ''' <summary>
        ''' DevExpress opens the bar-style preview here instead of the ribbon one. In this stub both
        ''' calls show the same plain dialog.
        ''' </summary>
        Public Sub ShowPreviewDialog()
            ShowRibbonPreviewDialog()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            PrintingSystem.Dispose()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit

    ''' <summary>A rich-text editor on a RichTextBox.</summary>
    Public Class RichEditControl
        Inherits RichTextBox

        Public Property MenuManager As Object
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.Design

    Public Class RepositoryItemRichEditFontSizeEdit
        Inherits RepositoryItemComboBox

        Public Property Control As Object
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.Forms.Design

    Public Class RepositoryItemBorderLineStyle
        Inherits RepositoryItemComboBox

        Public Property Control As Object
    End Class

    Public Class RepositoryItemBorderLineWeight
        Inherits RepositoryItemComboBox

        Public Property Control As Object
    End Class

    Public Class RepositoryItemFloatingObjectOutlineWeight
        Inherits RepositoryItemComboBox

        Public Property Control As Object
    End Class

End Namespace
