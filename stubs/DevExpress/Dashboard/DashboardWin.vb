' Stand-in for DevExpress.DashboardWin: a viewer that loads each SQL data source through the program's connection
' handlers and shows every item as a caption over a grid of its rows, and a designer with a plain editing surface.
Imports System.ComponentModel
Imports DevExpress.DashboardCommon
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports DevExpress.Utils
Imports DevExpress.XtraBars

Namespace DevExpress.DashboardWin

    Public Enum DashboardSaveCommand
        Save = 0
        SaveAs = 1
    End Enum

    <Flags>
    Public Enum DashboardSqlDataProvider
        None = 0
        MsSql = 1
        Firebird = 2
        PervasiveSql = 4
        Postgres = 8
        CustomSQL = 16
        All = 31
    End Enum

    <Flags>
    Public Enum DashboardDesignerDataSourceType
        None = 0
        Sql = 1
        SqlDataSource = 1
        ExcelDataSource = 2
        All = 3
    End Enum

    Public Class DashboardImageExportOptions
        Public Property ExportFilters As Boolean
    End Class

    Public Class DashboardPdfExportOptions
        Public Property ExportFilters As Boolean
        Public Property DashboardStatePosition As DashboardStateExportPosition
    End Class

    Public Class DashboardPrintPreviewOptions
        Public Property ExportFilters As Boolean
        Public Property DashboardStatePosition As DashboardStateExportPosition
    End Class

    Public Class DataSourceWizardSettings
        Public Property AvailableSqlDataProviders As DashboardSqlDataProvider = DashboardSqlDataProvider.All
        Public Property DisableNewConnections As Boolean
    End Class

    Public Class DashboardDataSourceWizardSettings
        Public Property AvailableDataSourceTypes As DashboardDesignerDataSourceType = DashboardDesignerDataSourceType.All
        Public ReadOnly Property SqlWizardSettings As New DevExpress.DataAccess.UI.Wizard.SqlWizardSettings()
    End Class

    Public Class DashboardCreatingEventArgs
        Inherits EventArgs

        Public Sub New(dashboard As Dashboard)
            Me.Dashboard = dashboard
        End Sub

        Public ReadOnly Property Dashboard As Dashboard
        Public Property Handled As Boolean
    End Class

    Public Class DashboardSavingEventArgs
        Inherits EventArgs

        Public Sub New(command As DashboardSaveCommand)
            Me.Command = command
        End Sub

        Public ReadOnly Property Command As DashboardSaveCommand
        Public Property Handled As Boolean
        Public Property Saved As Boolean
    End Class

    Public Class DashboardLoadedEventArgs
        Inherits EventArgs

        Public Sub New(dashboard As Dashboard)
            Me.Dashboard = dashboard
        End Sub

        Public ReadOnly Property Dashboard As Dashboard
    End Class

    Public Class DashboardItemMouseActionEventArgs
        Inherits EventArgs

        Public Sub New(dashboardItemName As String, mouse As MouseEventArgs)
            Me.DashboardItemName = dashboardItemName
            Me.MouseEventArgs = mouse
        End Sub

        Public ReadOnly Property DashboardItemName As String
        Public ReadOnly Property MouseEventArgs As MouseEventArgs
    End Class

    ''' <summary>The context menu of dashboard items: a list of item links.</summary>
    Public Class DashboardPopupMenu
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Nothing)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Name As String = ""
        Public Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Loads a dashboard's data and shows it: title, then each item as a caption over a grid.</summary>
    Friend Class DashboardRenderer
        Private ReadOnly _owner As Control
        Private ReadOnly _tables As New Dictionary(Of String, DataTable)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _errors As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Event ConfigureDataConnection As EventHandler(Of DashboardConfigureDataConnectionEventArgs)
        Public Event ConnectionError As EventHandler(Of DashboardConnectionErrorEventArgs)
        Public Event CustomParameters As EventHandler(Of CustomParametersEventArgs)
        Public Event DataLoading As EventHandler(Of DataLoadingEventArgs)
        Public Event DataLoadingError As EventHandler(Of DataLoadingErrorEventArgs)
        Public Event ItemClick As EventHandler(Of DashboardItemMouseActionEventArgs)
        Public Event ItemDoubleClick As EventHandler(Of DashboardItemMouseActionEventArgs)

        Public ReadOnly Surface As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 1, .AutoScroll = True}

        Public Sub New(owner As Control)
            _owner = owner
        End Sub

        Private Shared Function Key(ds As IDashboardDataSource, query As String) As String
            Return ds.ComponentName & "|" & query
        End Function

        ''' <summary>Runs every query of every SQL data source with the current parameter values.</summary>
        Public Sub LoadData(d As Dashboard)
            _tables.Clear()
            _errors.Clear()
            If d Is Nothing Then Return
            Dim pe As New CustomParametersEventArgs(d.Parameters.ToList())
            RaiseEvent CustomParameters(_owner, pe)
            Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each p In pe.Parameters
                values(p.Name) = p.Value
            Next
            Dim loadErrors As New List(Of DataLoadingError)
            ' Only SQL sources are loaded here. Excel sources get no table, so items bound to them
            ' show an empty grid, unlike DevExpress, which loads the Excel data.
            For Each ds In d.DataSources.OfType(Of DashboardSqlDataSource)()
                Dim ce As New DashboardConfigureDataConnectionEventArgs(ds.ConnectionName, ds.Name, ds.ConnectionParameters)
                RaiseEvent ConfigureDataConnection(_owner, ce)
                If ce.ConnectionParameters IsNot ds.ConnectionParameters Then ds.ConnectionParameters = ce.ConnectionParameters
                RaiseEvent DataLoading(_owner, New DataLoadingEventArgs(ds.Name, ds.ComponentName))
                Try
                    ds.Connection.Close()
                    ds.Connection.Open()
                Catch ex As Exception
                    Dim ee As New DashboardConnectionErrorEventArgs(ds.ConnectionName, ds.Name, ds.ConnectionParameters, ex)
                    RaiseEvent ConnectionError(_owner, ee)
                    If Not ee.Handled Then MessageBox.Show(ex.Message, "Connection error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    For Each q In ds.Queries
                        _errors(Key(ds, q.Name)) = ex.Message
                    Next
                    Continue For
                End Try
                For Each q In ds.Queries
                    Try
                        _tables(Key(ds, q.Name)) = ds.RunQuery(q, values)
                    Catch ex As Exception
                        _errors(Key(ds, q.Name)) = ex.Message
                        loadErrors.Add(New DataLoadingError(ds.Name, ex.Message))
                    End Try
                Next
                ds.Connection.Close()
            Next
            If loadErrors.Count > 0 Then
                Dim le As New DataLoadingErrorEventArgs(loadErrors)
                RaiseEvent DataLoadingError(_owner, le)
                If Not le.Handled Then MessageBox.Show(String.Join(Environment.NewLine, loadErrors.Select(Function(x) x.Error)), "Data loading error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Sub

        ''' <summary>Rebuilds the shown items from the loaded tables.</summary>
        Public Sub Show(d As Dashboard)
            Surface.SuspendLayout()
            For Each c As Control In Surface.Controls.Cast(Of Control)().ToList()
                c.Dispose()
            Next
            Surface.RowStyles.Clear()
            Surface.RowCount = 0
            If d IsNot Nothing Then
                If d.Title.Visible AndAlso d.Title.Text <> "" Then
                    AddRow(New Label With {.Text = d.Title.Text, .Dock = DockStyle.Fill, .Font = New Font(Surface.Font.FontFamily, 14, FontStyle.Bold), .Height = 32}, SizeType.Absolute, 34)
                End If
                Dim share = If(d.Items.Count = 0, 100, 100.0F / d.Items.Count)
                For Each item In d.Items
                    AddRow(MakeItem(item), SizeType.Percent, share)
                Next
            End If
            Surface.ResumeLayout()
        End Sub

        Private Sub AddRow(c As Control, type As SizeType, size As Single)
            Surface.RowCount += 1
            Surface.RowStyles.Add(New RowStyle(type, size))
            Surface.Controls.Add(c, 0, Surface.RowCount - 1)
        End Sub

        Private Function MakeItem(item As DashboardItem) As Control
            Dim box As New Panel With {.Dock = DockStyle.Fill, .MinimumSize = New Size(0, 120), .Name = item.ComponentName}
            Dim caption As New Label With {.Text = If(item.Name <> "", item.Name, item.ComponentName), .Dock = DockStyle.Top, .Height = 20, .Font = New Font(Surface.Font, FontStyle.Bold)}
            Dim grid As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill}
            Dim table As DataTable = Nothing
            Dim message As String = Nothing
            If item.DataSource IsNot Nothing Then
                Dim query = item.DataMember
                Dim sql = TryCast(item.DataSource, DashboardSqlDataSource)
                If String.IsNullOrEmpty(query) AndAlso sql IsNot Nothing AndAlso sql.Queries.Count > 0 Then query = sql.Queries(0).Name
                Dim k = Key(item.DataSource, query)
                _tables.TryGetValue(k, table)
                _errors.TryGetValue(k, message)
            End If
            grid.DataSource = table
            Dim name = item.ComponentName
            AddHandler grid.Click, Sub(s, e) RaiseEvent ItemClick(_owner, New DashboardItemMouseActionEventArgs(name, Nothing))
            AddHandler grid.DoubleClick, Sub(s, e) RaiseEvent ItemDoubleClick(_owner, New DashboardItemMouseActionEventArgs(name, TryCast(e, MouseEventArgs)))
            box.Controls.Add(grid)
            If message IsNot Nothing Then box.Controls.Add(New Label With {.Text = message, .Dock = DockStyle.Top, .ForeColor = Color.DarkRed, .Height = 32})
            box.Controls.Add(caption)
            Return box
        End Function
    End Class

    ''' <summary>Shows a dashboard: on Dashboard set and on ReloadData it loads the data sources and shows the items.</summary>
    Public Class DashboardViewer
        Inherits UserControl
        Implements ISupportInitialize

        Private _dashboard As Dashboard
        Private ReadOnly _renderer As DashboardRenderer

        Public Event ConfigureDataConnection As EventHandler(Of DashboardConfigureDataConnectionEventArgs)
        Public Event ConnectionError As EventHandler(Of DashboardConnectionErrorEventArgs)
        ''' <summary>
        ''' This event is declared but never raised in this stub. DevExpress raises it so a handler
        ''' can change a query's filter before the query runs.
        ''' </summary>
        Public Event CustomFilterExpression As EventHandler(Of DevExpress.DataAccess.CustomFilterExpressionEventArgs)
        Public Event CustomParameters As EventHandler(Of CustomParametersEventArgs)
        Public Event DashboardItemClick As EventHandler(Of DashboardItemMouseActionEventArgs)
        Public Event DashboardItemDoubleClick As EventHandler(Of DashboardItemMouseActionEventArgs)
        Public Event DashboardLoaded As EventHandler(Of DashboardLoadedEventArgs)
        Public Event DataLoading As EventHandler(Of DataLoadingEventArgs)
        Public Event DataLoadingError As EventHandler(Of DataLoadingErrorEventArgs)

        Public Sub New()
            _renderer = New DashboardRenderer(Me)
            Controls.Add(_renderer.Surface)
            AddHandler _renderer.ConfigureDataConnection, Sub(s, e) RaiseEvent ConfigureDataConnection(Me, e)
            AddHandler _renderer.ConnectionError, Sub(s, e) RaiseEvent ConnectionError(Me, e)
            AddHandler _renderer.CustomParameters, Sub(s, e) RaiseEvent CustomParameters(Me, e)
            AddHandler _renderer.DataLoading, Sub(s, e) RaiseEvent DataLoading(Me, e)
            AddHandler _renderer.DataLoadingError, Sub(s, e) RaiseEvent DataLoadingError(Me, e)
            AddHandler _renderer.ItemClick, Sub(s, e) RaiseEvent DashboardItemClick(Me, e)
            AddHandler _renderer.ItemDoubleClick, Sub(s, e) RaiseEvent DashboardItemDoubleClick(Me, e)
        End Sub

        ''' <summary>
        ''' These print and export settings are only held. This stub has no printing or export,
        ''' unlike the DevExpress viewer, which applies them.
        ''' </summary>
        Public Property AllowPrintDashboardItems As Boolean
        Public ReadOnly Property ImageExportOptions As New DashboardImageExportOptions()
        Public ReadOnly Property PdfExportOptions As New DashboardPdfExportOptions()
        Public ReadOnly Property PrintPreviewOptions As New DashboardPrintPreviewOptions()
        Public ReadOnly Property Appearance As New AppearanceObject()

        Public Property Dashboard As Dashboard
            Get
                Return _dashboard
            End Get
            Set(value As Dashboard)
                _dashboard = value
                ReloadData()
                If value IsNot Nothing Then RaiseEvent DashboardLoaded(Me, New DashboardLoadedEventArgs(value))
            End Set
        End Property

        Public Sub ReloadData()
            _renderer.LoadData(_dashboard)
            _renderer.Show(_dashboard)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
