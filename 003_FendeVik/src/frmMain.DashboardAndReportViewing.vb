' Opens dashboards and reports picked from the main form's grids, edits a custom dashboard's saved
' details, and keeps the ribbon pages and tab pages in step. A dashboard goes from a grid row or
' an ID through permission checks and a layout load. Its parameters are then resolved, with hidden
' ones filled from the user's custom parameters and visible ones collected in a generated dialog,
' before a viewer window opens. A report is read from the Report table, its layout bytes are
' decrypted and loaded, its data connections are pointed at the business-system database, and it
' is shown in a ribbon preview. Permission flags on oReportingApp and the partner flag on oLicense
' decide which paths each user may take.
Imports FendeVik.Snapshot.BO
Imports FendeVik.Snapshot.DAC
Imports System.IO
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Dashboards"

    ''' <summary>
    ''' Opens a dashboard by ID. It checks that the dashboard exists and that the user may run it,
    ''' loads the stored XML layout, resolves every parameter, and then shows the viewer.
    ''' ViewDashboard calls it, and it also serves command-line auto-run through
    ''' CommandLineParameters.AutoRunDashboardID. That ID is cleared when the dashboard is missing,
    ''' so auto-run is not treated as still pending.
    ''' </summary>
    Private Sub ViewDashboardByID(ByVal DashboardID As Integer)
        If oDashboards.DashboardExists(DashboardID) = False Then
            Common.PopupError("Dashboard ID not found", "Unable to load dashboard")
            CommandLineParameters.AutoRunDashboardID = Nothing
            Exit Sub
        End If

        ' The viewer is created before the permission check, so each failure path below disposes
        ' it. Once it is shown, the open window owns it.
        Dim newDashboard As New frmDashboardViewer()
        If oReportingApp.AllowedToRunDashboard(DashboardID) = True Then
            Dim TheDash As New Dashboard(DashboardID)
            Dim frm As frmDashboardParameters = Nothing
            Try
                newDashboard.DashboardID = TheDash.ID

                Dim devDashboard As New DevExpress.DashboardCommon.Dashboard()
                ' The parameters are read from this loaded layout, so the load must happen before
                ' the parameter loop.
                devDashboard.LoadFromXml(TheDash.LayoutMS)

                ' Check for parameters
                frm = New frmDashboardParameters()
                ' idx numbers the dialog rows from 1 for each visible parameter. isDialog turns
                ' True as soon as any visible parameter exists, even one that only gets a tip.
                Dim idx As Integer = 0
                Dim isDialog As Boolean = False
                For Each oParameter As DevExpress.DashboardCommon.DashboardParameter In devDashboard.Parameters
                    'Setting all automatic parameters here
                    oReportingApp.GetAutomaticParameters(oParameter)

                    ' Hidden parameters are never shown. Each one must match a custom parameter
                    ' stored for the current UserID under the same name. If any one is missing,
                    ' the whole load is abandoned and the viewer is disposed.
                    If oParameter.Visible = False Then
                        'Dashboard paramter has been set to hidden
                        oParameter.Visible = False
                        'See if we have a custom parameter of the same name setup...
                        Dim ID As Integer = 0
                        ID = oCustomParameters.GetCustomParameterID(oReportingApp.UserID, oParameter.Name)

                        If ID > 0 Then
                            Dim cusParam As New CustomParameter(ID)
                            ' A multiselect parameter gets an array from the comma-separated
                            ' stored value, so "North,South" becomes {"North","South"}.
                            ' SelectAllValues is turned off so that array is used rather than
                            ' every value.
                            If oParameter.AllowMultiselect = True Then
                                oParameter.SelectAllValues = False
                                oParameter.Value = cusParam.ParameterValue.Split(","c)
                            Else
                                oParameter.Value = cusParam.ParameterValue
                            End If
                        Else
                            Common.PopupError("Unable to find custom parameter '" & oParameter.Name & "'. This custom parameter must be set up against your login.", "Unable to load custom parameter")
                            newDashboard.Dispose()
                            Exit Sub
                        End If
                    Else
                        ' Visible parameters with lookup settings, or with multiselect, still get
                        ' a label. They get only a tip telling the user to set them in the viewer,
                        ' and no editor is created for them.
                        Dim skipParameter As Boolean = False
                        If IsNothing(oParameter.LookUpSettings) = False Then skipParameter = True
                        If oParameter.AllowMultiselect = True Then skipParameter = True
                        idx += 1
                        isDialog = True
                        ' The label shows the description when there is one and falls back to the
                        ' parameter name.
                        frm.AddLabel(idx, oParameter.Name, IIf(IsNothing(oParameter.Description) = False, oParameter.Description, oParameter.Name).ToString())
                        If skipParameter = True Then
                            frm.AddLabelTip(idx, oParameter.Name, "Please set this parameter from within dashboard viewer")
                        Else
                            ' The full type name picks the editor, and all six numeric types share
                            ' the numeric textbox. A type not listed here gets a label but no
                            ' editor.
                            Select Case oParameter.Type.ToString()
                                Case "System.DateTime"
                                    frm.AddDatebox(idx, oParameter.Name, CType(oParameter.Value, System.DateTime))
                                Case "System.String"
                                    frm.AddTextbox(idx, oParameter.Name, oParameter.Value.ToString())
                                Case "System.Decimal"
                                    frm.AddNumericTextbox(idx, oParameter.Name, oParameter.Value.ToString())
                                Case "System.Int16"
                                    frm.AddNumericTextbox(idx, oParameter.Name, oParameter.Value.ToString())
                                Case "System.Int32"
                                    frm.AddNumericTextbox(idx, oParameter.Name, oParameter.Value.ToString())
                                Case "System.Int64"
                                    frm.AddNumericTextbox(idx, oParameter.Name, oParameter.Value.ToString())
                                Case "System.Single"
                                    frm.AddNumericTextbox(idx, oParameter.Name, oParameter.Value.ToString())
                                Case "System.Double"
                                    frm.AddNumericTextbox(idx, oParameter.Name, oParameter.Value.ToString())
                                Case "System.Boolean"
                                    frm.AddBoolean(idx, oParameter.Name, CType(oParameter.Value, System.Boolean))
                            End Select
                        End If
                    End If
                Next

                'AutoRunDashboard
                If CommandLineParameters.AutoRunDashboardID > 0 Then
                    ' Auto-run skips the dialog, so visible parameters keep the defaults from the
                    ' layout.
                    isDialog = False
                End If

                If isDialog = True Then
                    ' Cancelling or closing the dialog drops the load and disposes the viewer,
                    ' which is still unused.
                    If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        newDashboard.Dispose()
                        Exit Sub
                    End If

                    'Loop through and set parameters from the form values
                    For Each oParameter As DevExpress.DashboardCommon.DashboardParameter In devDashboard.Parameters
                        ' This pass repeats the filters of the first pass, so only parameters that
                        ' were given an editor are read back. The read-back needs each editor to
                        ' sit in PanelControl2 under the name "custom" plus the parameter name.
                        ' Any other name or container makes the lookup return Nothing.
                        If oParameter.Visible = True Then
                            If IsNothing(oParameter.LookUpSettings) = True Then
                                If oParameter.AllowMultiselect = True Then
                                Else
                                    Select Case oParameter.Type.ToString()
                                        Case "System.DateTime" : oParameter.Value = (CType(CType(frm.Controls("PanelControl2").Controls("custom" & oParameter.Name), DevExpress.XtraEditors.DateEdit).EditValue, Object))
                                        Case "System.String" : oParameter.Value = CType(CType(frm.Controls("PanelControl2").Controls("custom" & oParameter.Name), DevExpress.XtraEditors.TextEdit).Text, Object)
                                        ' Every numeric type reads SpinEdit.Value, which is a
                                        ' Decimal, so an Int32 parameter receives a Decimal value
                                        ' here.
                                        Case "System.Decimal" : oParameter.Value = CType(CType(frm.Controls("PanelControl2").Controls("custom" & oParameter.Name), DevExpress.XtraEditors.SpinEdit).Value, Object)
                                        Case "System.Int16" : oParameter.Value = CType(CType(frm.Controls("PanelControl2").Controls("custom" & oParameter.Name), DevExpress.XtraEditors.SpinEdit).Value, Object)
                                        Case "System.Int32" : oParameter.Value = CType(CType(frm.Controls("PanelControl2").Controls("custom" & oParameter.Name), DevExpress.XtraEditors.SpinEdit).Value, Object)
                                        Case "System.Int64" : oParameter.Value = CType(CType(frm.Controls("PanelControl2").Controls("custom" & oParameter.Name), DevExpress.XtraEditors.SpinEdit).Value, Object)
                                        Case "System.Single" : oParameter.Value = CType(CType(frm.Controls("PanelControl2").Controls("custom" & oParameter.Name), DevExpress.XtraEditors.SpinEdit).Value, Object)
                                        Case "System.Double" : oParameter.Value = CType(CType(frm.Controls("PanelControl2").Controls("custom" & oParameter.Name), DevExpress.XtraEditors.SpinEdit).Value, Object)
                                        Case "System.Boolean" : oParameter.Value = CType(CType(frm.Controls("PanelControl2").Controls("custom" & oParameter.Name), DevExpress.XtraEditors.CheckEdit).Checked, Object)
                                    End Select
                                End If
                            End If
                        End If
                    Next
                End If
                ' The dashboard is assigned last, so the viewer receives it with its parameter
                ' values already set.
                newDashboard.DashboardViewer1.Dashboard = devDashboard
            Catch ex As Exception
                ' An exception is reported here but does not skip the show step below. Whether the
                ' viewer then opens depends on its HasErrored flag.
                Common.PopupError(ex.Message, "Error loading dashboard")
            Finally
                ' Finally also runs on the Exit Sub returns inside the Try, so the dialog is
                ' disposed on every path.
                If frm IsNot Nothing Then frm.Dispose()
            End Try
            Try
                ' A viewer that reports HasErrored is closed and disposed instead of shown.
                If newDashboard.HasErrored = False Then
                    newDashboard.Show()
                    ' For auto-run, the viewer is raised above the main form and kept topmost.
                    If CommandLineParameters.AutoRunDashboardID > 0 Then
                        Me.SendToBack()
                        newDashboard.BringToFront()
                        newDashboard.TopMost = True
                    End If
                Else
                    ' Close can throw when the viewer has already closed itself after a parameter
                    ' error. That case is ignored on purpose.
                    Try
                        newDashboard.Close()
                        newDashboard.Dispose()
                    Catch ex As Exception
                        'There was a parameter error and the form was closed already. We don't need to report this.
                    End Try
                End If
            Catch ex As Exception
                Common.PopupError("Unable to load dashboard.", "Unable to load dashboard")
            End Try
        Else
            Common.PopupError("You do not have access to view this dashboard.", "Unable to view dashboard")
            newDashboard.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Takes the focused row of a dashboard grid, and only if that row is also selected. It rejects
    ''' dashboards not compatible with the business-system version and then hands the ID to
    ''' ViewDashboardByID. A negative focused handle means no data row, so a message is shown
    ''' instead.
    ''' </summary>
    Private Sub ViewDashboard(ByVal DashGridView As GridView)
        Dim intFocusedRow As Integer
        intFocusedRow = DashGridView.FocusedRowHandle
        If intFocusedRow >= 0 And DashGridView.IsRowSelected(intFocusedRow) Then
            Dim oDash As Dashboard = CType(DashGridView.GetRow(intFocusedRow), Dashboard)
            If oDash.IsCompatibleWithBusinessSystemVersion = False Then
                Common.PopupError("The selected dashboard is not compatible with the version of your business system.", "Error loading dashboard")
                Exit Sub
            End If
            Dim DashID As Integer = oDash.ID
            ViewDashboardByID(DashID)
        Else
            MsgBox("No row selected")
        End If
    End Sub

    <Conditional("InternalVersion")>
    Private Sub bbiEditDashboard_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditDashboard.ItemClick
    End Sub

    ''' <summary>
    ''' Requires dashboard-editor permission and goes on only for custom dashboards. It prefills
    ''' frmDashboardSave from the focused row. On OK it updates the Dashboard row and replaces the
    ''' dashboard's required views and stored procedures. The matching grid is refreshed whether or
    ''' not anything was saved.
    ''' </summary>
    Private Sub EditDashboard(ByVal DashGridView As GridView, ByVal isCustom As Boolean)
        If oReportingApp.IsDashEditor = False Then Common.PopupError("You do not have permissions to edit dashboards.", "Access Denied") : Exit Sub

        If isCustom = False Then Exit Sub

        Dim intFocusedRow As Integer
        intFocusedRow = DashGridView.FocusedRowHandle
        If intFocusedRow >= 0 And DashGridView.IsRowSelected(intFocusedRow) Then
            Dim oDash As Dashboard = CType(DashGridView.GetRow(intFocusedRow), Dashboard)
            Dim EditForm As New frmDashboardSave
            EditForm.DashboardID = oDash.ID
            EditForm.txtName.Text = oDash.Name
            EditForm.txtDescription.Text = oDash.DashboardDescription

            ' A category of 0 or less leaves the form's CategoryID untouched.
            If oDash.Category > 0 Then EditForm.CategoryID = oDash.Category
            If oDash.IsCustom = True Then EditForm.isCustomDashboard = True : EditForm.CustomerID = oDash.Customer
            If EditForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim ViewIDs As New List(Of Integer)
                ViewIDs = EditForm.DashboardViews

                Dim cmd As New SqlCommand
                cmd.Connection = oDatabase.DatabaseConnection
                cmd.CommandType = CommandType.Text
                ' Every save sets Migrate=1, and the migration check further down reads that flag
                ' back.
                cmd.CommandText = "UPDATE Dashboard SET DashboardName=@Name, DashboardDescription=@Description, CategoryID=@CategoryID, isCustom=@IsCustom, CustomerID=@CustomerID, Migrate=1 WHERE DashboardID=@DashboardID"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("Name", EditForm.DashboardName)
                cmd.Parameters.AddWithValue("Description", EditForm.DashboardDescription)
                cmd.Parameters.AddWithValue("CategoryID", EditForm.CategoryID)
                cmd.Parameters.AddWithValue("DashboardID", EditForm.DashboardID)
                ' The custom flag goes with the customer. A custom dashboard keeps the form's
                ' CustomerID, and any other dashboard has CustomerID written as NULL.
                If isCustom = True Then
                    cmd.Parameters.AddWithValue("isCustom", True)
                    cmd.Parameters.AddWithValue("CustomerID", EditForm.CustomerID)
                Else
                    cmd.Parameters.AddWithValue("isCustom", False)
                    cmd.Parameters.AddWithValue("CustomerID", DBNull.Value)
                End If
                cmd.ExecuteNonQuery()

                ' The required views are replaced as a whole: all rows for the dashboard are
                ' deleted, then one row is inserted per ID from the form. An empty list leaves
                ' none.
                oDatabase.SQLExecuteNonQuery("DELETE FROM DashboardRequiredViews WHERE FKDashboardID=@DashboardID", {oDatabase.Parameter("DashboardID", EditForm.DashboardID)})
                For Each vewID As Integer In EditForm.DashboardViews
                    oDatabase.SQLExecuteNonQuery("INSERT INTO DashboardRequiredViews (FKDashboardID, FKViewID) VALUES (@DashboardID, @ViewID)", {oDatabase.Parameter("DashboardID", EditForm.DashboardID), oDatabase.Parameter("ViewID", vewID)})
                Next
                ' The required stored procedures are replaced the same way, delete first and then
                ' one insert per ID.
                oDatabase.SQLExecuteNonQuery("DELETE FROM DashboardRequiredStoredProcs WHERE FKDashboardID=@DashboardID", {oDatabase.Parameter("DashboardID", EditForm.DashboardID)})
                For Each oStoredProcID As Integer In EditForm.DashboardStoredProcs
                    oDatabase.SQLExecuteNonQuery("INSERT INTO DashboardRequiredStoredProcs (FKDashboardID, FKStoredProcID) VALUES (@DashboardID, @StoredProcID)", {oDatabase.Parameter("DashboardID", EditForm.DashboardID), oDatabase.Parameter("StoredProcID", oStoredProcID)})
                Next
                cmd.Dispose()
                ' Outside partner licences, the dashboard is reloaded to read the stored Migrate
                ' flag. It is migrated only when the user also has migrator permission.
                If oLicense.SnapshotPartner = False Then
                    Dim tmpDash As New Dashboard(oDash.ID)
                    If tmpDash.Migrate = True Then
                        If oReportingApp.IsDashMigrator = True Then MigrateCustomDashboardByID(oDash.ID)
                    End If
                End If
            End If
            ' The edit form is disposed whether it returned OK or not.
            EditForm.Dispose()
            If isCustom = True Then
                RefreshCustomDashboards()
            Else
                RefreshDashboards()
            End If
        Else
            Common.Popup("You have not selected a dashboard.", "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End If
    End Sub
#End Region

#Region "Reports"

    <Conditional("InternalVersion")>
    Private Sub bbiEditReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditReport.ItemClick
    End Sub

    <Conditional("InternalVersion")>
    Private Sub bbiEditCustomReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditCustomReport.ItemClick
    End Sub

    <Conditional("InternalVersion")>
    Private Sub EditReport(ByVal ReportGridView As GridView, ByVal isCustom As Boolean)
    End Sub

    Private Sub bbiViewReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiViewReport.ItemClick
        ViewReport(gridViewReports)
    End Sub

    ''' <summary>
    ''' Loads the Report row behind the focused grid row and decrypts and loads its layout. It hides
    ''' Open and Save in the preview, redirects the data connections to the business-system
    ''' database, and shows a modal ribbon preview. The report and print tool are disposed once the
    ''' preview closes.
    ''' </summary>
    Private Sub ViewReport(ByVal ReportGridView As GridView)
        Dim intFocusedRow As Integer
        intFocusedRow = ReportGridView.FocusedRowHandle
        If intFocusedRow >= 0 And ReportGridView.IsRowSelected(intFocusedRow) Then
            Dim newReportViewer As New frmReportViewer
            Dim report As New DevExpress.XtraReports.UI.XtraReport()
            Dim layoutStream As MemoryStream
            Dim dr As DataRow = ReportGridView.GetDataRow(intFocusedRow)

            'load the report if we haven't already loaded it
            Dim da As New SqlDataAdapter("SELECT * FROM Report WHERE ReportID=@ReportID", oDatabase.DatabaseConnection)
            ' DirectCast needs the ReportID column to hold an Integer exactly. Any other numeric
            ' type throws an InvalidCastException.
            da.SelectCommand.Parameters.AddWithValue("@ReportID", DirectCast(dr("ReportID"), Integer))
            Dim dt As New DataTable
            da.Fill(dt)
            ' An ID matching no row leaves the report with no layout, and the blank report is
            ' still previewed.
            For Each dr0 As DataRow In dt.Rows
                'Load the report layout
                Dim layout() As Byte = Encryption.Decrypt_Data(CType(dr0.Item("Layout"), Byte()))
                ' When decryption returns Nothing, the layout step is skipped and the report stays
                ' blank.
                If Not (layout Is Nothing) Then
                    layoutStream = New MemoryStream(layout, 0, layout.Length)
                    Try
                        layoutStream.Write(layout, 0, layout.Length)
                        ' The write leaves the stream at its end, and LoadLayout reads from the
                        ' current position, so the stream is rewound first.
                        layoutStream.Seek(0, SeekOrigin.Begin)
                        report.LoadLayout(layoutStream)
                    Finally
                        If layoutStream IsNot Nothing Then
                            CType(layoutStream, IDisposable).Dispose()
                        End If
                    End Try
                End If
            Next
            dt.Dispose()
            da.Dispose()

            Dim printTool = New DevExpress.XtraReports.UI.ReportPrintTool(report)
            With printTool.PrintingSystem
                ' Open and Save are hidden so the preview can neither load another document nor
                ' save this one. Each is changed only if it is not already hidden.
                If .GetCommandVisibility(DevExpress.XtraPrinting.PrintingSystemCommand.Open) <> DevExpress.XtraPrinting.CommandVisibility.None Then
                    .SetCommandVisibility(DevExpress.XtraPrinting.PrintingSystemCommand.Open, DevExpress.XtraPrinting.CommandVisibility.None)
                End If
                If .GetCommandVisibility(DevExpress.XtraPrinting.PrintingSystemCommand.Save) <> DevExpress.XtraPrinting.CommandVisibility.None Then
                    .SetCommandVisibility(DevExpress.XtraPrinting.PrintingSystemCommand.Save, DevExpress.XtraPrinting.CommandVisibility.None)
                End If
            End With

            ' A report bound through a SqlDataAdapter has its connection string replaced with the
            ' business-system database's.
            Dim sda As SqlDataAdapter = TryCast(report.DataAdapter, SqlDataAdapter)
            If sda IsNot Nothing Then
                'Override the report's connection (just in case)
                sda.SelectCommand.Connection.ConnectionString = oBusSysDatabase.ConnectionString
            End If

            ' The exact type comparison matches SqlDataSource itself only, not any class derived
            ' from it.
            If report.DataSource IsNot Nothing AndAlso report.DataSource.[GetType]() = GetType(DevExpress.DataAccess.Sql.SqlDataSource) Then
                Dim dataSource As DevExpress.DataAccess.Sql.SqlDataSource = CType(report.DataSource, DevExpress.DataAccess.Sql.SqlDataSource)
                'Override the report's connection (just in case)
                dataSource.Connection.ConnectionString = oBusSysDatabase.ConnectionString
            End If

            Try
                ' The preview blocks until it closes. Errors while running the report are shown to
                ' the user, and disposal then goes ahead either way.
                printTool.ShowRibbonPreviewDialog()

            Catch ex As Exception
                Common.PopupError("Unable to run report. " & ex.Message.ToString(), "Unable to run report")
            End Try

            report.Dispose()
            printTool.Dispose()
        Else
            MsgBox("No row selected")
        End If
    End Sub

    Private Sub BarButtonItem4_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
    End Sub

    Private Sub BarButtonItem5_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem5.ItemClick
    End Sub

    'Stop annoying trimpaces in grid text
    Private Sub gridViewDashboards_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gridViewDashboards.CustomDrawCell
        ' Only string cells are trimmed, and only their display text. The underlying values stay
        ' as stored.
        If TypeOf e.CellValue Is String Then
            e.DisplayText = Trim(e.DisplayText)
        End If
    End Sub

    Private Sub gridViewCustomDashboards_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gridviewCustomDashboards.CustomDrawCell
        If TypeOf e.CellValue Is String Then
            e.DisplayText = Trim(e.DisplayText)
        End If
    End Sub

    'Stop annoying trimpaces in grid text
    Private Sub gridViewReports_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gridViewReports.CustomDrawCell
        If TypeOf e.CellValue Is String Then
            e.DisplayText = Trim(e.DisplayText)
        End If
    End Sub

    ''' <summary>
    ''' Keeps XtraTabControl1 in step with the ribbon by mapping each ribbon page name to one tab
    ''' page, and a page with no match leaves the tab unchanged. It runs while the page is changing,
    ''' so the tab switches before the new page shows. Nothing happens when no tab is selected
    ''' (index -1).
    ''' </summary>
    Private Sub RibbonControl_SelectedPageChanging(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageChangingEventArgs) Handles ribbonControl1.SelectedPageChanging
        If e.Page Is Nothing Then
            Exit Sub
        End If

        If XtraTabControl1.SelectedTabPageIndex >= 0 Then

            If e.Page.Name = rpHome.Name Then XtraTabControl1.SelectedTabPage = tabpageHome
            If e.Page.Name = rpDashboards.Name Then XtraTabControl1.SelectedTabPage = tabpageDashboards
            If e.Page.Name = rpCustomDashboards.Name Then XtraTabControl1.SelectedTabPage = tabpageCustomDashboards
            If e.Page.Name = rpFavoriteDashboards.Name Then XtraTabControl1.SelectedTabPage = tabpageFavoriteDashboards
            If e.Page.Name = rpReports.Name Then XtraTabControl1.SelectedTabPage = tabpageReports
            If e.Page.Name = rpCustomReports.Name Then XtraTabControl1.SelectedTabPage = tabpageCustomReports
            If e.Page.Name = rpFavoriteReports.Name Then XtraTabControl1.SelectedTabPage = tabpageFavoriteReports
            If e.Page.Name = rpDatabaseViews.Name Then XtraTabControl1.SelectedTabPage = tabpageDatabaseViews
            If e.Page.Name = rpDatabaseStoredProcs.Name Then XtraTabControl1.SelectedTabPage = tabpageDatabaseStoredProcs
            If e.Page.Name = rpCustomers.Name Then XtraTabControl1.SelectedTabPage = tabpageCustomers
            If e.Page.Name = rpSettings.Name Then XtraTabControl1.SelectedTabPage = tabpageSettings
            If e.Page.Name = rpProductVersions.Name Then XtraTabControl1.SelectedTabPage = tabpageProductVersions
        End If

    End Sub

    Private Sub bbiRefreshReportList_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshReportList.ItemClick
        LoadReportList()
    End Sub

    Private Sub bbiRefreshDashboards_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshDashboards.ItemClick
        RefreshDashboards()
    End Sub

    <Conditional("InternalVersion")>
    Private Sub bbiNewCustomDashboard_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewCustomDashboard.ItemClick
        ' The custom list is refreshed after the designer closes so that a new dashboard shows up.
        NewDashboard(True)
        RefreshCustomDashboards()
    End Sub

    ''' <summary>
    ''' Requires dashboard-creator permission. Only partner licences open the designer, and it
    ''' always opens as a custom dashboard. Under any other licence nothing happens.
    ''' </summary>
    Private Sub NewDashboard(Optional ByVal IsCustom As Boolean = True)
        If oReportingApp.IsDashCreator = False Then
            Common.PopupError("You do not have permissions to add new dashboards.", "Access Denied")
            Exit Sub
        End If
        If oLicense.SnapshotPartner = True Then
            Dim newForm As New frmDashboardDesigner() With {.isCustomDashboard = True}
            ' Clicking the file-new item starts the designer on an empty dashboard.
            newForm.FileNewBarItem1.PerformClick()
            newForm.ShowDialog()
            newForm.Dispose()
        End If
    End Sub

    <Conditional("InternalVersion")>
    Private Sub bbiNewCustomReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewCustomReport.ItemClick
        Common.Popup("Nothing done here yet...", "Nothing done here yet...", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
    End Sub

#End Region

    Private Sub XtraTabControl1_Click(sender As Object, e As EventArgs) Handles XtraTabControl1.Click

    End Sub

    Private Sub BarButtonItem6_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem6.ItemClick
        ' Admins only. Under partner licences a custom view is created in frmViews, and the views
        ' list is reloaded after the dialog closes.
        If oReportingApp.IsAdmin = False Then Common.PopupError("You dont have permissions to create a new view.", "Access Denied") : Exit Sub
        If oLicense.SnapshotPartner = True Then
            Dim newView As New frmViews()
            newView.IsCustom = True
            newView.ShowDialog()
            newView.Dispose()
            LoadViewsList()
        End If
    End Sub

    Private Sub BarButtonItem8_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        If oLicense.SnapshotPartner = True Then
            ' Deleting the view selected in gridviewViews is allowed only under partner licences.
            DeleteView(gridviewViews)
        End If
    End Sub
End Class
