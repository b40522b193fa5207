' Startup for the main ribbon form and the handlers that load its lists and show a dashboard. The
' Load handler runs in a fixed order: point the web and licensing services at their endpoints,
' connect to the application database (asking for settings until it connects or the user cancels),
' and validate the license stored in that database. It then connects to the business system
' database, updates the schema when that system's product name or version has changed, and fills
' the dashboard, view, stored procedure and product version grids behind a splash screen. A failed
' connection, license check or list load ends the application. ViewDashboardByIDHome loads a
' dashboard layout into the home viewer, filling hidden parameters from the user's saved custom
' values and asking for visible ones in a parameters dialog.
Imports System.Resources.ResourceManager
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports FendeVik.ReportingAppBO
Imports DevExpress.XtraEditors
Imports DevExpress.DataAccess
Imports DevExpress.Dashboard
Imports DevExpress.DashboardCommon

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'V2STANDARD
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Connects the ribbon skin gallery so the user can pick the application skin from it.
        DevExpress.XtraBars.Helpers.SkinHelper.InitSkinGallery(RibbonGalleryBarItemSkinSelector, True)
        ' The timer is created and wired to OnTimedEvent here but is not started in this method.
        _timer = New Timers.Timer()
        AddHandler _timer.Elapsed, AddressOf OnTimedEvent

        ' Tab headers are hidden, so the user cannot switch pages by clicking tab headers.
        XtraTabControl1.ShowTabHeader = DefaultBoolean.[False]

        'sets the agent to the application name, and version
        remoteWebService.UserAgent = System.Windows.Forms.Application.ProductName + "/" + System.Windows.Forms.Application.ProductVersion()

        'sets the URL for the webservice
        If My.Settings.Reporting_Application_ReportingAppWebSVC_ReportingAppWebService = "http://localhost:62484/ReportingAppWebService.asmx" OrElse My.Settings.Reporting_Application_ReportingAppWebSVC_ReportingAppWebService = "" Then
            ' An empty setting, or one still holding the local development address, falls back to
            ' the hosted web service, so an unconfigured install still reaches a live endpoint.
            remoteWebService.Url = "https://webservice.example/ReportingAppWebSvc/ReportingAppWebService.asmx"
        Else
            remoteWebService.Url = My.Settings.Reporting_Application_ReportingAppWebSVC_ReportingAppWebService
        End If
        'sets the proxy to be the system proxy
        remoteWebService.Proxy = System.Net.WebRequest.GetSystemWebProxy()
        'allows the proxy to use the default credentials (the credentials of the currently logged in user)
        remoteWebService.UseDefaultCredentials = True
        'Load webservice settings if any are set
        If My.Settings.FendeVik_Licensing_LicensingAPI_LicensingAPI = "" Then
            ' As with the reporting service, an empty licensing setting falls back to the hosted
            ' licensing service.
            oLicense.URL = "https://webservice.example/LicensingSVC/Licensing.asmx"
        Else
            oLicense.URL = My.Settings.FendeVik_Licensing_LicensingAPI_LicensingAPI
        End If
        Logger.trace("Using licensing URL: " & oLicense.URL)

        ' Shows this application's own version; the business system's version goes in a separate
        ' caption further down.
        BarStaticItem2.Caption = "v" + System.Windows.Forms.Application.ProductVersion

        'Check DB for username/password
        DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(SplashScreen1), True, True, False)
        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Connecting to database...")
        ' Sleep(0) gives up the rest of the time slice so the splash screen can repaint with the
        ' new label; the same call recurs after each later step.
        System.Threading.Thread.Sleep(0)
        Dim ConnectionSuccessful As Boolean = False

        ' Retries the connection until it succeeds or the settings dialog is cancelled. Each
        ' failure closes the splash, shows frmDBSettings and reopens the splash before the next
        ' try.
        Do
            ' Settings are reloaded on every pass so that anything saved in frmDBSettings is used
            ' on the retry.
            oDatabase.LoadSettings()
            ConnectionSuccessful = oDatabase.ConnectToDatabase(True, "")
            If ConnectionSuccessful = False Then
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                Dim oDBSettings As New frmDBSettings
                Dim oResult = oDBSettings.ShowDialog
                oDBSettings.Dispose()

                ' The splash is reopened before the Cancel check, so the exit path below always
                ' has a splash form to close.
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(SplashScreen1), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Connecting to database...")

                ' Cancel leaves the loop with ConnectionSuccessful still False; any other dialog
                ' result retries the connection.
                If oResult = System.Windows.Forms.DialogResult.Cancel Then
                    Exit Do
                End If
            End If
        Loop Until ConnectionSuccessful = True

        ' End stops the process at once, so nothing after this runs without a database connection.
        If ConnectionSuccessful = False Then
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            End
        End If

        System.Threading.Thread.Sleep(0)

        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Loading Application Settings...")
        ' Business system connection settings are read here; they are used for the connection,
        ' product and version checks below.
        oBusSysDatabase.LoadSettings()
        System.Threading.Thread.Sleep(0)

        'Check the License
        Dim IsLicenseValid As Boolean = False
        ' Any exception in this block is only logged. IsLicenseValid then keeps whatever value it
        ' had: False if the failure came before CheckLicense, True if only the UPDATE failed after
        ' a passing check.
        Try
            oLicense.ApplicationProductName = ApplicationLicenseName
            oLicense.LicensePublicKey = LicensePublicKey
            oLicense.ServerAndInstanceName = oDatabase.ServerName

            ' Makes sure a licence row exists for this product, so the two reads below always find
            ' a row, even on the first run.
            oDatabase.SQLExecuteNonQuery("IF NOT EXISTS(SELECT * FROM licence WHERE ProductName=@ProductName) INSERT INTO licence (ProductName) VALUES (@ProductName)", oDatabase.Parameter("ProductName", oLicense.ApplicationProductName))
            oLicense.LicenseXML = oDatabase.SQLExecuteScalar("SELECT License FROM licence WHERE ProductName=@ProductName", oDatabase.Parameter("ProductName", oLicense.ApplicationProductName)).ToString
            oLicense.LastCheck = oDatabase.SQLExecuteScalar("SELECT LastCheck FROM licence WHERE ProductName=@ProductName", oDatabase.Parameter("ProductName", oLicense.ApplicationProductName)).ToString
            ' CheckLicense validates the stored license XML and last-check value loaded above
            ' against the product name, public key and server name set on oLicense.
            IsLicenseValid = oLicense.CheckLicense(True, "", "")
            ' Writes back the customer, serial number, last check and license XML held by oLicense
            ' after the check, so the next startup reads these values.
            oDatabase.SQLExecuteNonQuery("UPDATE licence SET CustomerName=@CustomerName, SerialNumber=@SerialNumber, LastCheck=@LastCheck, License=@License WHERE ProductName=@ProductName",
                                                                oDatabase.Parameter("CustomerName", oLicense.CustomerName),
                                                                oDatabase.Parameter("SerialNumber", oLicense.SerialNumber),
                                                                oDatabase.Parameter("LastCheck", oLicense.LastCheck),
                                                                oDatabase.Parameter("License", oLicense.LicenseXML),
                                                                oDatabase.Parameter("ProductName", oLicense.ApplicationProductName))
        Catch ex As Exception
            Logger.trace("Error checking license: " & ex.Message)
        End Try

        ' A missing or invalid license shows an error, asks the application to exit, and then ends
        ' the process with End so the form never opens.
        If Not IsLicenseValid Then
            Common.PopupError("You need a valid license to run this program.", "Error")
            System.Windows.Forms.Application.Exit()
            End
        End If

        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Connecting to business system database...")

        ' With no business system settings, an admin is shown the settings form. For a non-admin
        ' LoadBusinessSystemDBSettings only shows a permission error, and startup goes on without
        ' settings.
        If Not oBusSysDatabase.DBSettingsExist Then
            Common.PopupError("No business system database settings loaded. Please make sure the connection to the business system database is set up.", "Business system database set up.")
            LoadBusinessSystemDBSettings()
        End If

        'Check Firebird Settings
        If oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.Firebird Then
            ' The login check runs only for that database type; other types skip it.
            oBusSysDatabase.CheckFirebirdLogin()
        End If

        'update the database if last product version in the app cache is different
        Dim LastProductVersionCache As String = oDatabase.GetSystemSetting("LASTPRODUCTVERSION")
        ' The schema update runs when either the cached product version or the cached product name
        ' differs from what the business system reports. For example, a cached version of 5.1
        ' against a reported 5.2 triggers UpdateDatabase.
        If LastProductVersionCache <> oBusSysDatabase.GetProductVersion(True, "") OrElse oDatabase.GetSystemSetting("LASTPRODUCTNAME") <> oBusSysDatabase.GetProductName Then
            UpdateDatabase()
        End If

        ' The current name and version are cached after the comparison, so the next startup
        ' updates again only if they change.
        oDatabase.SetSystemSetting("LASTPRODUCTVERSION", oBusSysDatabase.GetProductVersion(True, ""))
        oDatabase.SetSystemSetting("LASTPRODUCTNAME", oBusSysDatabase.GetProductName)

        ' A stored value of exactly "1" forces a further update. This method does not reset the
        ' flag, so it takes effect on every start while the setting stays "1".
        If oDatabase.GetSystemSetting("FORCEUPDATENEXTSTARTUP") = "1" Then
            UpdateDatabase()
        End If

        ' Any exception while loading lists or setting up the ribbon is logged and ends in
        ' Application.Exit. The splash form is closed and this method is left, so the lines after
        ' this Try block do not run.
        Try
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(SplashScreen1), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Loading Dashboards...")
            ' The dashboard lists are refreshed before LoadHomeDasboard, so the home dashboard is
            ' chosen from up-to-date lists.
            RefreshDashboards()
            System.Threading.Thread.Sleep(0)

            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Loading Custom Dashboards...")
            RefreshCustomDashboards()
            System.Threading.Thread.Sleep(0)

            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Loading Favorite Dashboards...")
            RefreshFavoriteDashboards()

            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Loading Default Dashboard...")
            RefreshHomeDashboards()
            ' The False argument is passed through unchanged to LoadHomeDasboard; its effect is
            ' defined there.
            LoadHomeDasboard(False)

            System.Threading.Thread.Sleep(0)

            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Loading Views...")
            LoadViewsList()
            System.Threading.Thread.Sleep(0)

            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Loading Stored Procedures...")
            LoadStoredProcsList()
            System.Threading.Thread.Sleep(0)

            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Loading Product Versions...")
            LoadProductVersionsList()
            System.Threading.Thread.Sleep(0)

            ' The customer list is loaded only when the license marks a partner. The same flag
            ' adds a customer column to the custom dashboards grid below.
            If oLicense.SnapshotPartner Then
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SendCommand(SplashScreen1.SplashScreenCommand.UpdateLabel, "Loading Customers...")
                gcCustomers.DataSource = oCustomers.LoadCustomersList(False)
            End If

            ' The extra settings ribbon group and the add button are enabled and shown only for
            ' that business system type; every other type hides and disables both.
            If oBusSysDatabase.BusinessSystemType = BusSysDatabase.BusinessSystems.Vision Then
                rpgSettingsOther.Enabled = True
                rpgSettingsOther.Visible = True
                bbiAddToVision.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                bbiAddToVision.Enabled = True
            Else
                bbiAddToVision.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                bbiAddToVision.Enabled = False
                rpgSettingsOther.Enabled = False
                rpgSettingsOther.Visible = False
            End If

            ' Status bar captions show the business system product and version next to the
            ' application database server and database names.
            BarStaticItemProduct.Caption = oBusSysDatabase.GetProductName
            BarStaticItemVersion.Caption = "v" & oBusSysDatabase.GetProductVersion(True, "")

            BarStaticItemServerName.Caption = oDatabase.ServerName
            BarStaticItemDatabaseName.Caption = oDatabase.DatabaseName
            BarStaticItemBusinessSystemDatabase.Caption = oBusSysDatabase.Database

            If oLicense.SnapshotPartner Then
                'add a column for customer name to the custom dashboards list
                Dim colCustomerName As New DevExpress.XtraGrid.Columns.GridColumn
                colCustomerName.FieldName = "CustomerName"
                colCustomerName.Caption = "Customer Name"
                colCustomerName.Visible = True
                colCustomerName.Width = 300
                gridviewCustomDashboards.Columns.Add(colCustomerName)
                ' The visible index is set after the column is added to the view, which places
                ' Customer Name third in the grid.
                colCustomerName.VisibleIndex = 2
            End If

            ' These buttons are enabled only for admins. Several of their handlers, such as the
            ' database settings buttons, check IsAdmin again when clicked.
            bbiManageLogins.Enabled = oReportingApp.IsAdmin
            bbiManagePermissions.Enabled = oReportingApp.IsAdmin
            bbiManageRolePermissions.Enabled = oReportingApp.IsAdmin
            bbiWebUpdateDashboards.Enabled = oReportingApp.IsAdmin
            bbiWebUpdateReports.Enabled = oReportingApp.IsAdmin
            bbiUpdateBusSysDB.Enabled = oReportingApp.IsAdmin
            bbiUpdateSnapshotDB.Enabled = oReportingApp.IsAdmin

            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        Catch ex As Exception
            ' The exception is logged with its detail, but the user sees only a generic message
            ' before the application exits.
            Logger.errorlog("Error logging in.", ex)
            Common.PopupError("Error loading Snapshot. If this error continues to occur, please contact support.", "Error loading snapshot")
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End Try

        'see if they can edit custom dashboards
        bbiEditCustomDashboard.Enabled = True
        bbiEditCustomDashboard.Visibility = DevExpress.XtraBars.BarItemVisibility.Always


        ' Runs only when the Try block above finished without an exception, because its Catch
        ' leaves the method.
        CheckLicensePartnerStatus()

        Dim x = oDashboards.GetCommunityDashboards(False)

    End Sub

    'V2STANDARD
    Private Sub LoadReportList()

    End Sub

    'V2STANDARD
    Private Sub LoadCustomReportList()

    End Sub


    Private Sub LoadViewsList()
        ' Binds the view list from oViews directly to its grid; the True argument is passed
        ' through to LoadViews.
        gcViews.DataSource = oViews.LoadViews(True)

    End Sub

    Private Sub LoadStoredProcsList()
        ' Binds the stored procedure list the same way the view list is bound.
        gcStoredProcs.DataSource = oStoredProcs.LoadStoredProcs(True)

    End Sub

    Private Sub LoadProductVersionsList()
        Dim strSQL As String
        Dim dtProductVersions As DataTable

        Dim adapter As SqlClient.SqlDataAdapter
        ' The business system type's numeric enum value is appended to filter versions by product.
        ' For example, a type value of 3 gives "SELECT * FROM ProductVersions WHERE ProductID=3".
        strSQL = "SELECT * FROM ProductVersions WHERE ProductID=" & oBusSysDatabase.BusinessSystemType
        ' The adapter runs against the already open application database connection established
        ' during startup.
        adapter = New SqlClient.SqlDataAdapter(strSQL, oDatabase.DatabaseConnection)
        dtProductVersions = New DataTable
        adapter.Fill(dtProductVersions)
        gcProductVersions.DataSource = dtProductVersions

        dtProductVersions.Dispose()
        adapter.Dispose()
    End Sub

    ''' <summary>
    ''' Only admins may change the application database settings. Because that connection is made
    ''' once during startup, a changed setting takes effect only after a restart, which the message
    ''' tells the user.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiUpdateSnapshotDB.ItemClick
        If oReportingApp.IsAdmin Then
            Dim odbsettings As New frmDBSettings()
            ' The confirmation appears only when the dialog returns OK; cancelling leaves the
            ' settings untouched and shows nothing.
            If odbsettings.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Database connection details have been updated. Changes will not take effect until you restart the application.", "Details Updated", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            odbsettings.Dispose()
        Else
            Common.PopupError("Your login doesn't have access to change the application settings.", "Permission Denied")
        End If
    End Sub

    ''' <summary>
    ''' Goes through the same admin check used at startup, via LoadBusinessSystemDBSettings.
    ''' </summary>
    Private Sub BarButtonItem2_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiUpdateBusSysDB.ItemClick
        LoadBusinessSystemDBSettings()
    End Sub

    ''' <summary>
    ''' Used both at startup, when no business system settings exist, and from the ribbon button.
    ''' Non-admins get only an error and nothing is refreshed.
    ''' </summary>
    Private Sub LoadBusinessSystemDBSettings()
        If oReportingApp.IsAdmin Then
            Dim fSettings As New frmSettings
            ' The dialog's result is not checked, so the dashboards are refreshed whether the user
            ' saved or cancelled.
            fSettings.ShowDialog()
            fSettings.Dispose()

            'reactivate all dashboards which were acticated
            RefreshAllDashboards()
        Else
            Common.PopupError("Your login doesn't have access to change the application settings.", "Permission Denied")
        End If
    End Sub

    ''' <summary>
    ''' This handler's body is empty, so clicking the button runs nothing.
    ''' </summary>
    <Conditional("InternalVersion")>
    Private Sub bbiNewReport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewReport.ItemClick

    End Sub

    ''' <summary>
    ''' This handler's body is empty as well, so clicking the button runs nothing.
    ''' </summary>
    <Conditional("InternalVersion")>
    Private Sub bbiNewDashboard_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewDashboard.ItemClick

    End Sub

    Private Sub bbiViewDashboard_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiViewDashboard.ItemClick
        ' Opens the dashboard selected in the main dashboards grid through ViewDashboard.
        ViewDashboard(gridViewDashboards)
    End Sub

    ''' <summary>
    ''' A missing dashboard clears DefaultDashboardId and returns before SuspendLayout, so no
    ''' ResumeLayout is owed on that path. After SuspendLayout, every exit resumes layout: the early
    ''' returns, the Catch falling through, and the normal end.
    ''' </summary>
    Private Sub ViewDashboardByIDHome(DashboardID As Integer)
        If oDashboards.DashboardExists(DashboardID) = False Then
            DefaultDashboardId = 0
            Exit Sub
        End If
        SuspendLayout()
        If oReportingApp.AllowedToRunDashboard(DashboardID) Then
            Dim oDashboard As New Dashboard(DashboardID)
            Dim ofrmParameters As frmDashboardParameters = Nothing
            Try
                Dim dbdDashboard As New DevExpress.DashboardCommon.Dashboard
                ' The stored layout XML becomes a dashboard object whose parameters are filled in
                ' below before it is handed to the home viewer.
                dbdDashboard.LoadFromXml(oDashboard.LayoutMS)

                ofrmParameters = New frmDashboardParameters()

                Dim CustomParametersCounter As Integer = 0
                Dim CustomParametersExist = False
                ' Records whether any parameter is visible before the second loop runs. This flag
                ' alone decides whether the parameters dialog is shown.
                For Each dbpParameter As DevExpress.DashboardCommon.DashboardParameter In dbdDashboard.Parameters
                    If dbpParameter.Visible = True Then
                        CustomParametersExist = True
                    End If
                Next

                For Each dbpParameter As DevExpress.DashboardCommon.DashboardParameter In dbdDashboard.Parameters
                    ' Automatic values are applied first. Parameters that are hidden afterwards
                    ' are treated as custom parameters saved against the user's login.
                    oReportingApp.GetAutomaticParameters(dbpParameter)
                    If dbpParameter.Visible = False Then
                        dbpParameter.Visible = False

                        'load the value for the custom parameters
                        Dim intCustomParameterID As Integer = 0
                        intCustomParameterID = oCustomParameters.GetCustomParameterID(oReportingApp.UserID, dbpParameter.Name)
                        ' A saved value is required for every hidden parameter; a missing one
                        ' aborts loading with an error. For a multiselect parameter, a stored
                        ' "North,South" becomes the array {"North","South"}, and select-all is
                        ' turned off so only those values apply.
                        If intCustomParameterID > 0 Then
                            Dim oCustomParam As New CustomParameter(intCustomParameterID)
                            If dbpParameter.AllowMultiselect Then
                                dbpParameter.SelectAllValues = False
                                dbpParameter.Value = oCustomParam.ParameterValue.Split(","c)
                            Else
                                dbpParameter.Value = oCustomParam.ParameterValue
                            End If
                        Else
                            Common.PopupError("Unable to find custom parameter '" & dbpParameter.Name & "'. This custom parameter must be set up against your login.", "Unable to load custom parameter")
                            ResumeLayout()
                            Exit Sub
                        End If
                    Else
                        ' Visible parameters get sequential numbers 1, 2, 3 and so on, giving each
                        ' label and editor its row on the parameters form. The label uses the
                        ' description when one is set, otherwise the name.
                        CustomParametersCounter = CustomParametersCounter + 1
                        ofrmParameters.AddLabel(CustomParametersCounter, dbpParameter.Name, IIf(Not IsNothing(dbpParameter.Description), dbpParameter.Description, dbpParameter.Name).ToString)
                        ' Each type maps to an editor: a date box, a text box, a numeric box for
                        ' all numeric types, or a check box. A type not listed gets a label but no
                        ' editor.
                        Select Case dbpParameter.Type.ToString
                            Case "System.DateTime"
                                ofrmParameters.AddDatebox(CustomParametersCounter, dbpParameter.Name, CDate(dbpParameter.Value))
                            Case "System.String"
                                ofrmParameters.AddTextbox(CustomParametersCounter, dbpParameter.Name, dbpParameter.Value.ToString)
                            Case "System.Decimal"
                                ofrmParameters.AddNumericTextbox(CustomParametersCounter, dbpParameter.Name, dbpParameter.Value.ToString)
                            Case "System.Int16"
                                ofrmParameters.AddNumericTextbox(CustomParametersCounter, dbpParameter.Name, dbpParameter.Value.ToString)
                            Case "System.Int32"
                                ofrmParameters.AddNumericTextbox(CustomParametersCounter, dbpParameter.Name, dbpParameter.Value.ToString)
                            Case "System.Int64"
                                ofrmParameters.AddNumericTextbox(CustomParametersCounter, dbpParameter.Name, dbpParameter.Value.ToString)
                            Case "System.Single"
                                ofrmParameters.AddNumericTextbox(CustomParametersCounter, dbpParameter.Name, dbpParameter.Value.ToString)
                            Case "System.Double"
                                ofrmParameters.AddNumericTextbox(CustomParametersCounter, dbpParameter.Name, dbpParameter.Value.ToString)
                            Case "System.Boolean"
                                ofrmParameters.AddBoolean(CustomParametersCounter, dbpParameter.Name, CBool(dbpParameter.Value))
                        End Select
                    End If
                Next
                'if there are visible parameters still, show the form to set the values of the parameters.
                If CustomParametersExist Then
                    ' On OK, each visible parameter's value is read back from the editor found
                    ' inside "PanelControl2" under "custom" plus the parameter name; for example,
                    ' StartDate is read from "customStartDate". The cast must match the editor
                    ' type added above for that parameter type.
                    If ofrmParameters.ShowDialog = Windows.Forms.DialogResult.OK Then
                        For Each dbpParameter As DevExpress.DashboardCommon.DashboardParameter In dbdDashboard.Parameters
                            If dbpParameter.Visible = True Then
                                Select Case dbpParameter.Type.ToString
                                    Case "System.DateTime"
                                        dbpParameter.Value = TryCast(ofrmParameters.Controls("PanelControl2").Controls("custom" + dbpParameter.Name), DevExpress.XtraEditors.DateEdit).EditValue
                                    Case "System.String"
                                        dbpParameter.Value = TryCast(ofrmParameters.Controls("PanelControl2").Controls("custom" + dbpParameter.Name), DevExpress.XtraEditors.TextEdit).Text
                                    Case "System.Decimal"
                                        dbpParameter.Value = TryCast(ofrmParameters.Controls("PanelControl2").Controls("custom" + dbpParameter.Name), DevExpress.XtraEditors.SpinEdit).Value
                                    Case "System.Int16"
                                        dbpParameter.Value = TryCast(ofrmParameters.Controls("PanelControl2").Controls("custom" + dbpParameter.Name), DevExpress.XtraEditors.SpinEdit).Value
                                    Case "System.Int32"
                                        dbpParameter.Value = TryCast(ofrmParameters.Controls("PanelControl2").Controls("custom" + dbpParameter.Name), DevExpress.XtraEditors.SpinEdit).Value
                                    Case "System.Int64"
                                        dbpParameter.Value = TryCast(ofrmParameters.Controls("PanelControl2").Controls("custom" + dbpParameter.Name), DevExpress.XtraEditors.SpinEdit).Value
                                    Case "System.Single"
                                        dbpParameter.Value = TryCast(ofrmParameters.Controls("PanelControl2").Controls("custom" + dbpParameter.Name), DevExpress.XtraEditors.SpinEdit).Value
                                    Case "System.Double"
                                        dbpParameter.Value = TryCast(ofrmParameters.Controls("PanelControl2").Controls("custom" + dbpParameter.Name), DevExpress.XtraEditors.SpinEdit).Value
                                    Case "System.Boolean"
                                        dbpParameter.Value = TryCast(ofrmParameters.Controls("PanelControl2").Controls("custom" + dbpParameter.Name), DevExpress.XtraEditors.CheckEdit).Checked
                                End Select
                            End If
                        Next
                    Else
                        ' Cancelling the dialog leaves the home viewer showing whatever dashboard
                        ' it had before.
                        ResumeLayout()
                        Exit Sub
                    End If
                End If

                'show the parameters and set the values
                HomeDashboardViewer.Dashboard = dbdDashboard
            Catch ex As Exception
                ' Any failure, including a layout that cannot be read, is shown to the user; the
                ' viewer is then left unchanged and layout is resumed at the end of the method.
                Common.PopupError(ex.Message, "Error loading dashboard")
            Finally
                ' The parameters form is disposed on every path out of the Try block, including
                ' the early returns inside it.
                If ofrmParameters IsNot Nothing Then ofrmParameters.Dispose()
            End Try

        Else
            ' Runs when the user lacks permission for this dashboard; the viewer keeps its
            ' previous content.
            Common.PopupError("You do not have access to view the default dashboard.", "Unable to view dashboard")
        End If
        ResumeLayout()
    End Sub

End Class
