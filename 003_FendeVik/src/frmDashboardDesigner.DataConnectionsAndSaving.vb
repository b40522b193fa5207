' Connects a dashboard designer form to the business system database and controls how dashboards
' are created and saved. When a new dashboard is created, one server-mode SQL data source named
' "Default" is built from the connection settings held by oBusSysDatabase. Four database engines
' are handled. The ribbon is then trimmed or widened depending on whether the license marks a
' partner. On Save, credentials and connection details are cleared from the SQL data sources, and
' the layout is written as XML into the database: either as a new record linked to its required
' views and stored procedures, or as an update of the record chosen by DashboardID. Save As writes
' the layout to an XML file instead.
Imports FendeVik.Licensing

Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardWin
Imports DevExpress.XtraBars
Imports DevExpress.DashboardWin.Bars
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.DataAccess
Imports DevExpress.DataAccess.Excel
Imports DevExpress.DataAccess.DataFederation
Imports DevExpress.DataAccess.Sql
Imports DevExpress.DataAccess.ConnectionParameters


Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmDashboardDesigner

    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Command timeout applied to each SQL data source, both when it is created and again on save:
    ''' 10 * 60 = 600 seconds.
    ''' </summary>
    Private Const DashboardCommandTimeout = 10 * 60

    ''' <summary>
    ''' A value of 0 means the dashboard has no database record yet. The save handler uses that to
    ''' choose the insert path, then stores the new record's ID here so later saves take the update
    ''' path.
    ''' </summary>
    Public Property DashboardID() As Int32
        Get
            Return _DashboardID
        End Get
        Set(ByVal Value As Int32)
            _DashboardID = Value
        End Set
    End Property

    ''' <summary>
    ''' Overwritten by the category picked in the save dialog when a new dashboard is saved for the
    ''' first time.
    ''' </summary>
    Public Property DasbboardCategoryID() As Int32
        Get
            Return _DasbboardCategoryID
        End Get
        Set(ByVal Value As Int32)
            _DasbboardCategoryID = Value
        End Set
    End Property


    ''' <summary>
    ''' Passed to the save dialog, and it decides whether a customer ID is taken from the dialog and
    ''' stored on the new record.
    ''' </summary>
    Public Property isCustomDashboard() As Boolean
        Get
            Return _isCustomDashboard
        End Get
        Set(ByVal Value As Boolean)
            _isCustomDashboard = Value
        End Set
    End Property

    ''' <summary>
    ''' Only filled from the save dialog, and only written to the record, when isCustomDashboard is
    ''' True.
    ''' </summary>
    Public Property DashboardCustomerID() As Int32
        Get
            Return _DashboardCustomerID
        End Get
        Set(ByVal Value As Int32)
            _DashboardCustomerID = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only setters that keep the connection settings in private fields of the form.
    ''' </summary>
    Public WriteOnly Property SQLDatabaseServer As String
        Set(ByVal value As String)
            _SQLDatabaseServer = value
        End Set
    End Property

    Public WriteOnly Property SQLDatabaseName As String
        Set(ByVal value As String)
            _SQLDatabaseName = value
        End Set
    End Property

    Public WriteOnly Property SQLDatabaseUsername As String
        Set(ByVal value As String)
            _SQLDatabaseUsername = value
        End Set
    End Property

    Public WriteOnly Property SQLDatabasePassword As String
        Set(ByVal value As String)
            _SQLDatabasePassword = value
        End Set
    End Property

    ''' <summary>
    ''' UseSQLAuth and UseWindowsAuth both set the same field, so whichever is called last decides
    ''' the authorization type.
    ''' </summary>
    Public Sub UseSQLAuth()
        _SQLDatabaseAuthType = MsSqlAuthorizationType.SqlServer
    End Sub

    Public Sub UseWindowsAuth()
        _SQLDatabaseAuthType = MsSqlAuthorizationType.Windows
    End Sub

    ''' <summary>
    ''' Hands every connection-configuration request from the designer to oBusSysDatabase, together
    ''' with the current DashboardID.
    ''' </summary>
    Private Sub DashboardDesigner1_ConfigureDataConnection(sender As Object, e As DashboardConfigureDataConnectionEventArgs) Handles DashboardDesigner1.ConfigureDataConnection
        oBusSysDatabase.HandleDashboardConnection(e, _DashboardID, True)
    End Sub

    ''' <summary>
    ''' Builds the data source for a brand-new dashboard from oBusSysDatabase's DatabaseType. Every
    ''' recognised engine follows the same steps: fill the connection parameters, wrap them in a
    ''' server-mode data source, open the connection, set the timeout, and add the source to the
    ''' dashboard.
    ''' </summary>
    Private Sub DashboardDesigner1_DashboardCreating(sender As Object, e As DashboardCreatingEventArgs) Handles DashboardDesigner1.DashboardCreating
        If oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.MSSQL Then
            Dim ConnectionParams As New MsSqlConnectionParameters()
            ' With SQL Server authentication the user name and password are copied. Otherwise
            ' Windows authentication is used and no credentials are set.
            If oBusSysDatabase.SQLDatabaseAuthType = MsSqlAuthorizationType.SqlServer Then
                ConnectionParams.AuthorizationType = MsSqlAuthorizationType.SqlServer
                ConnectionParams.UserName = oBusSysDatabase.SQLDatabaseUsername
                ConnectionParams.Password = oBusSysDatabase.SQLDatabasePassword
            Else
                ConnectionParams.AuthorizationType = MsSqlAuthorizationType.Windows
            End If
            ConnectionParams.ServerName = oBusSysDatabase.SQLDatabaseServer
            ConnectionParams.DatabaseName = oBusSysDatabase.SQLDatabaseName

            ' Server processing mode makes the dashboard run its queries against the database
            ' rather than loading the data into memory. Because Open() is called here, an
            ' unreachable server raises its error while the dashboard is being created.
            Dim DashboardDataSource As DashboardSqlDataSource = New DashboardSqlDataSource("Default", ConnectionParams)
            DashboardDataSource.DataProcessingMode = DataProcessingMode.Server
            DashboardDataSource.Connection.Open()
            DashboardDataSource.ConnectionOptions.CommandTimeout = DashboardCommandTimeout
            e.Dashboard.DataSources.Add(DashboardDataSource)

        ElseIf oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.Firebird Then
            ' Firebird, Pervasive and Postgres always take a user name and password; there is no
            ' authorization choice for these engines.
            Dim ConnectionParams As New FireBirdConnectionParameters
            ConnectionParams.UserName = oBusSysDatabase.FBUsername
            ConnectionParams.Password = oBusSysDatabase.FBPassword
            ConnectionParams.ServerName = oBusSysDatabase.FBServer
            ConnectionParams.DatabaseName = oBusSysDatabase.FBDatabase

            Dim DashboardDataSource As DashboardSqlDataSource = New DashboardSqlDataSource("Default", ConnectionParams)
            DashboardDataSource.DataProcessingMode = DataProcessingMode.Server
            DashboardDataSource.Connection.Open()
            DashboardDataSource.ConnectionOptions.CommandTimeout = DashboardCommandTimeout
            e.Dashboard.DataSources.Add(DashboardDataSource)
        ElseIf oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.Pervasive Then
            Dim ConnectionParams As New PervasiveSqlConnectionParameters
            ConnectionParams.UserName = oBusSysDatabase.PSQLDatabaseUsername
            ConnectionParams.Password = oBusSysDatabase.PSQLDatabasePassword
            ConnectionParams.ServerName = oBusSysDatabase.PSQLDatabaseServer
            ConnectionParams.DatabaseName = oBusSysDatabase.PSQLDatabaseName
            Dim DashboardDataSource As DashboardSqlDataSource = New DashboardSqlDataSource("Default", ConnectionParams)
            DashboardDataSource.DataProcessingMode = DataProcessingMode.Server
            DashboardDataSource.Connection.Open()
            DashboardDataSource.ConnectionOptions.CommandTimeout = DashboardCommandTimeout
            e.Dashboard.DataSources.Add(DashboardDataSource)
        ElseIf oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.Postgres Then
            Dim ConnectionParams As New PostgreSqlConnectionParameters
            ConnectionParams.UserName = oBusSysDatabase.PostgresDatabaseUsername
            ConnectionParams.Password = oBusSysDatabase.PostgresDatabasePassword
            ConnectionParams.ServerName = oBusSysDatabase.PostgresDatabaseServer
            ConnectionParams.DatabaseName = oBusSysDatabase.PostgresDatabaseName
            Dim DashboardDataSource As DashboardSqlDataSource = New DashboardSqlDataSource("Default", ConnectionParams)
            DashboardDataSource.DataProcessingMode = DataProcessingMode.Server
            DashboardDataSource.Connection.Open()
            DashboardDataSource.ConnectionOptions.CommandTimeout = DashboardCommandTimeout
            e.Dashboard.DataSources.Add(DashboardDataSource)
        Else
            ' For an unrecognised type no data source is added, but the event is still marked
            ' handled, so the new dashboard starts with no data sources.
            Logger.debug("Unknown database type found when creating new dashboard")
        End If
        e.Handled = True

        ' The ribbon is set up again after each creation, matching what the designer's Load
        ' handler does.
        If oLicense.SnapshotPartner Then
            Partner()
        Else
            EndUser()
        End If

    End Sub

    ''' <summary>
    ''' Restricted ribbon for non-partner licenses: server mode, Save As, Open and New are hidden,
    ''' and the data source page is hidden too. This leaves Save as the only save command here.
    ''' </summary>
    Private Sub EndUser()
        ServerModeBarItem1.Visibility = BarItemVisibility.Never
        FileSaveAsBarItem1.Visibility = BarItemVisibility.Never
        FileOpenBarItem1.Visibility = BarItemVisibility.Never
        FileOpenBarItem1.Enabled = False
        FileNewBarItem1.Visibility = BarItemVisibility.Never
        FileNewBarItem1.Enabled = False

        ' Matching items are collected first and removed in a second loop. Removing them while the
        ' For Each is still walking RibbonControl.Items would change the collection during
        ' enumeration and throw.
        Dim myBarItemsList As List(Of BarItem) = New List(Of BarItem)

        ' Removes every instance of these three bar item types from the ribbon, not just the named
        ' designer items hidden above.
        For Each oBarItem As BarItem In RibbonControl.Items
            If TypeOf oBarItem Is DevExpress.DashboardWin.Bars.FileSaveAsBarItem Then
                myBarItemsList.Add(oBarItem)
            End If
            If TypeOf oBarItem Is DevExpress.DashboardWin.Bars.FileOpenBarItem Then
                myBarItemsList.Add(oBarItem)
            End If
            If TypeOf oBarItem Is DevExpress.DashboardWin.Bars.FileNewBarItem Then
                myBarItemsList.Add(oBarItem)
            End If
        Next

        For Each oBarItem As BarItem In myBarItemsList
             RibbonControl.Items.Remove(oBarItem)
        Next

        DataSourceRibbonPage1.Visible = False
    End Sub

    ''' <summary>
    ''' Partner ribbon: Save As and the data source page are shown, and the data source wizard is
    ''' limited to custom SQL plus the provider of the configured engine. For example, a Postgres
    ''' database gives CustomSQL Or Postgres; an unrecognised type leaves CustomSQL alone.
    ''' </summary>
    Private Sub Partner()
        ServerModeBarItem1.Visibility = BarItemVisibility.Never
        FileSaveAsBarItem1.Visibility = BarItemVisibility.Always
        DataSourceRibbonPage1.Visible = True
        ' Assigning rather than OR-ing here resets the flags, so repeated calls never build up
        ' providers from earlier calls.
        DashboardDesigner1.DataSourceWizardSettings.AvailableSqlDataProviders = DashboardSqlDataProvider.CustomSQL
        If oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.MSSQL Then
            DashboardDesigner1.DataSourceWizardSettings.AvailableSqlDataProviders = DashboardDesigner1.DataSourceWizardSettings.AvailableSqlDataProviders Or DashboardSqlDataProvider.MsSql
        ElseIf oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.Firebird Then
            DashboardDesigner1.DataSourceWizardSettings.AvailableSqlDataProviders = DashboardDesigner1.DataSourceWizardSettings.AvailableSqlDataProviders Or DashboardSqlDataProvider.Firebird
        ElseIf oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.Pervasive Then
            DashboardDesigner1.DataSourceWizardSettings.AvailableSqlDataProviders = DashboardDesigner1.DataSourceWizardSettings.AvailableSqlDataProviders Or DashboardSqlDataProvider.PervasiveSql
        ElseIf oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.Postgres Then
            DashboardDesigner1.DataSourceWizardSettings.AvailableSqlDataProviders = DashboardDesigner1.DataSourceWizardSettings.AvailableSqlDataProviders Or DashboardSqlDataProvider.Postgres
        End If


    End Sub

    ''' <summary>
    ''' Replaces the designer's own saving for both the Save and SaveAs commands. Any other command
    ''' passes through untouched.
    ''' </summary>
    Private Sub dashboardDesigner1_DashboardSaving(ByVal sender As Object, ByVal e As DevExpress.DashboardWin.DashboardSavingEventArgs) Handles DashboardDesigner1.DashboardSaving
        If e.Command = DashboardSaveCommand.Save Then
            ' Before the layout is serialized, every data source is tried as a SQL data source.
            ' For a non-SQL source, such as an Excel source, the implicit conversion throws and
            ' the empty Catch skips it, so only SQL sources are changed.
            For Each oDataSource As IDashboardDataSource In DashboardDesigner1.Dashboard.DataSources
                Dim ExcelDS As DashboardExcelDataSource
                Dim SQLDS As DashboardSqlDataSource
                Try
                    ExcelDS = oDataSource
                Catch ex As Exception
                End Try
                Try
                    SQLDS = oDataSource
                    SQLDS.Connection.BlackoutCredentials()
                    SQLDS.ConnectionOptions.CommandTimeout = DashboardCommandTimeout
                    ' The parameter type is matched by class name, ignoring case. For custom
                    ' connection strings the whole string is emptied. For the named engine types,
                    ' the server, database, user name and password are blanked, so the saved XML
                    ' carries no connection details.
                    If SQLDS.ConnectionParameters.GetType.Name.ToUpper = "CustomStringConnectionParameters".ToUpper() Then
                        CType(SQLDS.ConnectionParameters, CustomStringConnectionParameters).ConnectionString = ""
                    End If
                    If SQLDS.ConnectionParameters.GetType.Name.ToUpper = "MsSqlConnectionParameters".ToUpper() Then
                        CType(SQLDS.ConnectionParameters, MsSqlConnectionParameters).ServerName = ""
                        CType(SQLDS.ConnectionParameters, MsSqlConnectionParameters).DatabaseName = ""
                        CType(SQLDS.ConnectionParameters, MsSqlConnectionParameters).UserName = ""
                        CType(SQLDS.ConnectionParameters, MsSqlConnectionParameters).Password = ""
                        SQLDS.Connection.BlackoutCredentials()
                    End If
                    If SQLDS.ConnectionParameters.GetType.Name.ToUpper = "FIREBIRDCONNECTIONPARAMETERS".ToUpper() Then
                        CType(SQLDS.ConnectionParameters, FireBirdConnectionParameters).ServerName = ""
                        CType(SQLDS.ConnectionParameters, FireBirdConnectionParameters).DatabaseName = ""
                        CType(SQLDS.ConnectionParameters, FireBirdConnectionParameters).UserName = ""
                        CType(SQLDS.ConnectionParameters, FireBirdConnectionParameters).Password = ""
                        SQLDS.Connection.BlackoutCredentials()
                    End If
                    If SQLDS.ConnectionParameters.GetType.Name.ToUpper = "PERVASIVESQLCONNECTIONPARAMETERS".ToUpper() Then
                        CType(SQLDS.ConnectionParameters, PervasiveSqlConnectionParameters).ServerName = ""
                        CType(SQLDS.ConnectionParameters, PervasiveSqlConnectionParameters).DatabaseName = ""
                        CType(SQLDS.ConnectionParameters, PervasiveSqlConnectionParameters).UserName = ""
                        CType(SQLDS.ConnectionParameters, PervasiveSqlConnectionParameters).Password = ""
                        SQLDS.Connection.BlackoutCredentials()
                    End If
                Catch ex As Exception
                End Try
            Next

            ' A DashboardID of 0 means a new record is created through the save dialog. Any other
            ' value updates only the stored layout of the existing record.
            If _DashboardID = 0 Then
                Dim dlg As frmDashboardSave = New frmDashboardSave
                dlg.isCustomDashboard = _isCustomDashboard
                If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then

                    Dim oCMD As SqlCommand
                    Dim newDashboardViewID As Integer
                    Dim _DashboardViews As List(Of Int32) = New List(Of Int32)

                    ' The dialog's choices are copied into the form's fields so that the
                    ' properties reflect what was saved.
                    _DashboardName = dlg.DashboardName
                    _DashboardDescription = dlg.DashboardDescription
                    _DasbboardCategoryID = dlg.CategoryID
                    If _isCustomDashboard Then
                        _DashboardCustomerID = dlg.CustomerID
                    End If
                    _DashboardViews = dlg.DashboardViews
                    dlg.Dispose()

                    'Create MS Version of the dashboard
                    Dim oDashboard As New Dashboard

                    ' SaveToXml writes the current layout, with its connection details already
                    ' cleared, into the stream that becomes the record's LayoutMS.
                    Dim msXML As MemoryStream = New MemoryStream
                    DashboardDesigner1.Dashboard.SaveToXml(msXML)
                    oDashboard.LayoutMS = msXML

                    msXML.Dispose()

                    oDashboard.Name = _DashboardName
                    oDashboard.Description = _DashboardDescription
                    oDashboard.Product = oBusSysDatabase.BusinessSystemType
                    oDashboard.Category = _DasbboardCategoryID
                    oDashboard.IsCustom = _isCustomDashboard
                    If oDashboard.IsCustom Then
                        oDashboard.Customer = _DashboardCustomerID
                    End If

                    ' SaveToDB gives the record its ID. Copying that ID into _DashboardID makes
                    ' every later Save on this form take the update branch.
                    oDashboard.SaveToDB()
                    _DashboardID = oDashboard.ID

                    'Wire it up to the views
                    oCMD = New SqlCommand
                    ' One command is reused for all view links. Its parameters are cleared on each
                    ' pass so each insert carries only the current pair. For example, views {3, 7}
                    ' insert two rows: (ID, 3) and (ID, 7).
                    oCMD.Connection = oDatabase.DatabaseConnection
                    oCMD.CommandType = CommandType.Text
                    For Each newDashboardViewID In dlg.DashboardViews
                        oCMD.CommandText = "INSERT INTO DashboardRequiredViews (FKDashboardID, FKViewID) VALUES (@DashboardID, @ViewID)"
                        oCMD.Parameters.Clear()
                        oCMD.Parameters.AddWithValue("DashboardID", _DashboardID)
                        oCMD.Parameters.AddWithValue("ViewID", newDashboardViewID)
                        oCMD.ExecuteNonQuery()
                    Next
                    ' Stored procedure links are inserted through the oDatabase helper, one row
                    ' per selected ID.
                    For Each newDashboardStoredProcID As Integer In dlg.DashboardStoredProcs
                        oDatabase.SQLExecuteNonQuery("INSERT INTO DashboardRequiredStoredProcs (FKDashboardID, FKStoredProcID) VALUES (@DashboardID, @StoredProcID)", oDatabase.Parameter("DashboardID", _DashboardID), oDatabase.Parameter("StoredProcID", newDashboardStoredProcID))
                    Next
                    oCMD.Dispose()


                Else
                    ' When the dialog is cancelled, the event is marked handled but not saved, so
                    ' the designer neither saves nor clears its modified state. DashboardID stays
                    ' 0, so the next Save shows the dialog again.
                    dlg.Dispose()
                    e.Saved = False
                    e.Handled = True
                    Exit Sub
                End If
            Else
                'Create MS Version of the dashboard
                Dim oDashboard As New Dashboard(_DashboardID)

                Dim msXML As MemoryStream = New MemoryStream
                DashboardDesigner1.Dashboard.SaveToXml(msXML)
                oDashboard.LayoutMS = msXML
                oDashboard.SaveToDB()

                msXML.Dispose()
            End If

            ' Tells the designer the dashboard is saved and that its built-in save must not run.
            e.Saved = True
            e.Handled = True
        End If
        ' Save As writes the layout to an XML file of the user's choice. The credential-clearing
        ' loop belongs only to the Save branch, so this file gets the data sources exactly as they
        ' currently stand in the designer.
        If e.Command = DashboardSaveCommand.SaveAs Then
            Common.Popup("Note: This will save to a XML file as opposed to saving into the database.", "Dashboard Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim diag As SaveFileDialog = New SaveFileDialog
            diag.Filter = "Dashboard XML Files|*.xml"
            diag.Title = "Save Dashboard to XML file"
            Dim DiagRes As DialogResult = diag.ShowDialog()

            ' Saved stays False after writing the file, because the database copy has not changed
            ' and the designer should still treat the dashboard as unsaved.
            If DiagRes = DialogResult.OK Then
                DashboardDesigner1.Dashboard.SaveToXml(diag.FileName)
                e.Handled = True
                e.Saved = False
            End If
            ' Handled is set on cancel too, so the designer does not fall back to its own Save As
            ' dialog.
            If DiagRes = DialogResult.Cancel Then
                e.Handled = True
                e.Saved = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Nothing runs on form load. The designer is configured in its own Load handler below.
    ''' </summary>
    Private Sub frmDashboardDesigner_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub DashboardDesigner1_DataLoading(sender As Object, e As DataLoadingEventArgs) Handles DashboardDesigner1.DataLoading

    End Sub

    ''' <summary>
    ''' Runs when the designer control loads. It allows new connections, offers only SQL and Excel
    ''' sources in the wizard, and applies the license-based ribbon setup before any dashboard is
    ''' created.
    ''' </summary>
    Private Sub DashboardDesigner1_Load(sender As Object, e As EventArgs) Handles DashboardDesigner1.Load
        DashboardDesigner1.DataSourceWizardSettings.DisableNewConnections = False
        DashboardDesigner1.DataSourceWizard.AvailableDataSourceTypes = DashboardDesignerDataSourceType.SqlDataSource Or DashboardDesignerDataSourceType.ExcelDataSource
        If oLicense.SnapshotPartner Then
            Partner()
        Else
            EndUser()
        End If

        ' Logs whether custom SQL is enabled in the wizard, after the partner or end-user setup
        ' has been applied.
        Logger.trace("Enable Custom SQL: " & DashboardDesigner1.DataSourceWizard.SqlWizardSettings.EnableCustomSql)
    End Sub

    Private Sub DashboardDesigner1_DashboardLoaded(sender As Object, e As DevExpress.DashboardWin.DashboardLoadedEventArgs) Handles DashboardDesigner1.DashboardLoaded

    End Sub
End Class
