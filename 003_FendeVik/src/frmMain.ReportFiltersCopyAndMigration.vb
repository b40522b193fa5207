' Ribbon and grid event handlers for the main form that filter the report and dashboard lists by
' category, open reports and dashboards, manage report favorites, and copy or upload (migrate)
' dashboards, views and stored procedures. Most ribbon buttons forward to shared helpers such as
' ApplyCategoryNameFilter, ViewReport and ViewDashboard, passing the grid view they act on.
' Row-based actions read the focused row handle and go ahead only when it is non-negative and
' selected, then cast the row to its Dashboard, View or StoredProc object. Migration follows a
' fixed order: permission check, the object's Migrate flag, dependency checks for dashboards, an
' upload through remoteWebService with the licence customer name and serial number, and only after
' a successful upload a local save, a migrated flag and a list refresh.
Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Declarations"

#End Region



#Region "Favorite Dashboards"


    Private Sub bbiFavoriteDashboardsIncidentsCRM_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardsIncidentsCRM.ItemClick
        ' Two category names go to one filter call, so this one button covers both the Incidents
        ' and the CRM categories.
        ApplyCategoryNameFilter(gvFavoriteDashboards, New String() {"Incidents", "CRM"})
    End Sub

    Private Sub bbiFavoriteDashboardsService_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardsService.ItemClick
        ApplyCategoryNameFilter(gvFavoriteDashboards, New String() {"Service"})
    End Sub

    Private Sub gvFavoriteDashboards_DoubleClick(sender As Object, e As EventArgs) Handles gvFavoriteDashboards.DoubleClick
        ' The sender is the grid view whose event fired, so the same handler logic would serve any
        ' GridView wired to it.
        Dim view = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Control.MousePosition is in screen coordinates; converting it to the grid control's
        ' client coordinates gives DoDashboardRowDoubleClick a point it can hit-test against rows.
        Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
        ' The event args are cast to MouseEventArgs to read the button, and only a left-button
        ' double click opens a dashboard.
        If CType(e, MouseEventArgs).Button = MouseButtons.Left Then
            DoDashboardRowDoubleClick(view, pt)
        End If
    End Sub

    Private Sub gvFavoriteDashboards_KeyDown(sender As Object, e As KeyEventArgs) Handles gvFavoriteDashboards.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim sel As Integer = view.FocusedRowHandle
            ' Negative row handles are group rows or no focus, so the check limits Enter to a
            ' focused data row that is also selected. With And (not AndAlso) both sides are
            ' evaluated even when sel is negative.
            If sel >= 0 And view.IsRowSelected(sel) Then
                ViewDashboard(view)
            End If
        End If
    End Sub

    Private Sub gvFavoriteDashboards_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvFavoriteDashboards.PopupMenuShowing
        ShowDashboardFavoritePopup(sender, e)
    End Sub

    Private Sub bbiFavoriteDashboardViewDashboard_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardViewDashboard.ItemClick
        ViewDashboard(gvFavoriteDashboards)
    End Sub

    Private Sub bbiCopyCustomerNameAndSerialClipboard_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCopyCustomerNameAndSerialClipboard.ItemClick

    End Sub

    Private Sub bbiRequestDashboard_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRequestDashboard.ItemClick
        ' The dialog is disposed explicitly afterwards because a form shown with ShowDialog is not
        ' disposed when it closes.
        Dim frmrd As New frmRequestDashboard
        frmrd.ShowDialog()
        frmrd.Dispose()
    End Sub

    Private Sub bbiGenerateLicenceEmail_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGenerateLicenceEmail.ItemClick
        GenerateLicenceEmail()
    End Sub

    ''' <summary>
    ''' Because of the Conditional attribute, calls to this method are kept only in builds that
    ''' define the InternalVersion constant; in other builds the ribbon click does nothing.
    ''' </summary>
    <Conditional("InternalVersion")>
    Private Sub GenerateLicenceEmail()

    End Sub

#End Region

#Region "Dashboards"

    Private Sub bbiCustomConnectionStrings_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCustomConnectionStrings.ItemClick
        ' Only admin logins may open the custom connection dialog; others get an error popup and
        ' nothing else happens.
        If oReportingApp.IsAdmin Then
            Dim frmCC As New frmCustomConnections
            frmCC.ShowDialog()
            frmCC.Dispose()
        Else
            PopupError("Your login doesn't have access to the custom connection settings.", "Permission Denied")
        End If


    End Sub

    Private Sub bbiAddToVision_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddToVision.ItemClick
        oBusSysDatabase.SetUpVisionRibbonBar()
    End Sub

    Private Sub gridviewCustomReports_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        If TypeOf (e.CellValue) Is String Then
            ' Only the displayed text is trimmed; the cell value itself stays the same, so sorting
            ' and filtering still work on the stored string.
            e.DisplayText = Trim(e.DisplayText)
        End If
    End Sub

    Private Sub bbiViewCustomReport_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiViewCustomReport.ItemClick
        ViewReport(gridviewCustomReports)
    End Sub

    'Reports
    Private Sub bbiRALL_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRALL.ItemClick
        ' With no category list passed, this is the All button for the standard reports grid. The
        ' buttons below repeat one category set per grid: reports, custom reports and favorite
        ' reports.
        ApplyCategoryNameFilter(gridViewReports)
    End Sub
    Private Sub bbiRGeneralLedger_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRGeneralLedger.ItemClick
        ApplyCategoryNameFilter(gridViewReports, {"General Ledger"})
    End Sub

    Private Sub bbiRInventory_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRInventory.ItemClick
        ApplyCategoryNameFilter(gridViewReports, {"Inventory"})
    End Sub

    Private Sub bbiRSales_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRSales.ItemClick
        ApplyCategoryNameFilter(gridViewReports, {"Sales"})
    End Sub

    Private Sub bbiRPurchasing_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRPurchasing.ItemClick
        ApplyCategoryNameFilter(gridViewReports, {"Purchasing"})
    End Sub

    Private Sub bbiRJobCosting_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRJobCosting.ItemClick
        ApplyCategoryNameFilter(gridViewReports, {"Job Costing"})
    End Sub

    Private Sub bbiRAssemblyBOM_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRAssemblyBOM.ItemClick
        ' Assembly and BOM are passed together, so one button shows rows from either category.
        ApplyCategoryNameFilter(gridViewReports, {"Assembly", "BOM"})
    End Sub

    Private Sub bbiRLabour_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRLabour.ItemClick
        ApplyCategoryNameFilter(gridViewReports, {"Labour"})
    End Sub

    Private Sub bbiRIncidentsCRM_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRIncidentsCRM.ItemClick
        ApplyCategoryNameFilter(gridViewReports, {"Incidents", "CRM"})
    End Sub

    Private Sub bbiRService_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRService.ItemClick
        ApplyCategoryNameFilter(gridViewReports, {"Service"})
    End Sub

    'Custom Reports
    Private Sub bbiCRAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCRAll.ItemClick
        ApplyCategoryNameFilter(gridviewCustomReports)
    End Sub

    Private Sub bbiCRGeneralLedger_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCRGeneralLedger.ItemClick
        ApplyCategoryNameFilter(gridviewCustomReports, {"General Ledger"})
    End Sub

    Private Sub bbiCRInventory_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCRInventory.ItemClick
        ApplyCategoryNameFilter(gridviewCustomReports, {"Inventory"})
    End Sub

    Private Sub bbiCRSales_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCRSales.ItemClick
        ApplyCategoryNameFilter(gridviewCustomReports, {"Sales"})
    End Sub

    Private Sub bbiCRPurchasing_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCRPurchasing.ItemClick
        ApplyCategoryNameFilter(gridviewCustomReports, {"Purchasing"})
    End Sub

    Private Sub bbiCRJobCosting_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCRJobCosting.ItemClick
        ApplyCategoryNameFilter(gridviewCustomReports, {"Job Costing"})
    End Sub

    Private Sub bbiCRAssemblyBOM_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCRAssemblyBOM.ItemClick
        ApplyCategoryNameFilter(gridviewCustomReports, {"Assembly", "BOM"})
    End Sub

    Private Sub bbiCRLabour_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCRLabour.ItemClick
        ApplyCategoryNameFilter(gridviewCustomReports, {"Labour"})
    End Sub

    Private Sub bbiCRIncidentsCRM_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCRIncidentsCRM.ItemClick
        ApplyCategoryNameFilter(gridviewCustomReports, {"Incidents", "CRM"})
    End Sub

    Private Sub bbiCRService_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCRService.ItemClick
        ApplyCategoryNameFilter(gridviewCustomReports, {"Service"})
    End Sub

    ' Favorite Reports
    Private Sub bbiFRAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFRAll.ItemClick
        ApplyCategoryNameFilter(gridviewFavoriteReports)
    End Sub

    Private Sub bbiFRGeneralLedger_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFRGeneralLedger.ItemClick
        ApplyCategoryNameFilter(gridviewFavoriteReports, {"General Ledger"})
    End Sub

    Private Sub bbiFRInventory_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFRInventory.ItemClick
        ApplyCategoryNameFilter(gridviewFavoriteReports, {"Inventory"})
    End Sub

    Private Sub bbiFRSales_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFRSales.ItemClick
        ApplyCategoryNameFilter(gridviewFavoriteReports, {"Sales"})
    End Sub

    Private Sub bbiFRPurchasing_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFRPurchasing.ItemClick
        ApplyCategoryNameFilter(gridviewFavoriteReports, {"Purchasing"})
    End Sub

    Private Sub bbiFRJobCosting_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFRJobCosting.ItemClick
        ApplyCategoryNameFilter(gridviewFavoriteReports, {"Job Costing"})
    End Sub

    Private Sub bbiFRAssemblyBOM_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFRAssemblyBOM.ItemClick
        ApplyCategoryNameFilter(gridviewFavoriteReports, {"Assembly", "BOM"})
    End Sub

    Private Sub bbiFRLabour_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFRLabour.ItemClick
        ApplyCategoryNameFilter(gridviewFavoriteReports, {"Labour"})
    End Sub


    Private Sub bbiFRIncidentsCRM_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFRIncidentsCRM.ItemClick
        ApplyCategoryNameFilter(gridviewFavoriteReports, {"Incidents", "CRM"})
    End Sub

    Private Sub bbiFRService_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFRService.ItemClick
        ApplyCategoryNameFilter(gridviewFavoriteReports, {"Service"})
    End Sub

    Private Sub gridviewCustomReports_CustomDrawCell_1(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gridviewCustomReports.CustomDrawCell
        If TypeOf (e.CellValue) Is String Then
            e.DisplayText = Trim(e.DisplayText)
        End If
    End Sub

    Private Sub gridviewFavoriteReports_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gridviewFavoriteReports.CustomDrawCell
        If TypeOf (e.CellValue) Is String Then
            e.DisplayText = Trim(e.DisplayText)
        End If
    End Sub

    Private Sub toolStripMenuItemReportFavorites_Click(sender As Object, e As EventArgs) Handles toolStripMenuItemReportFavorites.Click
        ' SourceControl is the control the context menu was opened over, which lets one menu item
        ' serve whichever report grid was right-clicked; its focused view supplies the row.
        Dim ctrl As DevExpress.XtraGrid.GridControl = CType(contextMenuStripReports.SourceControl, DevExpress.XtraGrid.GridControl)
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = ctrl.FocusedView
        ' The data row is fetched before the handle check; for a negative handle it is not used
        ' because the If below skips the update.
        Dim dr As DataRow = view.GetDataRow(view.FocusedRowHandle)
        Dim sel As Integer = view.FocusedRowHandle
        If sel >= 0 And view.IsRowSelected(sel) Then
            ' The in-memory row is flagged first so the grid reflects the change, then the
            ' favorite is stored for the current user and every report list is reloaded so the
            ' favorites grid picks up the new entry.
            dr.Item("IsFavorite") = True
            ' DirectCast needs the ReportID column to hold a boxed Integer; any other stored type
            ' throws here.
            oReports.AddAsFavorite(DirectCast(dr.Item("ReportID"), Integer), oReportingApp.UserID)
            RefreshAllReports()
        End If
    End Sub

    Private Sub toolStripMenuItemReportRemoveFavorite_Click(sender As Object, e As EventArgs) Handles toolStripMenuItemReportRemoveFavorite.Click
        Dim ctrl As DevExpress.XtraGrid.GridControl = CType(contextMenuStripReports.SourceControl, DevExpress.XtraGrid.GridControl)
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = ctrl.FocusedView
        Dim dr As DataRow = view.GetDataRow(view.FocusedRowHandle)
        Dim sel As Integer = view.FocusedRowHandle
        If sel >= 0 And view.IsRowSelected(sel) Then
            ' This mirrors adding a favorite: clear the row flag, delete the user's favorite by
            ' report ID, then reload all report lists so the row leaves the favorites grid.
            dr.Item("IsFavorite") = False
            oReports.DeleteFavorite(DirectCast(dr.Item("ReportID"), Integer), oReportingApp.UserID)
            RefreshAllReports()
        End If
    End Sub

    Private Sub gridViewReports_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gridViewReports.PopupMenuShowing
        ' The reports, custom reports and favorite reports grids all share one popup routine, so
        ' the favorite menu acts the same on all three.
        ShowReportFavoritePopup(sender, e)
    End Sub

    Private Sub gridviewCustomReports_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gridviewCustomReports.PopupMenuShowing
        ShowReportFavoritePopup(sender, e)
    End Sub

    Private Sub gridviewFavoriteReports_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gridviewFavoriteReports.PopupMenuShowing
        ShowReportFavoritePopup(sender, e)
    End Sub

    Private Sub BarButtonItem14_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem14.ItemClick
        ViewReport(gridviewFavoriteReports)
    End Sub

    Private Sub bbiRefreshCustomerReportList_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshCustomerReportList.ItemClick
        RefreshCustomReports()
    End Sub

    Private Sub BarButtonItem15_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem15.ItemClick
        RefreshFavoriteReports()
    End Sub

    Private Sub BarButtonItem30_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem30.ItemClick
        ' This button and BarButtonItem41 both switch the ribbon to the favorite reports page.
        ribbonControl1.SelectedPage = rpFavoriteReports
    End Sub

    Private Sub BarButtonItem41_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem41.ItemClick
        ribbonControl1.SelectedPage = rpFavoriteReports
    End Sub

    Private Sub ExpandAllGroupsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExpandAllGroupsToolStripMenuItem.Click
        ' If the menu has no source control (Nothing), the If operator falls back to
        ' dashboardsMenuGrid, so the expand command always has a grid to act on.
        Dim ctrl As DevExpress.XtraGrid.GridControl = CType(If(contextMenuStripDashboards.SourceControl, dashboardsMenuGrid), DevExpress.XtraGrid.GridControl)
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = ctrl.FocusedView
        view.ExpandAllGroups()
    End Sub

    Private Sub ContractAllGroupsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContractAllGroupsToolStripMenuItem.Click
        Dim ctrl As DevExpress.XtraGrid.GridControl = CType(If(contextMenuStripDashboards.SourceControl, dashboardsMenuGrid), DevExpress.XtraGrid.GridControl)
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = ctrl.FocusedView
        ' Same fallback as the expand command, but all groups in the focused view are collapsed.
        view.CollapseAllGroups()
    End Sub

    ''' <summary>
    ''' Shown fires once, after the form first appears, so an auto-run dashboard opens over a
    ''' visible main window instead of during load.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' auto run dashboard system
        If CommandLineParameters.AutoRunDashboardID > 0 Then
            ' auto run dashboard
            ViewDashboardByID(CommandLineParameters.AutoRunDashboardID)
        End If

    End Sub


    Private Sub BarButtonItem16_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem16.ItemClick
        ' The customer grid is rebound to a freshly loaded list instead of refreshing the existing
        ' data source.
        gcCustomers.DataSource = oCustomers.LoadCustomersList(True)
    End Sub
    Private Sub BarButtonItem17_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem17.ItemClick
        CopyDashboard(gridViewDashboards)

    End Sub


    Private Sub CopyDashboard(ByVal DashGridView As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Copying creates a new dashboard, so the dashboard-creator right is checked before any
        ' row is read.
        If Not oReportingApp.IsDashCreator() Then
            PopupError("You do not have permissions to add new dashboards.", "Access Denied")
            Exit Sub
        End If
        Dim sel As Integer = DashGridView.FocusedRowHandle
        If sel >= 0 And DashGridView.IsRowSelected(sel) Then
            Dim d As Dashboard = CType(DashGridView.GetRow(sel), Dashboard)
            Dim CustomerID As Integer = 0

            ' A custom dashboard already carries its owning customer; for any other dashboard the
            ' customer ID is fetched from the web service using the licence's customer name and
            ' serial number.
            If d.IsCustom Then
                CustomerID = d.Customer
            Else
                CustomerID = remoteWebService.GetCustomerID(oLicense.CustomerName, oLicense.SerialNumber)
            End If

            ' The copy needs a positive customer ID; 0 (the starting value) or anything smaller
            ' from the lookup stops the copy with an error.
            If CustomerID > 0 Then
                Dim oDashboard As New Dashboard
                ' Every copy is saved as a custom dashboard owned by the resolved customer,
                ' whatever the source was, which is why it appears on the custom dashboard tab.
                oDashboard.IsCustom = True
                oDashboard.Customer = CustomerID
                ' The name gets the current date and time appended, formatted by the current
                ' culture, so repeated copies of one dashboard get different names.
                oDashboard.Name = d.DashboardName & " - Copy as at " & Now()
                oDashboard.Description = d.DashboardDescription
                oDashboard.Layout = d.Layout
                oDashboard.Product = d.Product
                oDashboard.Category = d.Category
                oDashboard.Views = d.Views
                oDashboard.SaveToDB()
                PopupInfo("This dashboard has been copied to the Custom Dashboard tab with the name '" & oDashboard.Name & "'.", "Dashboard Copied")
                ' Only the custom dashboard list is reloaded, since that is where the new copy
                ' shows up.
                RefreshCustomDashboards()

            Else
                PopupError("Unable to determine customer id", "Unable to copy dashboard")
            End If
        Else
            MsgBox("No dashboard selected")
        End If
    End Sub

    Private Sub BarButtonItem18_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem18.ItemClick
        MigrateDashboard(gridviewCustomDashboards)

    End Sub

    Private Sub MigrateDashboard(ByVal DashGridView As DevExpress.XtraGrid.Views.Grid.GridView, Optional ByVal Community As Boolean = False)
        ' The migrator right is checked first, before the grid is touched, so users without it see
        ' no row-related messages.
        If Not oReportingApp.IsDashMigrator() Then
            PopupError("You dont have permissions to migrate dashboards/views.", "Access Denied")
            Exit Sub
        End If
        Dim sel As Integer = DashGridView.FocusedRowHandle
        If sel >= 0 And DashGridView.IsRowSelected(sel) Then
            Dim d As Dashboard = CType(DashGridView.GetRow(sel), Dashboard)
            ' Migrate is the dashboard's own flag; when it is False the dashboard is not uploaded.
            If Not d.Migrate Then
                PopupError("No changes have been made for this to dashboard to be migrated.", "Unable to migrate")
                Exit Sub
            End If
            ' Make sure that all views are migrated first
            For Each v As View In d.Views
                ' An empty UniqueID on a linked view is taken to mean that view has not been
                ' migrated yet; the first one found stops the dashboard migration, because the
                ' dashboard depends on it.
                If v.UniqueID = "" Then
                    PopupError("Please make sure all views linked to this dashboard are migrated first.", "Unable to migrate")
                    Exit Sub
                End If
            Next
            ' Make sure that all stored procedures are migrated first
            For Each s As StoredProc In d.StoredProcs
                ' Linked stored procedures are checked the same way, after the views, and the
                ' first one with an empty UniqueID ends the migration.
                If s.UniqueID = "" Then
                    PopupError("Please make sure all stored procedures linked to this dashboard are migrated first.", "Unable to migrate")
                    Exit Sub
                End If
            Next

            ' When Community is True this method does no upload; the ribbon handler above calls it
            ' with the default False, which leads to MigrateCustomDashboardByID.
            If Community Then
            Else
                MigrateCustomDashboardByID(d.ID)
            End If
        Else
            MsgBox("No row selected")
        End If
    End Sub

    Private Sub MigrateCustomDashboardByID(DashboardID As Integer)
        ' The ID is checked again here because this method takes a bare ID and does its own
        ' existence and permission checks, independent of any grid selection.
        If Not oDashboards.DashboardExists(DashboardID) Then
            PopupError("Dashboard ID not found", "Unable to load dashboard")
            Exit Sub
        End If

        If Not oReportingApp.IsDashMigrator() Then
            PopupError("You dont have permission to migrate dashboards.", "Permission denied")
            Exit Sub
        End If


        ' The dashboard is reloaded from the database by ID, so the upload uses the stored record
        ' rather than the grid's row object.
        Dim oDashboard As New Dashboard(DashboardID)
        Dim ErrorMessage As String = ""
        ' The layout is encrypted with Encryption.Encrypt_Data before sending, and the required
        ' views and stored procedures go as XML. Save, migrated flag and refresh run only when the
        ' upload returns True, so a failed upload leaves local state as it was.
        If remoteWebService.UploadCustomDashboard(oLicense.CustomerName, oLicense.SerialNumber,
                                                  oDashboard.UniqueID, oDashboard.Name, oDashboard.Description, oDashboard.Customer, Encryption.Encrypt_Data(oDashboard.Layout), oDashboard.RequiredViewsXML, oDashboard.RequiredStoredProcXML,
                                                  oReportingApp.Username, oReportingApp.Username, oDashboard.ModifiedTimestamp, oDashboard.Category, oDashboard.Product, ErrorMessage) Then
            oDashboard.SaveToDB()
            oDashboard.FlagAsMigrated()
            RefreshCustomDashboards()
        Else
            ' ErrorMessage starts empty and whatever text it holds after the upload call is shown
            ' as the error.
            PopupError(ErrorMessage, "Error migrating dashboard")
        End If

    End Sub
    Private Sub BarButtonItemViewsRefresh_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemViewsRefresh.ItemClick
        LoadViewsList()
    End Sub

    Private Sub BarButtonItemViewsCopy_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemViewsCopy.ItemClick
        ' Copies the focused row of the views grid; the copy logic itself is in
        ' View.CopyToNewView.
        CopyView(gridviewViews)
    End Sub

    Private Sub CopyView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim sel As Integer = view.FocusedRowHandle
        If sel >= 0 And view.IsRowSelected(sel) Then
            Dim v As View = CType(view.GetRow(sel), View)
            ' The returned object gives the new view's name for the confirmation message.
            Dim v1 As View = v.CopyToNewView()
            PopupInfo("View has been copied as '" & v1.Name & "'.", "View Copied")
            ' The views list is reloaded to show the copy, and all dashboards are refreshed as
            ' well.
            LoadViewsList()
            RefreshAllDashboards()
        Else
            PopupError("No view selected", "Unable to copy view")
        End If

    End Sub

    Private Sub CopyStoredProc(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim sel As Integer = view.FocusedRowHandle
        If sel >= 0 And view.IsRowSelected(sel) Then
            Dim v As StoredProc = CType(view.GetRow(sel), StoredProc)
            ' Works like CopyView: StoredProc.CopyToNewStoredProc does the copy, its returned name
            ' goes into the message, and then the stored procedure list and all dashboards are
            ' reloaded.
            Dim v1 As StoredProc = v.CopyToNewStoredProc()
            PopupInfo("Stored procedure has been copied as '" & v1.Name & "'.", "Stored Procedure Copied")
            LoadStoredProcsList()
            RefreshAllDashboards()
        Else
            PopupError("No stored procedure selected", "Unable to copy stored procedure")
        End If

    End Sub

    Private Sub BarButtonItemMigrateView_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemMigrateView.ItemClick
        MigrateView(gridviewViews)
    End Sub
    ''' <summary>
    ''' Follows the same steps as MigrateDashboard (permission, selected row, Migrate flag) but has
    ''' no dependency checks, because a view is uploaded on its own.
    ''' </summary>
    Private Sub MigrateView(ByVal DashGridView As DevExpress.XtraGrid.Views.Grid.GridView)
        If Not oReportingApp.IsDashMigrator() Then
            PopupError("You dont have permissions to migrate dashboards/views.", "Access Denied")
            Exit Sub
        End If
        Dim sel As Integer = DashGridView.FocusedRowHandle
        If sel >= 0 And DashGridView.IsRowSelected(sel) Then
            Dim v As View = CType(DashGridView.GetRow(sel), View)
            If Not v.Migrate Then
                PopupError("No changes have been made for this to view to be migrated.", "Unable to migrate")
                Exit Sub
            End If
            MigrateViewByID(v.ID)
        Else
            MsgBox("No row selected")
        End If
    End Sub

    Private Sub MigrateViewByID(ViewID As Integer)
        ' Existence and permission are checked again so the ID-based upload can run by itself; the
        ' view is then reloaded from the database by ID.
        If Not oViews.ViewExists(ViewID) Then
            PopupError("View ID not found", "Unable to load view")
            Exit Sub
        End If

        If Not oReportingApp.IsDashMigrator() Then
            PopupError("You dont have permission to migrate views.", "Permission denied")
            Exit Sub
        End If


        Dim v As New View(ViewID)
        Dim strError As String = ""
        ' The view's data goes as XML together with its IsCustom and IsCommon flags. On success
        ' the view is saved, flagged as migrated and the views refreshed; on failure the text in
        ' strError is shown.
        If remoteWebService.UploadView(oLicense.CustomerName, oLicense.SerialNumber, v.UniqueID, v.Name, v.Customer,
                                       v.ViewDataXML, oReportingApp.Username, oReportingApp.Username, v.ModifiedTimestamp, v.Product, v.IsCustom, v.IsCommon, strError) Then
            v.SaveToDB()
            v.FlagAsMigrated()
            RefreshViews()
        Else
            PopupError(strError, "Error migrating view")
        End If

    End Sub


    Private Sub BarButtonItemCommunityMigrate_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemCommunityMigrate.ItemClick

    End Sub

#End Region

#Region "Stored Procedures"
    Private Sub bbiStoredProcNew_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStoredProcNew.ItemClick
        ' Creating a stored procedure needs an admin login, and the editor opens only when the
        ' licence has SnapshotPartner set; otherwise the click does nothing after the admin check.
        If Not oReportingApp.IsAdmin() Then
            PopupError("You dont have permissions to create a new stored procedure.", "Access Denied")
            Exit Sub
        End If
        If oLicense.SnapshotPartner Then
            Dim frmView As New frmStoredProcs
            ' The editor is opened in custom mode, and the list is reloaded after the dialog
            ' closes so a newly saved procedure appears.
            frmView.IsCustom = True
            frmView.ShowDialog()
            frmView.Dispose()
            LoadStoredProcsList()
        End If
    End Sub

    Private Sub bbiStoredProcEdit_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStoredProcEdit.ItemClick
        ' Editing uses the same two gates as creating: admin login, then the SnapshotPartner
        ' licence flag.
        If Not oReportingApp.IsAdmin() Then
            PopupError("You dont have permissions to edit a stored procedure.", "Access Denied")
            Exit Sub
        End If
        If oLicense.SnapshotPartner Then
            EditStoredProc(gvStoredProcs)
        End If
    End Sub

    Private Sub bbiStoredProcDelete_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStoredProcDelete.ItemClick
        ' This handler checks only the SnapshotPartner licence flag before handing the focused row
        ' to DeleteStoredProc.
        If oLicense.SnapshotPartner Then
            DeleteStoredProc(gvStoredProcs)
        End If
    End Sub

    Private Sub bbiStoredProcRefresh_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStoredProcRefresh.ItemClick
        ' Reloads the stored procedure grid from its source, the same call the create dialog
        ' triggers after it closes.
        LoadStoredProcsList()
    End Sub
#End Region

End Class
