' Drives the dashboard and report grids on the main ribbon form. It shows or hides partner-only
' ribbon items and customer columns, opens dashboards and reports on double-click or Enter, and
' filters the community, custom and favourite dashboard grids by category. It also lets a context
' menu mark or unmark a dashboard as a favourite. Every category button goes through
' ApplyCategoryNameFilter, which rewrites the grid's whole ActiveFilterString, so each click
' replaces the previous filter instead of adding to it. The favourite menu needs a set order of
' calls: ShowDashboardFavoritePopup first focuses the clicked row and records its grid in
' dashboardsMenuGrid, and the menu click handlers then read that focused row back. After a
' favourite changes, RefreshAllDashboards reloads the shared oDashboards object and rebinds every
' dashboard grid and its description memo.
#Region " Imports "
Imports System.IO.Compression
Imports System.Reflection
Imports System.Resources

Imports DevExpress.Data.Filtering
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraTab

Imports FendeVik.BO

#End Region

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Methods"

    Private Sub TogglePartnerOptionsVisable(ByVal Show As Boolean)
        '**************************************************************************************
        'Description: Toggles the visablity of the Snapshot Online Dashboard menus
        '
        'Parameters:  Show - true to show partner options on ribbon
        '
        'Returns:     none
        '
        'Modification history:
        '
        ' Date      Reason
        ' 04/10/13  Rework logic flow - #3433
        ' 10/03/13  Removed Period option - only a developer tool now - #6219
        ' 03/01/16  Set IsCompatible column visability - #12090
        '**************************************************************************************

        'Customer ribbon group
        Me.bbiNewCustomDashboard.Enabled = Show
        ' Enabled and Visibility are set as a pair, so a hidden item also cannot be triggered
        ' through its shortcut or code path.
        Me.bbiNewCustomDashboard.Visibility = IIf(Show, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        ' Columns are cleared on every call, so calling this repeatedly never stacks duplicate
        ' columns. With Show false, the customer grid is left with no columns at all.
        gvCustomers.Columns.Clear()
        If Show = True Then
            gvCustomers.Columns.AddField("CustomerName").Visible = True
            ' Column 0 is the CustomerName column just added, and SortIndex 0 makes it the first
            ' sort key, so customers list alphabetically.
            gvCustomers.Columns(0).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            gvCustomers.Columns(0).SortIndex = 0
            ' The serial and server columns need two things: Show must be true, and the license
            ' must also have SnapshotPartner set.
            If oLicense.SnapshotPartner Then
                With gvCustomers.Columns.AddField("Serial Number")
                    .Visible = True
                    ' The column is created under the spaced name, and then its FieldName is
                    ' repointed to SerialNumber, the field it actually reads.
                    .FieldName = "SerialNumber"
                End With
                With gvCustomers.Columns.AddField("SQL Server Name")
                    .Visible = True
                    ' As with the serial column, FieldName is switched to ServerAndInstanceName
                    ' after creation.
                    .FieldName = "ServerAndInstanceName"
                End With
            End If
        End If
        ' The customers ribbon page and its group follow Show directly, with no role check.
        Me.rpCustomers.Visible = Show
        Me.rpgCustomers.Enabled = Show
        Me.rpgCustomers.Visible = Show

        'Database ribbon page
        Me.rpDatabaseViews.Visible = (Show AndAlso (oReportingApp.IsDashCreator OrElse oReportingApp.IsDashEditor))
        ' The define views group follows Show alone, while the views page itself also needs a
        ' creator or editor role. When that role is missing, the group is enabled on a page that
        ' stays hidden.
        Me.RibbonPageGroup10.Enabled = Show 'big define views button
        Me.RibbonPageGroup10.Visible = Show

        ' These four bar buttons are toggled the same way as bbiNewCustomDashboard, with Enabled
        ' and Visibility kept in step.
        Me.BarButtonItem6.Enabled = Show
        Me.BarButtonItem6.Visibility = IIf(Show, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        Me.BarButtonItem7.Enabled = Show
        Me.BarButtonItem7.Visibility = IIf(Show, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        Me.BarButtonItem8.Enabled = Show
        Me.BarButtonItem8.Visibility = IIf(Show, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        Me.BarButtonItem11.Enabled = Show
        Me.BarButtonItem11.Visibility = IIf(Show, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        'Stored procedures don't work on SQL Express (because of an exec key work in the sp code itself)
        If oBusSysDatabase.DatabaseType = BusSysDatabase.DatabaseTypes.SQLServerExpress Then
            ' On SQL Server Express the stored procedures page stays hidden whatever Show is.
            Me.rpDatabaseStoredProcs.Visible = False
        Else
            ' On other database types it follows the same rule as the views page: Show plus a
            ' creator or editor role.
            Me.rpDatabaseStoredProcs.Visible = (Show AndAlso (oReportingApp.IsDashCreator OrElse oReportingApp.IsDashEditor))
        End If

        ' The IsCompatible columns in the community and custom dashboard grids appear only while
        ' partner options are shown.
        Me.GridColumnCommunityIsCompatible.Visible = Show
        Me.GridColumnCustomIsCompatible.Visible = Show
    End Sub

    Private Sub bbiManagePermissions_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManagePermissions.ItemClick
        ' Only admins get the dialog. Anyone else gets an error popup and nothing opens.
        If oReportingApp.IsAdmin Then
            Dim frm As New frmPermissionManagement()
            frm.ShowDialog()
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' disposed here once the modal call returns.
            frm.Dispose()
        Else
            Common.PopupError("Your login doesn't have access to change user permissions.", "Permission Denied")
        End If
    End Sub

    Private Sub bbiManageRolePermissions_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageRolePermissions.ItemClick
        ' Same admin gate and modal pattern as bbiManagePermissions_ItemClick, but for the role
        ' permissions dialog.
        If oReportingApp.IsAdmin Then
            Dim frm As New frmRolesPermissionManagement()
            frm.ShowDialog()
            frm.Dispose()
        Else
            Common.PopupError("Your login doesn't have access to change user permissions.", "Permission Denied")
        End If
    End Sub


    Private Sub bbiEditCustomDashboard_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditCustomDashboard.ItemClick
        ' Works on whichever row is focused in the custom dashboards grid.
        EditDashboard(gridviewCustomDashboards, True)
    End Sub

    Private Sub bbiViewCustomDashboard_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiViewCustomDashboard.ItemClick
        ViewDashboard(gridviewCustomDashboards)
    End Sub

    Private Sub bbiCustomDashboardRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCustomDashboardRefresh.ItemClick
        ' Reloads only the custom grid; the community, favourite and home grids are left as they
        ' are.
        RefreshCustomDashboards()
    End Sub

    Private Sub gridViewDashboards_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridViewDashboards.DoubleClick
        Dim view As GridView = CType(sender, GridView)
        ' Control.MousePosition is in screen coordinates. It is converted to the grid control's
        ' client coordinates because CalcHitInfo in DoDashboardRowDoubleClick expects those.
        Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
        ' Only a left-button double click opens anything. The event args are cast to
        ' MouseEventArgs to read which button was pressed.
        If CType(e, MouseEventArgs).Button = Windows.Forms.MouseButtons.Left Then
            DoDashboardRowDoubleClick(view, pt)
        End If
    End Sub

    Private Sub gridviewCustomDashboards_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridviewCustomDashboards.DoubleClick
        Dim view As GridView = CType(sender, GridView)
        ' Same screen-to-client conversion as gridViewDashboards_DoubleClick, so both dashboard
        ' grids share DoDashboardRowDoubleClick.
        Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
        If CType(e, MouseEventArgs).Button = Windows.Forms.MouseButtons.Left Then
            DoDashboardRowDoubleClick(view, pt)
        End If
    End Sub

    Private Sub gridViewReports_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridViewReports.DoubleClick
        Dim view As GridView = CType(sender, GridView)
        ' Same conversion as the dashboard grids, but the hit is handed to DoReportRowDoubleClick.
        Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
        If CType(e, MouseEventArgs).Button = Windows.Forms.MouseButtons.Left Then
            DoReportRowDoubleClick(view, pt)
        End If
    End Sub

    Private Sub gridviewCustomReports_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim view As GridView = CType(sender, GridView)
        Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
        If CType(e, MouseEventArgs).Button = Windows.Forms.MouseButtons.Left Then
            DoReportRowDoubleClick(view, pt)
        End If
    End Sub

    ''' <summary>
    ''' A dashboard opens only when the hit lands in a row or a cell and the row handle is zero or
    ''' more. A click on a column header or on empty space gives no row hit, and group rows have
    ''' negative handles, so all of these do nothing.
    ''' </summary>
    Private Sub DoDashboardRowDoubleClick(ByVal view As GridView, ByVal pt As Point)
        Dim info As GridHitInfo = view.CalcHitInfo(pt)
        If info.InRow OrElse info.InRowCell Then
            Dim colCaption As String
            If info.Column Is Nothing Then
                colCaption = "N/A"
            Else
                colCaption = info.Column.GetCaption()
            End If
            If info.RowHandle >= 0 Then
                ' ViewDashboard receives the whole view, not the handle, so it works on the
                ' focused row, which the double click has already focused.
                ViewDashboard(view)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same row and handle checks as DoDashboardRowDoubleClick, but opens the row
    ''' through ViewReport.
    ''' </summary>
    Private Sub DoReportRowDoubleClick(ByVal view As GridView, ByVal pt As Point)
        Dim info As GridHitInfo = view.CalcHitInfo(pt)
        If info.InRow OrElse info.InRowCell Then
            Dim colCaption As String
            If info.Column Is Nothing Then
                colCaption = "N/A"
            Else
                colCaption = info.Column.GetCaption()
            End If
            If info.RowHandle >= 0 Then
                ViewReport(view)
            End If
        End If
    End Sub

    Private Sub gridViewDashboards_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridViewDashboards.KeyDown
        ' Enter opens the focused dashboard only if that row's handle is zero or more and the row
        ' is also selected.
        If e.KeyCode = Keys.Return Then
            Dim rowID As Integer = Me.gridViewDashboards.FocusedRowHandle
            If rowID >= 0 And Me.gridViewDashboards.IsRowSelected(rowID) Then
                ViewDashboard(gridViewDashboards)
            End If
        End If
    End Sub

    Private Sub gridviewCustomDashboards_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridviewCustomDashboards.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Same Enter rule as gridViewDashboards_KeyDown, applied to the custom dashboards
            ' grid.
            Dim rowID As Integer = Me.gridviewCustomDashboards.FocusedRowHandle
            If rowID >= 0 And Me.gridviewCustomDashboards.IsRowSelected(rowID) Then
                ViewDashboard(gridviewCustomDashboards)
            End If
        End If
    End Sub

    Private Sub gridViewReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridViewReports.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Same Enter rule, opening the focused row through ViewReport instead.
            Dim rowID As Integer = Me.gridViewReports.FocusedRowHandle
            If rowID >= 0 And Me.gridViewReports.IsRowSelected(rowID) Then
                ViewReport(gridViewReports)
            End If
        End If
    End Sub

    Private Sub gridviewCustomReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    ''' <summary>
    ''' Builds a filter that matches rows whose trimmed CategoryName equals any one of the given
    ''' names. It assigns that filter to the view, or clears the filter when no names are passed.
    ''' </summary>
    Private Sub ApplyCategoryNameFilter(ByVal gv As GridView, ByVal ParamArray criteria() As String)
        'NOTE: column name is hard coded FYI
        Dim filter As String = ""
        ' With no names the filter stays empty, so the result is no filter at all.
        If criteria.Count >= 1 Then
            For Each crit As String In criteria
                ' For example, {"Assembly", "BOM"} gives "TRIM([CategoryName]) = 'Assembly' OR
                ' TRIM([CategoryName]) = 'BOM' OR " at this point.
                filter &= "TRIM([CategoryName]) = '" & crit & "' OR "
            Next
            ' Left removes the trailing " OR ", which is exactly four characters. This line runs
            ' only when there is at least one name, so the string is always longer than four.
            filter = Microsoft.VisualBasic.Left(filter, filter.Length - 4)
            ' The parentheses give the final form, for example "(TRIM([CategoryName]) = 'Assembly'
            ' OR TRIM([CategoryName]) = 'BOM')".
            filter = "(" & filter & ")"
        End If
        ' Assigning ActiveFilterString replaces the view's whole filter, including a favourite
        ' filter set by ApplyFavoriteFilter. The empty string from the All buttons therefore shows
        ' every row.
        gv.ActiveFilterString = filter
    End Sub

    Private Sub bbiDALL_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDALL.ItemClick
        ' Passing no names reaches the empty-filter branch, so every community dashboard is shown.
        ApplyCategoryNameFilter(gridViewDashboards)
    End Sub

    Private Sub bbiDGeneralLedger_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDGeneralLedger.ItemClick
        ' The array is passed straight in as the ParamArray, so criteria holds this single name.
        ApplyCategoryNameFilter(gridViewDashboards, New String() {"General Ledger"})
    End Sub

    Private Sub bbiDInventory_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDInventory.ItemClick
        ApplyCategoryNameFilter(gridViewDashboards, New String() {"Inventory"})
    End Sub

    Private Sub bbiDSales_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDSales.ItemClick
        ApplyCategoryNameFilter(gridViewDashboards, New String() {"Sales"})
    End Sub

    Private Sub bbiDPurchasing_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDPurchasing.ItemClick
        ApplyCategoryNameFilter(gridViewDashboards, New String() {"Purchasing"})
    End Sub

    Private Sub bbiDJobCosting_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDJobCosting.ItemClick
        ApplyCategoryNameFilter(gridViewDashboards, New String() {"Job Costing"})
    End Sub

    Private Sub bbiDAssembly_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDAssembly.ItemClick
        ' Two names become an OR, so this button shows rows whose trimmed category is either
        ' Assembly or BOM.
        ApplyCategoryNameFilter(gridViewDashboards, New String() {"Assembly", "BOM"})
    End Sub

    Private Sub bbiDLabour_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDLabour.ItemClick
        ApplyCategoryNameFilter(gridViewDashboards, New String() {"Labour"})
    End Sub

    Private Sub bbiDIncidents_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDIncidents.ItemClick
        ' Incidents and CRM are treated as one group in the same way as Assembly and BOM.
        ApplyCategoryNameFilter(gridViewDashboards, New String() {"Incidents", "CRM"})
    End Sub

    Private Sub bbiDService_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDService.ItemClick
        ApplyCategoryNameFilter(gridViewDashboards, New String() {"Service"})
    End Sub

    Private Sub bbiCDALL_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCDALL.ItemClick
        ' The custom dashboard buttons mirror the community set one for one, but they filter
        ' gridviewCustomDashboards.
        ApplyCategoryNameFilter(gridviewCustomDashboards)
    End Sub

    Private Sub bbiCDGeneralLedger_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCDGeneralLedger.ItemClick
        ApplyCategoryNameFilter(gridviewCustomDashboards, New String() {"General Ledger"})
    End Sub

    Private Sub bbiCDInventory_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCDInventory.ItemClick
        ApplyCategoryNameFilter(gridviewCustomDashboards, New String() {"Inventory"})
    End Sub

    Private Sub bbiCDSales_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCDSales.ItemClick
        ApplyCategoryNameFilter(gridviewCustomDashboards, New String() {"Sales"})
    End Sub

    Private Sub bbiCDPurchasing_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCDPurchasing.ItemClick
        ApplyCategoryNameFilter(gridviewCustomDashboards, New String() {"Purchasing"})
    End Sub

    Private Sub bbiCDJobCosting_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCDJobCosting.ItemClick
        ApplyCategoryNameFilter(gridviewCustomDashboards, New String() {"Job Costing"})
    End Sub

    Private Sub bbiCDAssembly_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCDAssembly.ItemClick
        ' As on the community grid, Assembly and BOM rows are shown together.
        ApplyCategoryNameFilter(gridviewCustomDashboards, New String() {"Assembly", "BOM"})
    End Sub

    Private Sub bbiCDLabour_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCDLabour.ItemClick
        ApplyCategoryNameFilter(gridviewCustomDashboards, New String() {"Labour"})
    End Sub

    Private Sub bbiCDIncidents_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCDIncidents.ItemClick
        ' As on the community grid, Incidents and CRM rows are shown together.
        ApplyCategoryNameFilter(gridviewCustomDashboards, New String() {"Incidents", "CRM"})
    End Sub

    Private Sub bbiCDService_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCDService.ItemClick
        ApplyCategoryNameFilter(gridviewCustomDashboards, New String() {"Service"})
    End Sub

    Private Sub gridViewDashboards_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gridViewDashboards.PopupMenuShowing
        ' Both dashboard grids share one context menu, so they route through the same popup
        ' builder.
        ShowDashboardFavoritePopup(sender, e)
    End Sub

    Private Sub gridviewCustomDashboards_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gridviewCustomDashboards.PopupMenuShowing
        ShowDashboardFavoritePopup(sender, e)
    End Sub

    ' The grid the dashboards menu was opened on: Mono's ContextMenuStrip.Show(control, point) leaves SourceControl unset.
    Private dashboardsMenuGrid As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Adjusts the shared dashboards context menu to the row under the cursor and then shows it at
    ''' that point.
    ''' </summary>
    Private Sub ShowDashboardFavoritePopup(ByVal View As GridView, ByRef e As PopupMenuShowingEventArgs)
        ' Recorded on every popup, inside a row or not, so the click handlers use the grid this
        ' menu last opened on.
        dashboardsMenuGrid = View.GridControl
        Dim hi As GridHitInfo = View.CalcHitInfo(e.Point)
        If hi.InDataRow() Then
            ' Focusing the clicked row matters because the favourite click handlers read
            ' FocusedRowHandle, not the click point.
            View.FocusedRowHandle = hi.RowHandle
            ' The grid's rows are Dashboard objects, so the row under the cursor is cast to read
            ' its favourite flag.
            Dim dashboard As Dashboard = CType(View.GetRow(View.FocusedRowHandle), Dashboard)
            ' Exactly one of Add or Remove favourite is visible, chosen by the row's current
            ' IsFavorite value.
            If dashboard.IsFavorite Then
                Me.toolStripMenuItemDashboardFavorites.Visible = False
                Me.toolStripMenuItemDashboardRemoveFavorite.Visible = True
            Else
                Me.toolStripMenuItemDashboardFavorites.Visible = True
                Me.toolStripMenuItemDashboardRemoveFavorite.Visible = False
            End If
            ' The separator is shown only alongside a favourite item.
            Me.ToolStripSeparator1.Visible = True
            Me.contextMenuStripDashboards.Show(View.GridControl, e.Point)
            e.Allow = True
        Else
            ' Outside a data row, both favourite items and the separator are hidden, but the menu
            ' still opens with its remaining entries.
            Me.toolStripMenuItemDashboardFavorites.Visible = False
            Me.toolStripMenuItemDashboardRemoveFavorite.Visible = False
            Me.ToolStripSeparator1.Visible = False
            Me.contextMenuStripDashboards.Show(View.GridControl, e.Point)
            e.Allow = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same row-focus and favourite-item logic as ShowDashboardFavoritePopup, but on
    ''' contextMenuStripReports. Outside a data row it shows no menu at all.
    ''' </summary>
    Private Sub ShowReportFavoritePopup(ByVal View As GridView, ByRef e As PopupMenuShowingEventArgs)
        Dim hi As GridHitInfo = View.CalcHitInfo(e.Point)
        If hi.InDataRow() Then
            View.FocusedRowHandle = hi.RowHandle
            Dim dashboard As Dashboard = CType(View.GetRow(View.FocusedRowHandle), Dashboard)
            If dashboard.IsFavorite Then
                Me.toolStripMenuItemDashboardFavorites.Visible = False
                Me.toolStripMenuItemDashboardRemoveFavorite.Visible = True
            Else
                Me.toolStripMenuItemDashboardFavorites.Visible = True
                Me.toolStripMenuItemDashboardRemoveFavorite.Visible = False
            End If
            Me.contextMenuStripReports.Show(View.GridControl, e.Point)
            e.Allow = True
        End If
    End Sub

    Private Sub toolStripMenuItemDashboardFavorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripMenuItemDashboardFavorites.Click
        ' Uses the menu's SourceControl when it is set and falls back to dashboardsMenuGrid when
        ' it is Nothing. FocusedView is the view whose row the popup just focused.
        Dim source As DevExpress.XtraGrid.GridControl = CType(If(Me.contextMenuStripDashboards.SourceControl, dashboardsMenuGrid), DevExpress.XtraGrid.GridControl)
        Dim gridView1 As GridView = CType(source.FocusedView, GridView)
        Dim dashboard As Dashboard = CType(gridView1.GetRow(gridView1.FocusedRowHandle), Dashboard)
        Dim rowID As Integer = gridView1.FocusedRowHandle
        ' The favourite flag changes only when the focused handle is zero or more and that row is
        ' also selected.
        If rowID >= 0 And gridView1.IsRowSelected(rowID) Then
            dashboard.IsFavorite = True
            ' Every dashboard grid is reloaded, so the favourites grid and the next popup's Add or
            ' Remove choice reflect the new flag.
            RefreshAllDashboards()
        End If
    End Sub

    Private Sub BarButtonItem25_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem25.ItemClick
        ' BarButtonItem24 and BarButtonItem25 do the same thing: both switch the ribbon to the
        ' favourite dashboards page.
        ribbonControl1.SelectedPage = rpFavoriteDashboards
    End Sub

    Private Sub ApplyFavoriteFilter(ByVal gv As GridView)
        ' Replaces any category filter on the view. In the same way, a later
        ' ApplyCategoryNameFilter call replaces this filter.
        gv.ActiveFilterString = "(IsFavorite = true)"
    End Sub

    Private Sub BarButtonItem24_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem24.ItemClick
        ribbonControl1.SelectedPage = rpFavoriteDashboards
    End Sub

    Private Sub toolStripMenuItemDashboardRemoveFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripMenuItemDashboardRemoveFavorite.Click
        ' Resolves the grid and row exactly as the add-favourite handler does, then clears the
        ' flag instead of setting it.
        Dim source As DevExpress.XtraGrid.GridControl = CType(If(Me.contextMenuStripDashboards.SourceControl, dashboardsMenuGrid), DevExpress.XtraGrid.GridControl)
        Dim gridView1 As GridView = CType(source.FocusedView, GridView)
        Dim dashboard As Dashboard = CType(gridView1.GetRow(gridView1.FocusedRowHandle), Dashboard)
        Dim rowID As Integer = gridView1.FocusedRowHandle
        If rowID >= 0 And gridView1.IsRowSelected(rowID) Then
            dashboard.IsFavorite = False
            RefreshAllDashboards()
        End If
    End Sub

    ''' <summary>
    ''' Each of the four methods calls oDashboards.RefreshDashboards itself so that it also works
    ''' alone, which means the data reloads four times here.
    ''' </summary>
    Private Sub RefreshAllDashboards()
        RefreshDashboards()
        RefreshCustomDashboards()
        RefreshFavoriteDashboards()
        RefreshHomeDashboards()
    End Sub

    Private Sub RefreshDashboards()
        Me.Cursor = Cursors.WaitCursor
        ' Reloads the shared oDashboards object before reading from it, so the grid gets current
        ' data rather than the previous load.
        oDashboards.RefreshDashboards()

        ' The argument is the negation of the license's SnapshotPartner flag, the same value
        ' passed by all four dashboard getters.
        gcDashboards.DataSource = oDashboards.GetCommunityDashboards(Not oLicense.SnapshotPartner)
        'reset data binding for the memo edit
        MemoEditCommonDashDescription.DataBindings.Clear()
        ' The old binding is cleared first because it points at the previous data source, and
        ' WinForms throws when a second binding targets the same "text" property. After rebinding,
        ' the memo follows the grid's current row description.
        MemoEditCommonDashDescription.DataBindings.Add("text", gcDashboards.DataSource, "DashboardDescription")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RefreshCustomDashboards()
        Me.Cursor = Cursors.WaitCursor
        oDashboards.RefreshDashboards()
        Dim ds As Object = Nothing
        ds = oDashboards.GetCustomDashboards(Not oLicense.SnapshotPartner)
        ' The custom getter's result is bound as-is, and the memo below is bound to the same
        ' object, so both stay in step.
        gcCustomDashboards.DataSource = ds
        'reset data binding for the memo edit
        MemoEditCustomDashDescription.DataBindings.Clear()
        ' Same clear-then-bind step as RefreshDashboards, here for the custom description memo.
        MemoEditCustomDashDescription.DataBindings.Add("text", gcCustomDashboards.DataSource, "DashboardDescription")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RefreshFavoriteDashboards()
        Me.Cursor = Cursors.WaitCursor
        oDashboards.RefreshDashboards()
        gcFavoriteDashboards.DataSource = oDashboards.GetFavoriteDashboards(Not oLicense.SnapshotPartner)
        'reset data binding for the memo edit
        MemoEditFavoriteDashDescription.DataBindings.Clear()
        ' Same clear-then-bind step for the favourite description memo.
        MemoEditFavoriteDashDescription.DataBindings.Add("text", gcFavoriteDashboards.DataSource, "DashboardDescription")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RefreshHomeDashboards()
        Me.Cursor = Cursors.WaitCursor
        oDashboards.RefreshDashboards()
        Dim homeDashboards As Object = Nothing
        homeDashboards = oDashboards.GetHomeDashboards(Not oLicense.SnapshotPartner)
        GridControlDashboardHome.DataSource = homeDashboards
        ' Groups are expanded after binding, so home dashboards are visible without the user
        ' opening each group.
        GridViewDashboardHome.ExpandAllGroups()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RefreshViews()
        ' Shows the wait cursor only while LoadViewsList runs. The stored procedures refresh below
        ' works the same way.
        Me.Cursor = Cursors.WaitCursor
        LoadViewsList()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RefreshStoredProcs()
        Me.Cursor = Cursors.WaitCursor
        LoadStoredProcsList()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RefreshAllReports()
        ' Runs the three report refresh steps in a fixed order: standard, then custom, then
        ' favourite.
        RefreshReports()
        RefreshCustomReports()
        RefreshFavoriteReports()
    End Sub

    Private Sub RefreshReports()
    End Sub

    Private Sub RefreshCustomReports()
    End Sub

    Private Sub RefreshFavoriteReports()
    End Sub

#End Region

#Region "Callbacks"

    <Conditional("InternalVersion")>
    Private Sub gvCustomers_DoubleClick(sender As Object, e As EventArgs) Handles gvCustomers.DoubleClick
    End Sub

    Private Sub gvFavoriteDashboards_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvFavoriteDashboards.CustomDrawCell
        '**************************************************************************************
        'Description: Needed to trim the category name
        '
        'Parameters:  
        '
        'Returns:     none
        '
        'Modification history:
        '
        ' Date      Reason
        ' 03/15/10  Created - #2848
        ' 02/17/11  Check if cell is string - #3004
        '**************************************************************************************
        If TypeOf e.CellValue Is String Then
            ' Only string cell values are trimmed, and only the displayed text changes. This
            ' matches the TRIM that ApplyCategoryNameFilter applies to CategoryName.
            e.DisplayText = Trim(e.DisplayText)
        End If
    End Sub

    Private Sub bbiFavoriteDashboardsRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardsRefresh.ItemClick
        ' Reloads only the favourite grid and its memo, not the other dashboard grids.
        RefreshFavoriteDashboards()
    End Sub

    Private Sub bbiFavoriteDashboardsAllDashboards_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardsAllDashboards.ItemClick
        ' The favourite grid has its own category buttons built on the same helper. This one
        ' passes no names, so the grid's filter is cleared.
        ApplyCategoryNameFilter(gvFavoriteDashboards)
    End Sub

    Private Sub bbiFavoriteDashboardsGeneralLedger_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardsGeneralLedger.ItemClick
        ApplyCategoryNameFilter(gvFavoriteDashboards, New String() {"General Ledger"})
    End Sub

    Private Sub bbiFavoriteDashboardsInventory_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardsInventory.ItemClick
        ApplyCategoryNameFilter(gvFavoriteDashboards, New String() {"Inventory"})
    End Sub

    Private Sub bbiFavoriteDashboardsSales_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardsSales.ItemClick
        ApplyCategoryNameFilter(gvFavoriteDashboards, New String() {"Sales"})
    End Sub

    Private Sub bbiFavoriteDashboardsPurchasing_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardsPurchasing.ItemClick
        ApplyCategoryNameFilter(gvFavoriteDashboards, New String() {"Purchasing"})
    End Sub

    Private Sub bbiFavoriteDashboardsJobCosting_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardsJobCosting.ItemClick
        ApplyCategoryNameFilter(gvFavoriteDashboards, New String() {"Job Costing"})
    End Sub

    Private Sub bbiFavoriteDashboardsAssemblyBOM_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardsAssemblyBOM.ItemClick
        ' Assembly and BOM are grouped here as well, matching the other two grids.
        ApplyCategoryNameFilter(gvFavoriteDashboards, New String() {"Assembly", "BOM"})
    End Sub

    Private Sub bbiFavoriteDashboardsLabour_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFavoriteDashboardsLabour.ItemClick
        ApplyCategoryNameFilter(gvFavoriteDashboards, New String() {"Labour"})
    End Sub

#End Region

End Class
