' Deletes, edits and loads database views and stored procedures listed in the main form's grids,
' and refreshes the local SQL Server copy from the cloud web service. The delete and edit handlers
' read the focused grid row and require it to be a custom item. They then change local tables
' (and, for deletes, the cloud copy) and reload the lists and every dashboard. UpdateDatabase
' checks the service, the app version and the license, then runs the update* methods in a fixed
' order inside one SqlTransaction on oDatabase's connection, commits, and afterwards pushes view
' and procedure SQL into the business system database. The table helpers share one pattern: wipe a
' table, then reinsert the rows the web service returns.
Imports FendeVik.Common
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Removes a custom view locally and, when its UniqueID is not blank, from the cloud. The cloud
    ''' call runs first and aborts on failure, so a view the server still holds is not removed
    ''' locally. If the local batch then fails, the cloud copy is already gone and only a message is
    ''' shown.
    ''' </summary>
    Private Sub DeleteView(View As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Negative handles mark group, new-item or invalid rows in the DevExpress grid, so the
        ' check below treats them as no selection.
        Dim intRowHandles As Integer = View.FocusedRowHandle

        'Make sure at least one row is selected
        If intRowHandles >= 0 And View.IsRowSelected(intRowHandles) Then
            ' VB's And evaluates both operands, so IsRowSelected runs even for a negative handle.
            ' This cast needs the grid to be bound to View objects.
            Dim oSelectedrow As View = View.GetRow(intRowHandles)

            'Make sure trying to delete a custom view
            If Not oSelectedrow.IsCustom Then
                Common.Popup("You dont have access to delete the selected view.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Button2 (No) is the default, so pressing Enter cancels the delete.
            If MessageBox.Show("Are you sure you want to delete view '" + oSelectedrow.ViewName + "'? This also will remove the view from any linked dashboard", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Dim sSQL As String = ""
                ' One batch of three statements sharing @ViewID removes the view, its ViewData
                ' rows and its dashboard links. No transaction is attached, so each statement
                ' commits on its own.
                sSQL &= " DELETE FROM Views WHERE ViewID=@ViewID " & vbNewLine
                sSQL &= " DELETE FROM ViewData WHERE FKViewID=@ViewID " & vbNewLine
                sSQL &= " DELETE FROM DashboardRequiredViews WHERE FKViewID=@ViewID " & vbNewLine

                'If it is a common view then delete it from the server
                If Not oSelectedrow.UniqueID = "" Then
                    Dim sError As String = ""
                    ' sError is passed to the service and shown with the message when the call
                    ' returns False.
                    If Not remoteWebService.DeleteView(oLicense.CustomerName, oLicense.SerialNumber, oSelectedrow.UniqueID, sError) Then
                        PopupError("Unable to delete the view from the cloud. " + sError, "Error removing view")
                        Exit Sub
                    End If
                End If

                'Delete the views from the local database
                Try
                    Dim oCmd As New SqlCommand
                    oCmd.Connection = oDatabase.DatabaseConnection
                    oCmd.CommandType = CommandType.Text

                    oCmd.CommandText = sSQL
                    ' The name has no @ prefix; SqlClient still binds it to @ViewID in the batch.
                    oCmd.Parameters.AddWithValue("ViewID", oSelectedrow.ID)
                    oCmd.ExecuteNonQuery()

                Catch ex As System.Exception
                    ' The failure is only reported; the list and dashboards are reloaded below
                    ' either way.
                    MsgBox("Unable to remove view. " + ex.Message.ToString())
                End Try

                ' Reloading the list and all dashboards drops the removed view from the grid and
                ' from dashboards that linked it.
                Me.LoadViewsList()
                Me.RefreshAllDashboards()
            End If
        Else
            Common.Popup("You have not selected a view.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub DeleteStoredProc(View As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim intRowHandles As Integer = View.FocusedRowHandle

        'Make sure at least one row is selected
        If intRowHandles >= 0 And View.IsRowSelected(intRowHandles) Then
            Dim oSelectedrow As StoredProc = View.GetRow(intRowHandles)

            'Make sure trying to delete a custom view
            If Not oSelectedrow.IsCustom Then
                Common.Popup("You dont have access to delete the selected stored procedure.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If MessageBox.Show("Are you sure you want to delete stored procedure '" + oSelectedrow.StoredProcName + "'? This also will remove the stored procedure from any linked dashboard", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Dim sSQL As String = ""
                sSQL &= " DELETE FROM StoredProcs WHERE StoredProcID=@ID " & vbNewLine
                sSQL &= " DELETE FROM StoredProcData WHERE FKStoredProcID=@ID " & vbNewLine
                sSQL &= " DELETE FROM DashboardRequiredStoredProcs WHERE FKStoredProcID=@ID " & vbNewLine

                'If it is a common view then delete it from the server
                Dim sError As String = ""
                If Not remoteWebService.DeleteStoredProc(oLicense.CustomerName, oLicense.SerialNumber, oSelectedrow.UniqueID, sError) Then
                    PopupError("Unable to delete the stored procedure from the cloud. " + sError, "Error removing stored procedure")
                    Exit Sub
                End If

                'Delete the views from the local database
                Try
                    Dim oCmd As New SqlCommand
                    oCmd.Connection = oDatabase.DatabaseConnection
                    oCmd.CommandType = CommandType.Text

                    oCmd.CommandText = sSQL
                    oCmd.Parameters.AddWithValue("ID", oSelectedrow.ID)
                    oCmd.ExecuteNonQuery()

                Catch ex As System.Exception
                    MsgBox("Unable to remove stored procedure. " + ex.Message.ToString())
                End Try

                Me.LoadStoredProcsList()
                Me.RefreshAllDashboards()
            End If
        Else
            Common.Popup("You have not selected a stored procedure.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Non-admins get an error, while admins without a partner license are turned away with no
    ''' message. Only partner admins reach EditView for the views grid.
    ''' </summary>
    Private Sub BarButtonItem7_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem7.ItemClick

        'If the user is not an admin then dont let them edit a view
        If oReportingApp.IsAdmin = False Then
            PopupError("You dont have permissions to edit a view.", "Access Denied")
            Exit Sub
        End If

        'Only let them edit a view if they are a partner login
        If oLicense.SnapshotPartner = False Then
            Exit Sub
        End If

        EditView(gridviewViews)
    End Sub

    ''' <summary>
    ''' Opens frmViews for the focused custom view, preloading its ID, name and common flag. The
    ''' dialog result is not checked, so the lists and dashboards are reloaded whether the dialog
    ''' returned OK or not.
    ''' </summary>
    Private Sub EditView(View As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim intRowHandles As Integer = View.FocusedRowHandle

        'Make sure at least one row is selected
        If intRowHandles >= 0 And View.IsRowSelected(intRowHandles) Then
            Dim oSelectedrow As View = View.GetRow(intRowHandles)

            If Not oSelectedrow.IsCustom Then
                Common.Popup("You dont have access to edit the selected view.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim frm As New frmViews
            frm.ViewID = oSelectedrow.ID
            frm.txtName.Text = oSelectedrow.ViewName
            frm.chkCommonView.Checked = oSelectedrow.IsCommon
            If frm.ShowDialog() = DialogResult.OK Then
            End If
            ' Needed because a form shown with ShowDialog is not disposed when it closes.
            frm.Dispose()

            Me.Cursor = Cursors.WaitCursor
            LoadViewsList()
            Me.RefreshAllDashboards()
            Me.Cursor = Cursors.Default
        Else
            Common.Popup("You have not selected a view.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' This is the stored-procedure counterpart of EditView and uses frmStoredProcs.
    ''' </summary>
    Private Sub EditStoredProc(View As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim intRowHandles As Integer = View.FocusedRowHandle

        'Make sure at least one row is selected
        If intRowHandles >= 0 And View.IsRowSelected(intRowHandles) Then
            Dim oSelectedrow As StoredProc = View.GetRow(intRowHandles)

            If Not oSelectedrow.IsCustom Then
                Common.Popup("You dont have access to edit the selected stored procedure.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim frm As New frmStoredProcs
            frm.StoredProcID = oSelectedrow.ID
            frm.txtName.Text = oSelectedrow.StoredProcName
            frm.chkCommonStoredProc.Checked = oSelectedrow.IsCommon
            If frm.ShowDialog() = DialogResult.OK Then
            End If
            frm.Dispose()

            Me.Cursor = Cursors.WaitCursor
            LoadStoredProcsList()
            Me.RefreshAllDashboards()
            Me.Cursor = Cursors.Default
        Else
            Common.Popup("You have not selected a stored procedure.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Loads the focused view's SQL for the current business system version into the business
    ''' system database, passing True where the dashboard pass in UpdateDatabase passes False.
    ''' ViewDataForBusinessSystem is read only when IsCompatibleWithBusinessSystemVersion is True.
    ''' </summary>
    Private Sub BarButtonItem11_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem11.ItemClick
        Dim intRowHandles As Integer = gridviewViews.FocusedRowHandle

        'Make sure at least one row is selected
        If intRowHandles >= 0 And gridviewViews.IsRowSelected(intRowHandles) Then
            Dim oSelectedrow As View = gridviewViews.GetRow(intRowHandles)

            If oSelectedrow.IsCompatibleWithBusinessSystemVersion Then
                oBusSysDatabase.LoadView(oSelectedrow.ViewName, oSelectedrow.ViewDataForBusinessSystem.SQL, True)
            Else
                MsgBox("This view doesnt have a version suitable for your business system version.")
            End If
        Else
            Common.Popup("You have not selected a view.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Trims leading and trailing spaces from each cell's display text in the views grid; the bound
    ''' values are left as they are.
    ''' </summary>
    Private Sub gridviewViews_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles gridviewViews.CustomColumnDisplayText
        e.DisplayText = Trim(e.DisplayText)
    End Sub

    ''' <summary>
    ''' The Conditional attribute drops direct calls unless InternalVersion is defined, and the body
    ''' is empty.
    ''' </summary>
    <Conditional("InternalVersion")> _
    Private Sub bbiAddProductVersion_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddProductVersion.ItemClick
    End Sub

    Private Sub bbiWebUpdateDashboards_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWebUpdateDashboards.ItemClick
        If Me.oReportingApp.IsAdmin Then
            Me.UpdateDatabase()
        Else
            PopupError("Your login doesn't have access to run an update.", "Permission Denied")
        End If
    End Sub

    ''' <summary>
    ''' Each precondition (service reachable, client version current, license valid) ends with a
    ''' message before anything is written. All table changes share one transaction, so a failure in
    ''' any update step rolls back every table together. Work after Commit can still fail; it is
    ''' then reported but not undone.
    ''' </summary>
    Private Sub UpdateDatabase()
        'Update the dashboards from the cloud database
        Dim blnErrorOccured As Boolean = False

        ' This first call exists to catch a thrown exception before the result is compared below,
        ' so the service is called twice.
        Try
            remoteWebService.CheckConnection()
        Catch ex As System.Exception
            PopupError(ex.Message.ToString(), "Update failed")
            Exit Sub
        End Try

        ' Any result other than exactly "OK" is treated as the service being unavailable.
        If remoteWebService.CheckConnection() = "OK" Then

            ' The running ProductVersion is sent to the service; if the service does not report it
            ' as current, nothing is changed.
            If remoteWebService.isVersionCurrent(Application.ProductVersion) = True Then
                'Get the current customer and serial number
                Dim sCustomerName As String = oDatabase.GetCustomerNameFromDB()
                ' The customer name and serial come from the local database rather than from
                ' oLicense, and they must pass the server's license check before any write.
                Dim sSerialNumber As String = oDatabase.GetSerialNumberFromDB()
                If remoteWebService.CheckValidCustomerAndSerial(sCustomerName, sSerialNumber) = False Then
                    PopupError("Your license was not found on the server, or is no longer valid. Please contact support.", "Unable to update")
                    Exit Sub
                End If

                ' Any open splash is closed first, so that only the wait form is shown.
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(WaitForm1), False, False, False)

                ' Every command on this connection must carry this transaction while it is
                ' pending, which is why each helper sets Transaction on its commands.
                Dim trn As SqlTransaction = oDatabase.DatabaseConnection.BeginTransaction()
                Try
                    ' Dashboards are written before views and stored procedures, and each link
                    ' table is written only after both sides it joins. The business system type
                    ' and product version are re-read for every step.
                    Me.UpdateCommonTables(trn, sCustomerName, sSerialNumber, oBusSysDatabase.BusinessSystemType, oBusSysDatabase.GetProductVersion(True, ""))
                    If oLicense.SnapshotPartner Then
                        UpdateWaitFormDesc("Updating customer list")
                        Me.updateCustomerList(trn, sCustomerName, sSerialNumber)
                    End If
                    UpdateWaitFormDesc("Updating Dashboards")
                    Me.updateDashboards(trn, sCustomerName, sSerialNumber, oBusSysDatabase.BusinessSystemType, oBusSysDatabase.GetProductVersion(True, ""))
                    UpdateWaitFormDesc("Updating Views")
                    Me.updateViewsv2(trn, sCustomerName, sSerialNumber, oBusSysDatabase.BusinessSystemType, oBusSysDatabase.GetProductVersion(True, ""))
                    UpdateWaitFormDesc("Updating Dashboard View Links")
                    Me.updateDashboardRequiredViews(trn, sCustomerName, sSerialNumber, oBusSysDatabase.BusinessSystemType, oBusSysDatabase.GetProductVersion(True, ""))
                    UpdateWaitFormDesc("Updating Stored Procedures")
                    Me.updateStoredProcsv2(trn, sCustomerName, sSerialNumber, oBusSysDatabase.BusinessSystemType, oBusSysDatabase.GetProductVersion(True, ""))
                    UpdateWaitFormDesc("Updating Dashboard Stored Procedure Links")
                    Me.updateDashboardRequiredStoredProcs(trn, sCustomerName, sSerialNumber, oBusSysDatabase.BusinessSystemType, oBusSysDatabase.GetProductVersion(True, ""))

                    ' This runs before Commit, so a failure here also rolls back the whole
                    ' refresh.
                    oBusSysDatabase.SetUpFirebirdPermissions()

                    trn.Commit()
                    ' True here means the commit succeeded, so the Catch skips Rollback, which
                    ' would throw on a committed transaction.
                    blnErrorOccured = True

                    'Get the latest product versions
                    UpdateWaitFormDesc("Refreshing Product Versions")
                    ' Reloads the cached product versions and categories so the UI sees the newly
                    ' committed rows.
                    ProductVersions.Instance.GetProductVersions()
                    Categories.Instance.GetCategories()

                    UpdateWaitFormDesc("Refreshing views")
                    Me.RefreshViews()
                    UpdateWaitFormDesc("Refreshing stored procedures")
                    Me.RefreshStoredProcs()
                    UpdateWaitFormDesc("Refreshing Dashboards")
                    Me.RefreshAllDashboards()
                    If oLicense.SnapshotPartner Then
                        Me.gcCustomers.DataSource = oCustomers.LoadCustomersList(False)
                    End If

                    UpdateWaitFormDesc("Updating views and stored procedures")

                    ' Pushes view and procedure SQL for each dashboard of the current product into
                    ' the business system database. Standard dashboards always load. Custom ones
                    ' load for a non-partner license, or for a partner only when the dashboard's
                    ' Customer matches this license's customer ID, which is fetched from the
                    ' service for each such check.
                    For Each itm In oDashboards.GetDashboards(False).Where(Function(s) s.Product = oBusSysDatabase.BusinessSystemType)
                        If itm.IsCustom Then
                            If oLicense.SnapshotPartner = False OrElse itm.Customer = remoteWebService.GetCustomerID(sCustomerName, sSerialNumber) Then
                                For Each view As View In itm.Views
                                    oBusSysDatabase.LoadView(view.ViewName, view.ViewDataForBusinessSystem.SQL, False)
                                Next
                                For Each Proc As StoredProc In itm.StoredProcs
                                    ' Procedures with no data for this business system are
                                    ' skipped; views are passed straight through.
                                    If Not IsNothing(Proc.StoredProcDataForBusinessSystem) Then
                                        oBusSysDatabase.LoadStoredProc(Proc.StoredProcName, Proc.StoredProcDataForBusinessSystem.SQL, False)
                                    End If
                                Next
                            End If
                        Else
                            For Each view As View In itm.Views
                                oBusSysDatabase.LoadView(view.ViewName, view.ViewDataForBusinessSystem.SQL, False)
                            Next
                            For Each Proc As StoredProc In itm.StoredProcs
                                If Not IsNothing(Proc.StoredProcDataForBusinessSystem) Then
                                    oBusSysDatabase.LoadStoredProc(Proc.StoredProcName, Proc.StoredProcDataForBusinessSystem.SQL, False)
                                End If
                            Next
                        End If
                    Next

                    ' Resets the setting only after the whole run succeeded, because any exception
                    ' jumps to the Catch first.
                    oDatabase.SetSystemSetting("FORCEUPDATENEXTSTARTUP", "0")

                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                    Common.Popup("Update Complete.", "Update Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As System.Exception
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                    ' No rollback is attempted once the commit has succeeded, so a failure in the
                    ' refresh or load phase leaves the new data in place.
                    If blnErrorOccured = False Then trn.Rollback()
                    Common.PopupError("Unable to update dashboards. " + ex.Message.ToString(), "Unable to update dashboards")
                    Logger.errorlog("Unable to update dashboards", ex)
                Finally
                    trn.Dispose()
                End Try
            Else
                PopupError("Unable to update dashboards, please upgrade to the latest version of Snapshot. Please contact your business partner to upgrade.", "Unable to update dashboards")
            End If
        Else
            Common.Popup("Unable to make connection to the update service at this time. Please try again later.", "Unable to retrieve update.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Replaces the Product table with the service's rows inside the caller's transaction. A
    ''' failing insert propagates, so the caller's rollback also restores the deleted rows. The
    ''' INSERT lists no columns, so it depends on Product having ProductID then ProductName as its
    ''' only columns, in that order.
    ''' </summary>
    Private Sub updateProducts(trn As SqlTransaction)
        Dim oCmd As New SqlCommand
        oCmd.Connection = oDatabase.DatabaseConnection
        oCmd.Transaction = trn
        oCmd.CommandType = CommandType.Text

        oCmd.CommandText = "DELETE FROM Product"

        oCmd.ExecuteNonQuery()
        oCmd.Dispose()

        Dim newCmd As SqlCommand
        For Each itm As DataRow In remoteWebService.GetProducts.Rows
            newCmd = New SqlCommand
            newCmd.Connection = oDatabase.DatabaseConnection
            newCmd.Transaction = trn
            newCmd.CommandType = CommandType.Text

            newCmd.CommandText = "INSERT INTO Product VALUES (@ProductID, @ProductName)"
            newCmd.Parameters.AddWithValue("ProductID", itm.Item("ProductID"))
            newCmd.Parameters.AddWithValue("ProductName", itm.Item("ProductName"))

            newCmd.ExecuteNonQuery()
            newCmd.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Does the same wipe and reload as updateProducts for ProductVersions. IDENTITY_INSERT is
    ''' switched on and off around each insert so rows keep the server's ProductVersionID values.
    ''' SQL Server allows it on only one table per session at a time, so leaving it on would block
    ''' the later tables.
    ''' </summary>
    Private Sub updateProductVersions(trn As SqlTransaction)
        Dim oCmd As New SqlCommand
        oCmd.Connection = oDatabase.DatabaseConnection
        oCmd.Transaction = trn
        oCmd.CommandType = CommandType.Text

        oCmd.CommandText = "DELETE FROM ProductVersions"

        oCmd.ExecuteNonQuery()
        oCmd.Dispose()

        Dim newCmd As SqlCommand
        For Each itm As DataRow In remoteWebService.GetProductVersions.Rows
            newCmd = New SqlCommand
            newCmd.Connection = oDatabase.DatabaseConnection
            newCmd.Transaction = trn
            newCmd.CommandType = CommandType.Text

            newCmd.CommandText = "SET IDENTITY_INSERT dbo.ProductVersions ON; INSERT INTO ProductVersions (ProductVersionID, ProductID, VersionString) VALUES (@ProductVersionID, @ProductID, @VersionString); SET IDENTITY_INSERT dbo.ProductVersions OFF"
            newCmd.Parameters.AddWithValue("ProductVersionID", itm.Item("ProductVersionID"))
            newCmd.Parameters.AddWithValue("ProductID", itm.Item("ProductID"))
            newCmd.Parameters.AddWithValue("VersionString", itm.Item("VersionString"))

            newCmd.ExecuteNonQuery()
            newCmd.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the local Customers table from the partner's customer list on the service, keeping
    ''' the server's CustomerID values through IDENTITY_INSERT.
    ''' </summary>
    Private Sub updateCustomerList(trn As SqlTransaction, CustomerName As String, SerialNo As String)
        Dim oCmd As New SqlCommand
        oCmd.Connection = oDatabase.DatabaseConnection
        oCmd.Transaction = trn
        oCmd.CommandType = CommandType.Text

        oCmd.CommandText = "DELETE FROM Customers"

        oCmd.ExecuteNonQuery()
        oCmd.Dispose()

        'Get the customers
        Dim sError As String = ""
        Dim dt As DataTable = remoteWebService.GetPartnerCustomers(CustomerName, SerialNo)
        ' Throwing sends control to the caller's Catch, which rolls back the DELETE above.
        If IsNothing(dt) Then
            Throw New System.Exception(sError)
        End If

        Dim newCmd As SqlCommand
        For Each itm As DataRow In dt.Rows
            newCmd = New SqlCommand
            newCmd.Connection = oDatabase.DatabaseConnection
            newCmd.Transaction = trn
            newCmd.CommandType = CommandType.Text

            newCmd.CommandText = "SET IDENTITY_INSERT dbo.Customers ON; INSERT INTO Customers (CustomerID, CustomerName, SerialNumber, ServerAndInstanceName) VALUES (@CustomerID, @CustomerName, @SerialNumber, @ServerAndInstanceName); SET IDENTITY_INSERT dbo.Customers OFF"
            newCmd.Parameters.AddWithValue("CustomerID", itm.Item("CustomerID"))
            ' ToString turns a DBNull into a string, so these columns receive text rather than
            ' NULL.
            newCmd.Parameters.AddWithValue("CustomerName", itm.Item("CustomerName").ToString)
            newCmd.Parameters.AddWithValue("SerialNumber", itm.Item("SerialNumber").ToString)
            newCmd.Parameters.AddWithValue("ServerAndInstanceName", itm.Item("ServerAndInstanceName").ToString)

            newCmd.ExecuteNonQuery()
            newCmd.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Does the wipe and reload for ReportRequiredViews, keeping each link's ID, view key and
    ''' report key as the service sends them.
    ''' </summary>
    Private Sub updateReportRequiredViews(trn As SqlTransaction)
        Dim oCmd As New SqlCommand
        oCmd.Connection = oDatabase.DatabaseConnection
        oCmd.Transaction = trn
        oCmd.CommandType = CommandType.Text

        oCmd.CommandText = "DELETE FROM ReportRequiredViews"

        oCmd.ExecuteNonQuery()
        oCmd.Dispose()

        Dim newCmd As SqlCommand
        For Each itm As DataRow In remoteWebService.GetReportRequiredViews.Rows
            newCmd = New SqlCommand
            newCmd.Connection = oDatabase.DatabaseConnection
            newCmd.Transaction = trn
            newCmd.CommandType = CommandType.Text

            newCmd.CommandText = "SET IDENTITY_INSERT dbo.ReportRequiredViews ON; INSERT INTO ReportRequiredViews (ID, FKViewID, FKReportID) VALUES (@ID, @FKViewID, @FKReportID); SET IDENTITY_INSERT dbo.ReportRequiredViews OFF"
            newCmd.Parameters.AddWithValue("ID", itm.Item("ID"))
            newCmd.Parameters.AddWithValue("FKViewID", itm.Item("FKViewID"))
            newCmd.Parameters.AddWithValue("FKReportID", itm.Item("FKReportID"))

            newCmd.ExecuteNonQuery()
            newCmd.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Does the wipe and reload for Category, keeping the server's CategoryID values and each
    ''' category's ProductID.
    ''' </summary>
    Private Sub updateCategories(trn As SqlTransaction)
        Dim oCmd As New SqlCommand
        oCmd.Connection = oDatabase.DatabaseConnection
        oCmd.Transaction = trn
        oCmd.CommandType = CommandType.Text

        oCmd.CommandText = "DELETE FROM Category"

        oCmd.ExecuteNonQuery()
        oCmd.Dispose()

        Dim newCmd As SqlCommand
        For Each itm As DataRow In remoteWebService.GetCategories.Rows
            newCmd = New SqlCommand
            newCmd.Connection = oDatabase.DatabaseConnection
            newCmd.Transaction = trn
            newCmd.CommandType = CommandType.Text

            newCmd.CommandText = "SET IDENTITY_INSERT dbo.Category ON; INSERT INTO Category (CategoryID, CategoryName, ProductID) VALUES (@CategoryID, @CategoryName, @ProductID); SET IDENTITY_INSERT dbo.Category OFF"
            newCmd.Parameters.AddWithValue("CategoryID", itm.Item("CategoryID"))
            newCmd.Parameters.AddWithValue("CategoryName", itm.Item("CategoryName"))
            newCmd.Parameters.AddWithValue("ProductID", itm.Item("ProductID"))

            newCmd.ExecuteNonQuery()
            newCmd.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Adds an Int32 column tmpMigrationStatus and marks every existing row as NoChange. Rows added
    ''' later get the column default, DBNull, rather than NoChange. A second call on the same table
    ''' throws because the column name already exists.
    ''' </summary>
    Private Sub CreateMigrationStatusColumn(ByRef dt As DataTable)
        dt.Columns.Add("tmpMigrationStatus", Type.GetType("System.Int32"))

        For Each itm As DataRow In dt.Rows
            itm.Item("tmpMigrationStatus") = frmMain.MigrationStatus.NoChange
        Next
    End Sub

End Class
