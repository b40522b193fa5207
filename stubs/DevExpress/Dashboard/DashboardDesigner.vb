' Stand-in for DevExpress.DashboardWin.DashboardDesigner and its bar controllers: a plain editing surface where a
' user sets the title, adds or edits SQL data sources (name and query) and adds grid items, over a live preview.
Imports System.ComponentModel
Imports DevExpress.DashboardCommon
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.DashboardWin

    Public Class DashboardDesigner
        Inherits UserControl
        Implements IServiceProvider

        Private _dashboard As Dashboard
        Private ReadOnly _renderer As DashboardRenderer
        Private ReadOnly _title As TextBox
        Private ReadOnly _sources As ComboBox

        Public Event ConfigureDataConnection As EventHandler(Of DashboardConfigureDataConnectionEventArgs)
        Public Event DashboardCreating As EventHandler(Of DashboardCreatingEventArgs)
        Public Event DashboardLoaded As EventHandler(Of DashboardLoadedEventArgs)
        Public Event DashboardSaving As EventHandler(Of DashboardSavingEventArgs)
        Public Event DataLoading As EventHandler(Of DataLoadingEventArgs)

        Public Sub New()
            _renderer = New DashboardRenderer(Me)
            AddHandler _renderer.ConfigureDataConnection, Sub(s, e) RaiseEvent ConfigureDataConnection(Me, e)
            AddHandler _renderer.DataLoading, Sub(s, e) RaiseEvent DataLoading(Me, e)
            Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32, .WrapContents = False}
            bar.Controls.Add(New Label With {.Text = "Title:", .AutoSize = True, .Margin = New Padding(3, 8, 0, 0)})
            _title = New TextBox With {.Width = 200, .Name = "txtTitle"}
            AddHandler _title.TextChanged, Sub(s, e) If _dashboard IsNot Nothing Then _dashboard.Title.Text = _title.Text
            bar.Controls.Add(_title)
            AddButton(bar, "Add SQL data source...", Sub() EditDataSource(Nothing))
            _sources = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 140, .Name = "cboDataSources"}
            bar.Controls.Add(_sources)
            AddButton(bar, "Edit data source...", Sub() EditDataSource(TryCast(_sources.SelectedItem, SourceEntry)?.Source))
            AddButton(bar, "Add grid item", Sub() AddGridItem())
            AddButton(bar, "Refresh", Sub() RefreshPreview())
            Controls.Add(_renderer.Surface)
            Controls.Add(bar)
            Dashboard = New Dashboard()
        End Sub

        Private Class SourceEntry
            Public Source As DashboardSqlDataSource
            Public Overrides Function ToString() As String
                Return Source.Name
            End Function
        End Class

        Private Shared Sub AddButton(bar As Control, text As String, action As Action)
            Dim b As New Button With {.Text = text, .AutoSize = True, .Name = "btn" & text.Replace(" ", "").Replace(".", "")}
            AddHandler b.Click, Sub(s, e) action()
            bar.Controls.Add(b)
        End Sub

        ''' <summary>The designer serves the backstage buttons (ServiceProvider) with its own services.</summary>
        Private Function ProvideService(serviceType As Type) As Object Implements IServiceProvider.GetService
            Return GetService(serviceType)
        End Function

        Public Property AllowPrintDashboardItems As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public Property BarAndDockingController As Object
        Public ReadOnly Property ImageExportOptions As New DashboardImageExportOptions()
        Public ReadOnly Property PdfExportOptions As New DashboardPdfExportOptions()
        Public ReadOnly Property PrintPreviewOptions As New DashboardPrintPreviewOptions()
        Public Property MenuManager As Object
        Public Property PopupMenu As DashboardPopupMenu
        Public ReadOnly Property DataSourceWizard As New DashboardDataSourceWizardSettings()
        Public ReadOnly Property DataSourceWizardSettings As New DataSourceWizardSettings()

        Public Property Dashboard As Dashboard
            Get
                Return _dashboard
            End Get
            Set(value As Dashboard)
                _dashboard = If(value, New Dashboard())
                _title.Text = _dashboard.Title.Text
                RefreshPreview()
                RaiseEvent DashboardLoaded(Me, New DashboardLoadedEventArgs(_dashboard))
            End Set
        End Property

        Public Sub LoadDashboard(stream As IO.Stream)
            Dim d As New Dashboard()
            d.LoadFromXml(stream)
            Dashboard = d
        End Sub

        Public Sub LoadDashboard(fileName As String)
            Dim d As New Dashboard()
            d.LoadFromXml(fileName)
            Dashboard = d
        End Sub

        ''' <summary>Reloads the data and redraws the items.</summary>
        Public Sub RefreshPreview()
            _sources.Items.Clear()
            For Each ds In _dashboard.DataSources.OfType(Of DashboardSqlDataSource)()
                _sources.Items.Add(New SourceEntry With {.Source = ds})
            Next
            If _sources.Items.Count > 0 Then _sources.SelectedIndex = _sources.Items.Count - 1
            _renderer.LoadData(_dashboard)
            _renderer.Show(_dashboard)
        End Sub

#Region "Commands"

        ''' <summary>Starts a new dashboard: the program may add data sources in DashboardCreating.</summary>
        Public Sub CreateDashboard()
            Dim d As New Dashboard()
            Dim e As New DashboardCreatingEventArgs(d)
            RaiseEvent DashboardCreating(Me, e)
            Dashboard = d
        End Sub

        ''' <summary>Saves through DashboardSaving; when the program does not handle it, to a file the user picks.</summary>
        Public Sub SaveDashboard(command As DashboardSaveCommand)
            Dim e As New DashboardSavingEventArgs(command)
            RaiseEvent DashboardSaving(Me, e)
            If e.Handled Then Return
            Using dlg As New SaveFileDialog With {.Filter = "Dashboard (*.xml)|*.xml"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then _dashboard.SaveToXml(dlg.FileName)
            End Using
        End Sub

        Public Sub OpenDashboard()
            Using dlg As New OpenFileDialog With {.Filter = "Dashboard (*.xml)|*.xml"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then LoadDashboard(dlg.FileName)
            End Using
        End Sub

        ''' <summary>Asks for a data source's name, connection string (new sources only) and query, then adds or updates it.</summary>
        Public Sub EditDataSource(source As DashboardSqlDataSource)
            Using f As New Form With {.Text = If(source Is Nothing, "Add SQL data source", "Edit SQL data source"), .Size = New Size(560, 420),
                                      .StartPosition = FormStartPosition.CenterParent, .FormBorderStyle = FormBorderStyle.SizableToolWindow}
                Dim layout As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .RowCount = 5}
                layout.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 110))
                layout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                Dim nameBox As New TextBox With {.Dock = DockStyle.Fill, .Name = "txtName", .Text = If(source Is Nothing, "Query" & (_dashboard.DataSources.Count + 1), source.Name)}
                Dim template = If(source, _dashboard.DataSources.OfType(Of DashboardSqlDataSource)().FirstOrDefault())
                Dim connBox As New TextBox With {.Dock = DockStyle.Fill, .Name = "txtConnection", .Enabled = source Is Nothing,
                                                 .Text = If(template Is Nothing, "", If(template.Connection.ConnectionString, ""))}
                Dim queryBox As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Both, .Name = "txtQuery", .AcceptsReturn = True,
                                                  .Text = If(source Is Nothing OrElse source.Queries.Count = 0, "SELECT 1 AS Value", source.Queries(0).Sql)}
                layout.Controls.Add(New Label With {.Text = "Name", .AutoSize = True}, 0, 0)
                layout.Controls.Add(nameBox, 1, 0)
                layout.Controls.Add(New Label With {.Text = "Connection", .AutoSize = True}, 0, 1)
                layout.Controls.Add(connBox, 1, 1)
                layout.Controls.Add(New Label With {.Text = "Query (SQL)", .AutoSize = True}, 0, 2)
                layout.Controls.Add(queryBox, 1, 2)
                layout.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
                layout.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
                layout.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Name = "btnOK"}
                layout.Controls.Add(ok, 1, 3)
                f.AcceptButton = Nothing
                f.Controls.Add(layout)
                If f.ShowDialog(Me) <> DialogResult.OK Then Return
                If source Is Nothing Then
                    Dim parameters As DataConnectionParametersBase
                    If template IsNot Nothing AndAlso connBox.Text = If(template.Connection.ConnectionString, "") Then
                        parameters = template.ConnectionParameters
                        source = New DashboardSqlDataSource(template.ConnectionName, parameters)
                    Else
                        source = New DashboardSqlDataSource(nameBox.Text, New CustomStringConnectionParameters(connBox.Text))
                    End If
                    _dashboard.DataSources.Add(source)
                End If
                source.Name = nameBox.Text
                source.Queries.Clear()
                source.Queries.Add(New CustomSqlQuery(nameBox.Text, queryBox.Text))
            End Using
            RefreshPreview()
        End Sub

        ''' <summary>Adds a grid item over the selected data source.</summary>
        Public Sub AddGridItem()
            Dim entry = TryCast(_sources.SelectedItem, SourceEntry)
            If entry Is Nothing Then
                MessageBox.Show(Me, "Add a data source first.", "Grid", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Dim n = _dashboard.Items.Count + 1
            _dashboard.Items.Add(New GridDashboardItem With {.ComponentName = "gridDashboardItem" & n, .Name = entry.Source.Name,
                                                             .DataSource = entry.Source, .DataMember = If(entry.Source.Queries.Count > 0, entry.Source.Queries(0).Name, "")})
            RefreshPreview()
        End Sub

        ''' <summary>Runs the command of a dashboard bar item by its kind.</summary>
        Friend Sub Execute(item As BarItem)
            Select Case item.GetType().Name
                Case "FileNewBarItem" : CreateDashboard()
                Case "FileOpenBarItem" : OpenDashboard()
                Case "FileSaveBarItem" : SaveDashboard(DashboardSaveCommand.Save)
                Case "FileSaveAsBarItem" : SaveDashboard(DashboardSaveCommand.SaveAs)
                Case "NewDataSourceBarItem", "AddQueryBarItem" : EditDataSource(Nothing)
                Case "EditQueryBarItem", "EditDataSourceBarItem", "EditSqlConnectionBarItem"
                    EditDataSource(TryCast(_sources.SelectedItem, SourceEntry)?.Source)
                Case "InsertGridBarItem" : AddGridItem()
                Case "DashboardTitleBarItem" : _title.Focus()
                Case "UpdateDataBarItem" : RefreshPreview()
            End Select
        End Sub

        ''' <summary>The plain caption of each bar item kind that Execute runs.</summary>
        Friend Shared ReadOnly Captions As New Dictionary(Of String, String) From {
            {"FileNewBarItem", "New"}, {"FileOpenBarItem", "Open"}, {"FileSaveBarItem", "Save"}, {"FileSaveAsBarItem", "Save As"},
            {"NewDataSourceBarItem", "New Data Source"}, {"AddQueryBarItem", "Add Query"}, {"EditQueryBarItem", "Edit Query"},
            {"EditSqlConnectionBarItem", "Edit Data Source"}, {"InsertGridBarItem", "Grid"}, {"DashboardTitleBarItem", "Edit Title"},
            {"UpdateDataBarItem", "Reload"}}

#End Region

        ''' <summary>Makes a ribbon with the designer's file, data and item commands and puts it on the parent form.</summary>
        Public Function CreateRibbon() As RibbonControl
            ' This stub's ribbon holds a single Home page with seven command items in three
            ' groups, whereas DevExpress's CreateRibbon builds the designer's full set of ribbon
            ' pages, groups and commands.
            Dim ribbon As New RibbonControl()
            Dim page As New DevExpress.DashboardWin.Bars.HomeRibbonPage With {.Text = "Home", .Name = "pageHome"}
            Dim file As New RibbonPageGroup("File")
            Dim data As New RibbonPageGroup("Data")
            Dim items As New RibbonPageGroup("Items")
            Dim controller As New DevExpress.DashboardWin.Bars.DashboardBarController()
            Dim add = Sub(group As RibbonPageGroup, item As BarItem, caption As String)
                          item.Caption = caption
                          ribbon.Items.Add(item)
                          group.ItemLinks.Add(item)
                          controller.BarItems.Add(item)
                      End Sub
            add(file, New DevExpress.DashboardWin.Bars.FileNewBarItem(), "New")
            add(file, New DevExpress.DashboardWin.Bars.FileOpenBarItem(), "Open")
            add(file, New DevExpress.DashboardWin.Bars.FileSaveBarItem(), "Save")
            add(file, New DevExpress.DashboardWin.Bars.FileSaveAsBarItem(), "Save As")
            add(data, New DevExpress.DashboardWin.Bars.NewDataSourceBarItem(), "New Data Source")
            add(data, New DevExpress.DashboardWin.Bars.EditQueryBarItem(), "Edit Query")
            add(items, New DevExpress.DashboardWin.Bars.InsertGridBarItem(), "Grid")
            page.Groups.AddRange({file, data, items})
            ribbon.Pages.Add(page)
            controller.Control = Me
            If Parent IsNot Nothing Then
                Parent.Controls.Add(ribbon)
                Dim rf = TryCast(Parent, RibbonForm)
                If rf IsNot Nothing Then rf.Ribbon = ribbon
            End If
            Return ribbon
        End Function
    End Class

End Namespace

Namespace DevExpress.DashboardWin.Bars

    ''' <summary>Connects dashboard bar items to a designer: clicking one runs its command there.</summary>
    Public Class DashboardBarController
        Inherits Component
        Implements ISupportInitialize

        Private _control As DashboardDesigner

        Public Sub New()
            BarItems = New ControllerItems(Me)
        End Sub

        Public ReadOnly Property BarItems As BarItemList

        Public Property Control As DashboardDesigner
            Get
                Return _control
            End Get
            Set(value As DashboardDesigner)
                _control = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Runs the item's command on click; an item the designer can't run is hidden, one without a caption gets its plain one.</summary>
        Friend Sub Hook(item As BarItem)
            Dim caption As String = Nothing
            item.Unsupported = Not DashboardDesigner.Captions.TryGetValue(item.GetType().Name, caption)
            If item.Caption = "" Then item.Caption = caption
            AddHandler item.ItemClick, Sub(s, e) If _control IsNot Nothing Then _control.Execute(item)
        End Sub

        Private Class ControllerItems
            Inherits BarItemList

            Private ReadOnly _owner As DashboardBarController

            Public Sub New(owner As DashboardBarController)
                _owner = owner
            End Sub

            Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
                MyBase.InsertItem(index, item)
                _owner.Hook(item)
            End Sub
        End Class
    End Class

    ''' <summary>Connects text-box editor items to a designer: kept, the stand-in has no text-box items.</summary>
    Public Class TextBoxEditorBarController
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property BarItems As New BarItemList()
        Public Property Designer As DashboardDesigner

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The backstage (file) view of the designer: an empty panel in the stand-in.</summary>
    Public Class DashboardBackstageViewControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            Visible = False
        End Sub

        Public Property Ribbon As RibbonControl
        Public Property OwnerControl As Control

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DashboardBackstageButton
        Inherits Component

        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property Glyph As Image
        Public Property ServiceProvider As IServiceProvider
    End Class

    Public Class DashboardBackstageNewButton
        Inherits DashboardBackstageButton
    End Class

    Public Class DashboardBackstageOpenButton
        Inherits DashboardBackstageButton
    End Class

    Public Class DashboardBackstageSaveButton
        Inherits DashboardBackstageButton
    End Class

    Public Class DashboardBackstageSaveAsButton
        Inherits DashboardBackstageButton
    End Class

    Public Class RecentDashboardsControl
        Inherits BackstageViewClientControl
    End Class

    Public Class DashboardBackstageRecentTab
        Inherits Component

        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property ContentControl As Control
        Public Property RecentDashboardsControl As RecentDashboardsControl
        Public Property Selected As Boolean
    End Class

End Namespace

Namespace DevExpress.DashboardWin.Native

    Public Class DashboardBarAndDockingController
        Inherits DevExpress.XtraBars.BarAndDockingController
    End Class

End Namespace
