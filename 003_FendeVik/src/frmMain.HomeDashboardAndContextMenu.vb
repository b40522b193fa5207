' Handles the main form's stored-procedure and dashboard commands, the dashboard grid context
' menu, the home dashboard, the quick-search popup and the auto-refresh timer. Ribbon buttons and
' menu items locate a grid row, check permissions or compatibility, and then hand off to shared
' helpers such as DeleteDashboard, MigrateStoredProcByID and ViewDashboard. The context menu
' handlers find their grid from the menu's SourceControl and decide by the focused view's name
' whether the list is read-only or custom. The home dashboard relies on the DefaultDashboardId
' field: LoadHomeDasboard sets it before the viewer loads, and the ConfigureDataConnection handler
' reads it. Two timers drive the UI: a half-second search timer that opens the popup and a refresh
' timer that reloads the home dashboard.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Web.Services.Protocols
Imports DevExpress.XtraEditors
Imports System.Timers
Imports DevExpress.DashboardCommon
Imports FendeVik.BO
Imports FendeVik.Common

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'The database connection

    Private Sub bbiStoredProcCopy_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStoredProcCopy.ItemClick
        CopyStoredProc(gvStoredProcs)
    End Sub

    Private Sub bbiStoredProcAddToDB_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStoredProcAddToDB.ItemClick
        ' A negative focused handle means no data row, such as a group row or an empty grid. The
        ' row must also be selected, because only then is it treated as the user's choice.
        Dim rowSelected As Integer = gvStoredProcs.FocusedRowHandle
        If rowSelected >= 0 And gvStoredProcs.IsRowSelected(rowSelected) = True Then
            Dim SelectedStoredProc As StoredProc = gvStoredProcs.GetRow(rowSelected)
            ' Rows without SQL for the current business system version are refused here, so
            ' StoredProcDataForBusinessSystem is only read when a matching version exists.
            If SelectedStoredProc.IsCompatibleWithBusinessSystemVersion = True Then
                oBusSysDatabase.LoadStoredProc(SelectedStoredProc.StoredProcName, SelectedStoredProc.StoredProcDataForBusinessSystem.SQL, True)
            Else
                MsgBox("This stored procedure doesnt have a version suitable for your business system version.")
            End If
        Else
            Popup("You have not selected a stored procedure.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub bbiStoredProcMigrate_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStoredProcMigrate.ItemClick
        MigrateStoredProcedure(gvStoredProcs)
    End Sub

    Private Sub MigrateStoredProcedure(ByVal DashGridView As GridView)
        ' The permission check runs before any row inspection, so users without rights are stopped
        ' even when nothing is selected.
        If oReportingApp.IsDashMigrator = False Then
            PopupError("You dont have permissions to migrate dashboards/views/stored procedures.", "Access Denied")
            Exit Sub
        End If
        Dim rowSelected As Integer = DashGridView.FocusedRowHandle
        If rowSelected >= 0 And DashGridView.IsRowSelected(rowSelected) = True Then
            Dim SelectedStoredProc As StoredProc
            SelectedStoredProc = DashGridView.GetRow(rowSelected)
            ' The Migrate flag marks a row with local changes. Without it there is nothing new to
            ' upload.
            If SelectedStoredProc.Migrate = False Then
                PopupError("No changes have been made for this to stored procedure to be migrated.", "Unable to migrate")
            Else
                ' Only the ID is passed on. MigrateStoredProcByID rebuilds the object from that
                ' ID, so the grid row's possibly stale copy is not the one uploaded.
                MigrateStoredProcByID(SelectedStoredProc.ID)
            End If
        Else
            MsgBox("No row selected")
        End If

    End Sub

    Private Sub MigrateStoredProcByID(ByVal StoredProcID As Integer)
        ' The existence and permission checks are repeated here because this method can be reached
        ' with just an ID, without going through the grid checks.
        If oStoredProcs.StoredProcExists(StoredProcID) = False Then
            PopupError("Stored Procedure ID not found", "Unable to load stored procedure")
            Exit Sub
        End If
        If oReportingApp.IsDashMigrator = False Then
            PopupError("You dont have permission to migrate stored procedures.", "Permission denied")
            Exit Sub
        End If

        Dim oStoredProc As New StoredProc(StoredProcID)
        Dim error_description As String = ""
        ' The upload comes first. The local save, migrated flag and refreshes only happen when the
        ' remote call returns True, so a failed upload leaves the local record still pending
        ' migration.
        If remoteWebService.UploadStoredProc(oLicense.CustomerName, _
                                             oLicense.SerialNumber, oStoredProc.UniqueID, _
                                             oStoredProc.Name, oStoredProc.Customer, _
                                             oStoredProc.StoredProcDataXML, _
                                             oReportingApp.Username, _
                                             oReportingApp.Username, oStoredProc.ModifiedTimestamp, oStoredProc.Product, oStoredProc.IsCustom, oStoredProc.IsCommon, error_description) = True Then

            oStoredProc.SaveToDB()
            oStoredProc.FlagAsMigrated()
            RefreshStoredProcs()
            ' Dashboards are refreshed as well as stored procedures because the dashboard lists
            ' are rebuilt after a migration too.
            RefreshAllDashboards()
        Else
            PopupError(error_description, "Error migrating stored procedure")
        End If
    End Sub

    Private Sub BarButtonItemDeleteCustomDashboard_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDeleteCustomDashboard.ItemClick
        DeleteDashboard(gridviewCustomDashboards, True)
    End Sub
    Private Sub DeleteDashboard(ByVal DashGridView As GridView, ByVal isCustom As Boolean)

        ' The permission is checked before the custom flag and before the row lookup, so
        ' unauthorised users always see Access Denied.
        If oReportingApp.IsDashDeletor = False Then
            PopupError("You do not have permissions to delete dashboards.", "Access Denied")
            Exit Sub
        End If
        ' Only custom dashboards are deleted by this path. With isCustom False the method returns
        ' without any message.
        If isCustom = False Then
            Exit Sub
        End If
        Dim rowSelected As Integer = DashGridView.FocusedRowHandle
        If rowSelected >= 0 And DashGridView.IsRowSelected(rowSelected) = True Then

            Dim SelectedDashboard As Dashboard
            SelectedDashboard = DashGridView.GetRow(rowSelected)

            ' Button2 (No) is the default, so pressing Enter on the prompt does not delete.
            If MessageBox.Show("Are you sure you want to delete dashboard '" & SelectedDashboard.Name & "'?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                Dim sqlString As String = ""

                ' One batch removes the dashboard row and its favorites, required views and
                ' permission rows, all keyed by the single @DashboardID parameter.
                sqlString &= " DELETE FROM Dashboard WHERE DashboardID=@DashboardID " & vbCrLf
                sqlString &= " DELETE FROM DashboardFavorites WHERE FKDashboardID=@DashboardID " & vbCrLf
                sqlString &= " DELETE FROM DashboardRequiredViews WHERE FKDashboardID=@DashboardID " & vbCrLf
                sqlString &= " DELETE FROM DashboardPermissions WHERE FKDashboardID=@DashboardID " & vbCrLf


                Dim error_description As String = ""
                ' The cloud copy is deleted first, and only when the dashboard has a UniqueID. A
                ' cloud failure exits before the local SQL runs, so the local rows survive.
                If SelectedDashboard.UniqueID <> "" Then
                    If remoteWebService.DeleteDashboard(oLicense.CustomerName, oLicense.SerialNumber, SelectedDashboard.UniqueID, error_description, "") = False Then
                        PopupError("Unable to delete the dashboard from the cloud. " & error_description, "Error removing dashboard")
                        Exit Sub
                    End If
                End If
                ' A local failure is reported, but the list is still refreshed afterwards.
                If oDatabase.SQLExecuteNonQuery(sqlString, oDatabase.Parameter("DashboardID", SelectedDashboard.ID)) = False Then
                    PopupError("Unable to remove dashboard. " & oDatabase.LastError, "Unable to remove dashboard")
                End If
                If isCustom = True Then
                    RefreshCustomDashboards()
                Else
                    RefreshDashboards()
                End If
            End If
        Else
            Popup("You have not selected a dashboard.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    <Conditional("InternalVersion")>
    Private Sub BarButtonItemDeleteCommunityDashboard_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDeleteCommunityDashboard.ItemClick
    End Sub
    Private Sub ToolStripMenuItemViewDashboard_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemViewDashboard.Click
        ' SourceControl is the control the menu was opened on. If() falls back to
        ' dashboardsMenuGrid when it is Nothing, so the handlers always have a grid.
        Dim dgControl As DevExpress.XtraGrid.GridControl = If(contextMenuStripDashboards.SourceControl, dashboardsMenuGrid)
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = dgControl.FocusedView

        ViewDashboard(gridView)
    End Sub

    Private Sub ToolStripMenuItemNewDashboard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemNewDashboard.Click
        Dim dgControl As DevExpress.XtraGrid.GridControl = If(contextMenuStripDashboards.SourceControl, dashboardsMenuGrid)
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = dgControl.FocusedView

        ' The names are compared in upper case, so the match ignores case. The gridViewDashboards
        ' list cannot receive new dashboards.
        If gridView.Name.ToUpper = "gridViewDashboards".ToUpper Then
            PopupError("Unable to create a new community dashboard.", "Permission Denied")
        Else
            NewDashboard(True)
        End If
    End Sub

    Private Sub ToolStripMenuItemEditDashboard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemEditDashboard.Click
        Dim dgControl As DevExpress.XtraGrid.GridControl = If(contextMenuStripDashboards.SourceControl, dashboardsMenuGrid)
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = dgControl.FocusedView

        ' Edit is refused on the gridViewDashboards list; every other view goes to EditDashboard
        ' as custom.
        If gridView.Name.ToUpper = "gridViewDashboards".ToUpper Then
            PopupError("Unable to delete a community dashboard.", "Permission Denied")
        Else
            EditDashboard(gridView, True)
        End If
    End Sub

    Private Sub ToolStripMenuItemDeleteDashboard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemDeleteDashboard.Click
        Dim dgControl As DevExpress.XtraGrid.GridControl = If(contextMenuStripDashboards.SourceControl, dashboardsMenuGrid)
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = dgControl.FocusedView

        ' Every view except gridViewDashboards is passed to DeleteDashboard with isCustom True, so
        ' the deletion path's own checks still apply.
        If gridView.Name.ToUpper = "gridViewDashboards".ToUpper Then
            PopupError("Unable to delete a community dashboard.", "Permission Denied")
        Else
            DeleteDashboard(gridView, True)
        End If
    End Sub

    Private Sub contextMenuStripDashboards_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles contextMenuStripDashboards.Opening
        Dim dgControl As DevExpress.XtraGrid.GridControl = If(contextMenuStripDashboards.SourceControl, dashboardsMenuGrid)
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = dgControl.FocusedView

        ' Menu items are shown per grid: the gridViewDashboards list keeps only View, the custom
        ' list gets New, Edit and Delete, and any other view gets neither.
        If gridView.Name.ToUpper = "gridViewDashboards".ToUpper Then
            ToolStripMenuItemNewDashboard.Visible = False
            ToolStripMenuItemEditDashboard.Visible = False
            ToolStripMenuItemDeleteDashboard.Visible = False 'view is ok
        ElseIf gridView.Name.ToUpper = "gridviewCustomDashboards".ToUpper Then
            ToolStripMenuItemNewDashboard.Visible = True
            ToolStripMenuItemEditDashboard.Visible = True
            ToolStripMenuItemDeleteDashboard.Visible = True
        Else
            ToolStripMenuItemNewDashboard.Visible = False
            ToolStripMenuItemEditDashboard.Visible = False
            ToolStripMenuItemDeleteDashboard.Visible = False
        End If
    End Sub

    Private Sub BarButtonItemCustomDashboardCopy_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemCustomDashboardCopy.ItemClick
        CopyDashboard(gridviewCustomDashboards)
    End Sub

    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Only the vertical position changes with the window state: Y is 95 when maximised and 85
        ' otherwise, and the X of each control is kept.
        If Me.WindowState = FormWindowState.Maximized Then
            PopupSearch.Location = New Point(PopupSearch.Location.X, 95)
            btnPopupClear.Location = New Point(btnPopupClear.Location.X, 95)

        Else
            PopupSearch.Location = New Point(PopupSearch.Location.X, 85)
            btnPopupClear.Location = New Point(btnPopupClear.Location.X, 85)
        End If

    End Sub

    Private Sub bbiRefreshHome_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshHome.ItemClick

        RefreshHomeDashboards()
    End Sub

    Private Sub bbiRefreshHomeDashboard_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRefreshHomeDashboard.ItemClick
        Try

            ' A reload failure is logged rather than shown, so a manual refresh never raises an
            ' error dialog.
            HomeDashboardViewer.ReloadData()
        Catch ex As Exception
            logger.errorlog(ex.Message.ToString)
        End Try
    End Sub

    Private Sub LoadHomeDasboard(Optional ByVal showLoading As Boolean = False)

        ' The field must be set before the viewer loads, because
        ' HomeDashboardViewer_ConfigureDataConnection reads DefaultDashboardId when the data
        ' connection is configured.
        DefaultDashboardId = oDashboardDefault.MyDefault
        ' An ID of 0 means no default is stored. The label is shown, but ViewDashboardByIDHome is
        ' still called with 0.
        If DefaultDashboardId <> 0 Then
            LblNoDefault.Visible = False
        Else
            LblNoDefault.Visible = True
        End If

        ViewDashboardByIDHome(DefaultDashboardId)
    End Sub

    Private Sub HomeDashboardViewer_ConfigureDataConnection(sender As Object, e As DevExpress.DashboardCommon.DashboardConfigureDataConnectionEventArgs) Handles HomeDashboardViewer.ConfigureDataConnection
        ' The data connection is configured with the ID of the current home dashboard, taken from
        ' the shared field.
        oBusSysDatabase.HandleDashboardConnection(e, DefaultDashboardId)
    End Sub

    Private Sub SetHomeDashboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetHomeDashboardToolStripMenuItem.Click

        Dim dgControl As DevExpress.XtraGrid.GridControl = If(contextMenuStripDashboards.SourceControl, dashboardsMenuGrid)
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = dgControl.FocusedView

        Dim rowSelected As Integer = gridView.FocusedRowHandle
        If rowSelected >= 0 And gridView.IsRowSelected(rowSelected) = True Then

            Dim SelectedDashboard As Dashboard
            SelectedDashboard = gridView.GetRow(rowSelected)

            ' Compatibility is checked before the default is saved, so an incompatible dashboard
            ' never becomes the stored home dashboard.
            If Not SelectedDashboard.IsCompatibleWithBusinessSystemVersion Then
                PopupError("The selected dashboard is not compatible with the version of your business system.", "Error loading dashboard")
                Exit Sub
            End If

            oDashboardDefault.AddAsMyDefault(SelectedDashboard.ID)

            ' After the new default is stored, the home dashboard is reloaded, which refreshes
            ' DefaultDashboardId and the no-default label.
            LoadHomeDasboard(True)

            'Change focus to the home tab
            ribbonControl1.SelectedPage = rpHome
        End If
    End Sub

    Private Sub bbiClearHome_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClearHome.ItemClick
        ' The stored default is removed first. The viewer is then emptied inside a layout
        ' suspension so the form redraws once.
        oDashboardDefault.RemoveAsMyDefault()

        SuspendLayout()

        HomeDashboardViewer.Dashboard = Nothing

        ResumeLayout()

    End Sub

    Private Sub PopupSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles PopupSearch.KeyUp
        Dim txtEdit As PopupContainerEdit = DirectCast(sender, PopupContainerEdit)
        ' The grid's find filter follows every keystroke, so the popup list is already filtered
        ' when it opens.
        GridViewDashboardHome.FindFilterText = txtEdit.Text


        ' Each key resets the search timer to 500 ms. For non-empty text, Stop then Start restarts
        ' the countdown, so the popup opens half a second after the last key.
        _timer.Interval = 500
        _timer.Enabled = True
        If txtEdit.Text <> "" Then
            _timer.Stop()
            _timer.Start()
        End If

        'escape will close the popup
        If txtEdit.Text <> "" And e.KeyCode = Keys.Escape Then
            ' The timer is stopped after closing, because otherwise the tick already pending would
            ' reopen the popup.
            PopupSearch.ClosePopup()
            _timer.Stop()
        End If

        'down arrow will navigate into typed search list
        If txtEdit.Text <> "" And e.KeyCode = Keys.Down Then
            _timer.Stop()
            PopupSearch.ShowPopup()
            ' The timer is stopped before the popup is shown and focus moves into the result grid,
            ' so a later tick cannot take focus back to the search box.
            GridViewDashboardHome.Focus()
        End If

        'up arrow will focus on the search box
        If txtEdit.Text <> "" And e.KeyCode = Keys.Up Then
            _timer.Stop()
            PopupSearch.Focus()
        End If

    End Sub

    ''' <summary>The search timer's tick: half a second after the last key, the search list opens.</summary>
    Private Sub OnTimedEvent(source As Object, e As System.Timers.ElapsedEventArgs)
        ' System.Timers raises Elapsed on a pool thread, so the work goes through ShowPopup, which
        ' can marshal to the UI thread.
        ShowPopup()
    End Sub

    Private Sub ShowPopup()

        If InvokeRequired Then
            ' Invoke re-enters this same method on the UI thread, where the else branch then
            ' touches the controls.
            Invoke(New Action(AddressOf ShowPopup))
        Else
            ' The popup is only opened when it is closed. The timer is then stopped so it fires
            ' once per typing pause.
            If PopupSearch.IsPopupOpen = False Then
                PopupSearch.ShowPopup()
                _timer.Stop()
                PopupSearch.Focus()
            End If
        End If


    End Sub

    Private Sub GridViewDashboardHome_Click(sender As Object, e As EventArgs) Handles GridViewDashboardHome.DoubleClick

        ' Double-clicking a result opens that dashboard, closes the popup and stops the timer, so
        ' the list does not reappear.
        ViewDashboard(GridViewDashboardHome)
        PopupSearch.ClosePopup()
        _timer.Stop()
    End Sub

    Private Sub GridViewDashboardHome_KeyUp(sender As Object, e As KeyEventArgs) Handles GridViewDashboardHome.KeyUp

        ' Key value 13 is Enter, so Enter on a focused result opens it just as a double-click
        ' does.
        If e.KeyValue = 13 Then
            ViewDashboard(GridViewDashboardHome)
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles btnPopupClear.Click
        PopupSearch.Text = Nothing
        ' Focus moves to the form so the cleared search box is left.
        Me.Focus()
    End Sub

    Private Sub timerRefresh_Tick(sender As Object, e As EventArgs) Handles timerRefresh.Tick

        Try
            HomeDashboardViewer.ReloadData()
        Catch ex As Exception
            logger.errorlog(ex.Message.ToString)
        End Try
        ' The interval is in milliseconds from minutes; for example, 5 minutes gives 5 × 60 × 1000
        ' = 300000. The value is reapplied on every tick, so a changed setting takes effect from
        ' the next cycle.
        timerRefresh.Interval = _DefaultRefreshTime * 60 * 1000
        timerRefresh.Enabled = True

    End Sub

    Private Sub chkAutoRefresh_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoRefresh.CheckedChanged
        Dim chkEdit As CheckEdit = DirectCast(sender, CheckEdit)
        ' Checking the box starts the timer with the current minutes value; unchecking only
        ' disables it and leaves the interval as it is.
        If chkEdit.Checked = True Then
            timerRefresh.Interval = _DefaultRefreshTime * 60 * 1000
            timerRefresh.Enabled = True
        Else
            timerRefresh.Enabled = False
        End If
    End Sub

    Private Sub txtRefreshTime_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles txtRefreshTime.EditValueChanging
        Try
            Dim txtEdit As TextEdit = DirectCast(sender, TextEdit)
            ' CInt fails on non-numeric text, which cancels the edit in the Catch block; for
            ' example, "10" gives 600000 ms.
            Dim newMinute As Integer = CInt(e.NewValue)
            timerRefresh.Interval = CInt(e.NewValue) * 60 * 1000
            ' The stored minutes are updated only after the interval assignment succeeds, so a
            ' rejected value leaves both the timer and _DefaultRefreshTime unchanged.
            _DefaultRefreshTime = CInt(e.NewValue)
            e.Cancel = False
        Catch ex As Exception
            Popup("The timer refresh value must be a valid number", "Timer refresh value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        End Try
    End Sub

    Private Sub PurchaseBtn_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PurchaseBtn.ItemClick

        Dim frmbuy As New Licensing.frmBuy(ApplicationLicenseName)
        ' The purchase form is modal and is disposed explicitly, because a form shown with
        ' ShowDialog is not disposed when it closes.
        frmbuy.ShowDialog()
        frmbuy.Dispose()

    End Sub

    ''' <summary>
    ''' The members take their default integer values from 0 upward, so NoChange is 0 and Leave is 4
    ''' when stored as numbers.
    ''' </summary>
    Public Enum MigrationStatus
        NoChange
        Inserted
        Updated
        Deleted
        Leave
    End Enum

End Class
