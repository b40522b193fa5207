' Synchronises the local dashboard, view and report tables with data returned by remoteWebService,
' and handles a few ribbon commands for logins and licensing. The update routines all take the
' caller's SqlTransaction, so each local change they make joins that one transaction.
' updateDashboards runs before updateDashboardViews, because views are linked to dashboards by
' looking up the local DashboardID from a dashboard UniqueID. Dashboard rows whose Migrate flag is
' set are left alone. The import routines report progress through UpdateWaitFormDesc, and the
' license handler can end the process when the license check fails.
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports Licensing = FendeVik.Licensing
Imports FendeVik.Common
Imports System.Security.Permissions
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports FendeVik.ReportingAppWebSVC

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reconciles local dashboards for one product against the remote list in three passes, using
    ''' the temporary tmpMigrationStatus column to record which rows each pass has handled. Example:
    ''' local A (UniqueID x), B (blank UniqueID, DashboardID 7), C (UniqueID y, Migrate set); remote
    ''' x, 7 with UniqueID z, y, w. Pass one updates A and B, so B takes z, and marks C Leave. Pass
    ''' two skips y because of C, inserts w, and skips x and z as Updated. Pass three then finds no
    ''' local row still at NoChange, so nothing is deleted.
    ''' </summary>
    Private Sub updateDashboards(ByVal trn As SqlTransaction, ByVal CustomerName As String, ByVal SerialNo As String, ByVal ProductID As Integer, ByVal ProductVersion As String)
        Dim dtDashboards As DataTable
        Dim dtOldDashboards As DataTable
        Dim dashboardSQL As String
        Dim rOldRow As DataRow
        Dim rNewRow As DataRow
        Dim rNewLookupRow As DataRow
        Dim rOldDashboardRow As DataRow

        ' Only this product's dashboards are loaded, so the deletions in pass three never touch
        ' other products.
        dtOldDashboards = oDatabase.SQLExecuteDataTable(trn, "SELECT * FROM Dashboard WHERE ProductID=@ProductID", oDatabase.Parameter("ProductID", ProductID))
        dtDashboards = remoteWebService.GetDashboards(CustomerName, SerialNo, ProductID, ProductVersion)
        ' A Nothing result is treated as a license problem and aborts before any local row is
        ' changed.
        If IsNothing(dtDashboards) Then
            Throw New Exception("Please check your license.")
        End If

        ' Both tables get the status column, because pass two reads it on remote rows and pass
        ' three reads it on local rows.
        CreateMigrationStatusColumn(dtOldDashboards)
        CreateMigrationStatusColumn(dtDashboards)
        dashboardSQL = ""

        For Each rOldRow In dtOldDashboards.Rows
            ' A set Migrate flag protects a local dashboard: it is neither overwritten nor
            ' deleted, and pass two also suppresses the insert of a remote dashboard with the same
            ' UniqueID.
            If CBool(rOldRow("Migrate")) = False Then
                ' A local row with no UniqueID can only be matched by DashboardID. The update
                ' writes the remote UniqueID into it, so later runs match it by UniqueID.
                If rOldRow("UniqueID").ToString.Trim = "" Then
                    For Each rNewRow In dtDashboards.Rows
                        If CLng(rNewRow("DashboardID")) = CLng(rOldRow("DashboardID")) Then

                            dashboardSQL = ""
                            dashboardSQL &= " UPDATE Dashboard SET " & vbNewLine
                            dashboardSQL &= " DashboardName=@DashboardName, " & vbNewLine
                            dashboardSQL &= " DashboardDescription=@DashboardDescription, " & vbNewLine
                            dashboardSQL &= " Layout=@Layout, " & vbNewLine
                            dashboardSQL &= " ProductID=@ProductID,  " & vbNewLine
                            dashboardSQL &= " CategoryID=@CategoryID, " & vbNewLine
                            dashboardSQL &= " isCustom=@isCustom, " & vbNewLine
                            dashboardSQL &= " CustomerID=@CustomerID, " & vbNewLine
                            dashboardSQL &= " UniqueID=@UniqueID, " & vbNewLine
                            dashboardSQL &= " ModifiedTimestamp=@ModifiedTimestamp " & vbNewLine
                            dashboardSQL &= " WHERE DashboardID=@DashboardID" & vbNewLine

                            ' The remote row supplies every value, but the row keeps its local
                            ' DashboardID, so permissions and favorites stored against that ID
                            ' stay attached.
                            oDatabase.SQLExecuteNonQuery(trn, dashboardSQL, _
                                                               oDatabase.Parameter("DashboardName", rNewRow("DashboardName")), _
                                                               oDatabase.Parameter("DashboardDescription", rNewRow("DashboardDescription")), _
                                                               oDatabase.Parameter("Layout", rNewRow("Layout")), _
                                                               oDatabase.Parameter("ProductID", rNewRow("ProductID")), _
                                                               oDatabase.Parameter("CategoryID", rNewRow("CategoryID")), _
                                                               oDatabase.Parameter("isCustom", rNewRow("isCustom")), _
                                                               oDatabase.Parameter("CustomerID", rNewRow("CustomerID")), _
                                                               oDatabase.Parameter("UniqueID", rNewRow("UniqueID")), _
                                                               oDatabase.Parameter("ModifiedTimestamp", rNewRow("ModifiedTimestamp")), _
                                                               oDatabase.Parameter("Migrate", 0), _
                                                               oDatabase.Parameter("DashboardID", CLng(rOldRow("DashboardID"))))

                            ' Marking the remote row Updated keeps pass two from inserting it
                            ' again. Marking the local row Updated keeps pass three from deleting
                            ' it.
                            rNewRow("tmpMigrationStatus") = MigrationStatus.Updated
                            rOldRow("tmpMigrationStatus") = MigrationStatus.Updated
                        End If
                    Next
                Else
                    ' The row is matched by UniqueID. The UPDATE filters on UniqueID too, so it
                    ' changes every local row that shares that UniqueID, not only rOldRow.
                    For Each rNewRow In dtDashboards.Rows
                        If rNewRow("UniqueID").ToString = rOldRow("UniqueID").ToString Then
                            If rOldRow("UniqueID").ToString <> "" Then
                                dashboardSQL = ""
                                dashboardSQL &= " UPDATE Dashboard SET " & vbNewLine
                                dashboardSQL &= " DashboardName=@DashboardName, " & vbNewLine
                                dashboardSQL &= " DashboardDescription=@DashboardDescription, " & vbNewLine
                                dashboardSQL &= " Layout=@Layout, " & vbNewLine
                                dashboardSQL &= " ProductID=@ProductID,  " & vbNewLine
                                dashboardSQL &= " CategoryID=@CategoryID, " & vbNewLine
                                dashboardSQL &= " CustomerID=@CustomerID, " & vbNewLine
                                dashboardSQL &= " isCustom=@isCustom, " & vbNewLine
                                dashboardSQL &= " UniqueID=@UniqueID, " & vbNewLine
                                dashboardSQL &= " ModifiedTimestamp=@ModifiedTimestamp " & vbNewLine
                                dashboardSQL &= " WHERE UniqueID=@UniqueID" & vbNewLine

                                oDatabase.SQLExecuteNonQuery(trn, dashboardSQL, _
                                                               oDatabase.Parameter("DashboardName", rNewRow("DashboardName")), _
                                                               oDatabase.Parameter("DashboardDescription", rNewRow("DashboardDescription")), _
                                                               oDatabase.Parameter("Layout", rNewRow("Layout")), _
                                                               oDatabase.Parameter("ProductID", rNewRow("ProductID")), _
                                                               oDatabase.Parameter("CategoryID", rNewRow("CategoryID")), _
                                                               oDatabase.Parameter("CustomerID", rNewRow("CustomerID")), _
                                                               oDatabase.Parameter("isCustom", rNewRow("isCustom")), _
                                                               oDatabase.Parameter("ModifiedTimestamp", rNewRow("ModifiedTimestamp")), _
                                                               oDatabase.Parameter("Migrate", 0), _
                                                               oDatabase.Parameter("UniqueID", rOldRow("UniqueID")))

                                rNewRow("tmpMigrationStatus") = MigrationStatus.Updated
                                rOldRow("tmpMigrationStatus") = MigrationStatus.Updated
                            End If
                        End If
                    Next
                End If
            Else
                rOldRow("tmpMigrationStatus") = MigrationStatus.Leave
            End If
        Next

        ' Pass two adds remote dashboards that had no local match.
        For Each rNewRow In dtDashboards.Rows
            Dim foundLeaveRow As Boolean = False
            ' This scans every local row, so a Migrate-protected copy is found even if other local
            ' rows share the same UniqueID.
            For Each rOldDashboardRow In dtOldDashboards.Rows
                If rOldDashboardRow("UniqueID").ToString = rNewRow("UniqueID").ToString Then
                    If DirectCast(rOldDashboardRow("tmpMigrationStatus"), MigrationStatus) = MigrationStatus.Leave Then
                        foundLeaveRow = True
                    End If
                End If
            Next

            If foundLeaveRow = False Then
                ' A remote row still at NoChange matched no local row in pass one and is therefore
                ' new.
                If DirectCast(rNewRow("tmpMigrationStatus"), MigrationStatus) = MigrationStatus.NoChange Then
                    Dim iNewDashboardID As Long
                    iNewDashboardID = 0
                    dashboardSQL = ""
                    dashboardSQL &= " INSERT INTO Dashboard "
                    dashboardSQL &= " ("
                    dashboardSQL &= "   DashboardName,"
                    dashboardSQL &= "   DashboardDescription,"
                    dashboardSQL &= "   Layout,"
                    dashboardSQL &= "   ProductID,"
                    dashboardSQL &= "   CategoryID,"
                    dashboardSQL &= "   isCustom,"
                    dashboardSQL &= "   CustomerID,"
                    dashboardSQL &= "   UniqueID,"
                    dashboardSQL &= "   ModifiedTimestamp,"
                    dashboardSQL &= "   Migrate"
                    dashboardSQL &= " )"
                    dashboardSQL &= " VALUES "
                    dashboardSQL &= " ("
                    dashboardSQL &= "   @DashboardName,"
                    dashboardSQL &= "   @DashboardDescription,"
                    dashboardSQL &= "   @Layout,"
                    dashboardSQL &= "   @ProductID,"
                    dashboardSQL &= "   @CategoryID,"
                    dashboardSQL &= "   @isCustom,"
                    dashboardSQL &= "   @CustomerID,"
                    dashboardSQL &= "   @UniqueID,"
                    dashboardSQL &= "   @ModifiedTimestamp,"
                    dashboardSQL &= "   0"
                    ' SCOPE_IDENTITY in the same batch returns the DashboardID just generated by
                    ' this INSERT.
                    dashboardSQL &= " ) SELECT SCOPE_IDENTITY()"

                    iNewDashboardID = CInt(oDatabase.SQLExecuteScalar(trn, dashboardSQL, _
                                                           oDatabase.Parameter("DashboardName", rNewRow("DashboardName")), _
                                                           oDatabase.Parameter("DashboardDescription", rNewRow("DashboardDescription")), _
                                                           oDatabase.Parameter("Layout", rNewRow("Layout")), _
                                                           oDatabase.Parameter("ProductID", rNewRow("ProductID")), _
                                                           oDatabase.Parameter("CategoryID", rNewRow("CategoryID")), _
                                                           oDatabase.Parameter("isCustom", rNewRow("isCustom")), _
                                                           oDatabase.Parameter("CustomerID", rNewRow("CustomerID")), _
                                                           oDatabase.Parameter("ModifiedTimestamp", rNewRow("ModifiedTimestamp")), _
                                                           oDatabase.Parameter("Migrate", 0), _
                                                           oDatabase.Parameter("UniqueID", rNewRow("UniqueID"))))

                    ' Any permission or favorite rows already stored under the new ID are removed,
                    ' so the inserted dashboard starts with none.
                    If iNewDashboardID > 0 Then
                        oDatabase.SQLExecuteDataTable(trn, "DELETE FROM DashboardPermissions WHERE FKDashboardID=@DashboardID", oDatabase.Parameter("DashboardID", iNewDashboardID))
                        oDatabase.SQLExecuteDataTable(trn, "DELETE FROM DashboardFavorites WHERE FKDashboardID=@DashboardID", oDatabase.Parameter("DashboardID", iNewDashboardID))
                    End If
                End If
            End If
        Next

        ' Pass three removes local dashboards that the remote list no longer contains, together
        ' with their permissions, favorites and required-view links.
        For Each rNewLookupRow In dtOldDashboards.Rows
            If DirectCast(rNewLookupRow("tmpMigrationStatus"), MigrationStatus) = MigrationStatus.NoChange Then
                ' Protected rows were marked Leave in pass one and cannot be at NoChange here, so
                ' this test is a second guard against deleting them.
                If CBool(rNewLookupRow("Migrate")) = False Then
                    oDatabase.SQLExecuteNonQuery(trn, "DELETE FROM Dashboard WHERE DashboardID=@DashboardID", oDatabase.Parameter("DashboardID", rNewLookupRow("DashboardID")))
                    oDatabase.SQLExecuteDataTable(trn, "DELETE FROM DashboardPermissions WHERE FKDashboardID=@DashboardID", oDatabase.Parameter("DashboardID", rNewLookupRow("DashboardID")))
                    oDatabase.SQLExecuteDataTable(trn, "DELETE FROM DashboardFavorites WHERE FKDashboardID=@DashboardID", oDatabase.Parameter("DashboardID", rNewLookupRow("DashboardID")))
                    oDatabase.SQLExecuteDataTable(trn, "DELETE FROM DashboardRequiredViews WHERE FKDashboardID=@DashboardID", oDatabase.Parameter("DashboardID", rNewLookupRow("DashboardID")))
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Removes every view not protected by Migrate, then the ViewData and DashboardRequiredViews
    ''' rows that now point at no view. The order matters: the two cleanup deletes test against the
    ''' already pruned Views table.
    ''' </summary>
    Private Sub ClearViews(ByVal trn As SqlTransaction)
        oDatabase.SQLExecuteNonQuery(trn, "DELETE FROM Views WHERE Migrate=0")
        oDatabase.SQLExecuteNonQuery(trn, "DELETE FROM ViewData WHERE FKViewID NOT IN (SELECT ViewID FROM Views)")
        oDatabase.SQLExecuteNonQuery(trn, "DELETE FROM DashboardRequiredViews WHERE FKViewID NOT IN (SELECT ViewID FROM Views)")
    End Sub

    ''' <summary>
    ''' Imports the views of one dashboard. The remote table has one row per ViewData entry and
    ''' repeats the view's columns on each row, so a new Views row is created only when ViewID
    ''' differs from the previous row. Example: remote ViewIDs 5, 5, 9 give two Views inserts and
    ''' three ViewData inserts. The grouping depends on rows of the same view being adjacent,
    ''' because a ViewID that reappears later creates a second view.
    ''' </summary>
    Private Sub updateDashboardViews(ByVal trn As SqlTransaction, ByVal CustomerName As String, ByVal SerialNo As String, ByVal ProductID As Integer, ByVal ProductVersion As String, DashboardUniqueID As String)
        Dim dt As DataTable
        dt = remoteWebService.GetViews(CustomerName, SerialNo, ProductID, ProductVersion, DashboardUniqueID)
        Dim sqlstr As String = ""

        ' Holds the remote ViewID of the previous row. Zero means no row has been processed yet.
        Dim iOrigViewID As Long
        iOrigViewID = 0
        ' The local ID of the view most recently inserted. Every later ViewData row attaches to it
        ' until the remote ViewID changes.
        Dim iNewViewID As Long

        For Each r As DataRow In dt.Rows
            Dim iCurrentViewID As Long
            iCurrentViewID = 0

            iCurrentViewID = CLng(r("ViewID"))
            ' The zero test forces an insert on the first row. It also means a remote ViewID of 0
            ' would create a new view for every row.
            If iOrigViewID <> iCurrentViewID OrElse iOrigViewID = 0 Then
                sqlstr = ""
                sqlstr &= " INSERT INTO Views (ViewName, ProductID, isCommon, UniqueID, isCustom, CustomerID, ModifiedTimestamp, Migrate) "
                sqlstr &= " VALUES "
                sqlstr &= " (@ViewName, @ProductID, @isCommon, @UniqueID, @isCustom, @CustomerID, @ModifiedTimestamp, 0) "
                sqlstr &= " SELECT SCOPE_IDENTITY()"
                ' The new view gets a fresh local identity, so the remote ViewID is used only to
                ' group rows and is never stored.
                iNewViewID = CInt(oDatabase.SQLExecuteScalar(trn, sqlstr, _
                                                 oDatabase.Parameter("ViewName", r("ViewName").ToString), _
                                                 oDatabase.Parameter("ProductID", r("ProductID")), _
                                                 oDatabase.Parameter("isCommon", r("isCommon")), _
                                                 oDatabase.Parameter("UniqueID", r("UniqueID").ToString), _
                                                 oDatabase.Parameter("isCustom", r("isCustom")), _
                                                 oDatabase.Parameter("CustomerID", r("CustomerID")), _
                                                 oDatabase.Parameter("ModifiedTimestamp", r("ModifiedTimestamp"), SqlDbType.Image)))

                sqlstr = ""
                Dim FKDashboardID As Long
                ' The dashboard must already exist locally with this UniqueID, which is why
                ' updateDashboards runs first within the same transaction.
                FKDashboardID = oDatabase.SQLExecuteScalar(trn, "SELECT DashboardID FROM Dashboard WHERE UniqueID=@DashboardUniqueID", oDatabase.Parameter("DashboardUniqueID", DashboardUniqueID))
                sqlstr &= " INSERT INTO DashboardRequiredViews (FKDashboardID, FKViewID) VALUES (@FKDashboardID, @FKViewID)"
                oDatabase.SQLExecuteNonQuery(trn, sqlstr, _
                                                 oDatabase.Parameter("FKDashboardID", FKDashboardID), _
                                                 oDatabase.Parameter("FKViewID", iNewViewID))

            End If
            sqlstr = ""
            sqlstr &= " INSERT INTO ViewData (FKViewID, SQL, FKProductVersionID) "
            sqlstr &= " VALUES "
            sqlstr &= " (@FKViewID, @SQL, @FKProductVersionID) "
            sqlstr &= " SELECT SCOPE_IDENTITY()"
            ' The trailing SELECT SCOPE_IDENTITY produces a result that ExecuteNonQuery discards,
            ' so only the insert itself takes effect.
            oDatabase.SQLExecuteNonQuery(trn, sqlstr, _
                                                 oDatabase.Parameter("FKViewID", iNewViewID), _
                                                 oDatabase.Parameter("SQL", r("SQL")), _
                                                 oDatabase.Parameter("FKProductVersionID", r("FKProductVersionID")))
            ' The remote ViewID is recorded after the insert, so the next row can tell whether it
            ' belongs to the same view.
            iOrigViewID = iCurrentViewID

        Next
    End Sub

    ''' <summary>
    ''' Replaces the whole Report table with the remote list. The delete has no ProductID filter, so
    ''' reports of every product are removed before this product's reports are inserted.
    ''' </summary>
    Private Sub updateReports(ByVal trn As SqlTransaction, ByVal CustomerName As String, ByVal SerialNo As String, ByVal ProductID As Integer, ByVal ProductVersion As String)
        Dim dt As DataTable

        'clear reports
        Dim cmd As New SqlClient.SqlCommand()
        ' The raw SqlCommand must be given both the shared connection and trn. A command on a
        ' connection with an open transaction fails if its Transaction property is not set.
        cmd.Connection = oDatabase.DatabaseConnection
        cmd.Transaction = trn
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM Report"
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        dt = remoteWebService.GetReports(CustomerName, SerialNo, ProductID, ProductVersion)

        ' import
        For Each r As DataRow In dt.Rows
            Dim cmdInsertReport As New SqlClient.SqlCommand()
            cmdInsertReport.Connection = oDatabase.DatabaseConnection
            cmdInsertReport.Transaction = trn
            cmdInsertReport.CommandType = CommandType.Text
            ' Turning IDENTITY_INSERT on lets the insert keep the remote ReportID. SQL Server
            ' allows it on only one table per session at a time, so it is switched off again in
            ' the same batch.
            cmdInsertReport.CommandText = "SET IDENTITY_INSERT dbo.Report ON; INSERT INTO Report (ReportID, ReportName, ReportDescription, Layout, CategoryID, ProductID, isCustom) VALUES (@ReportID, @ReportName, @ReportDescription, @Layout, @CategoryID, @ProductID, @IsCustom); SET IDENTITY_INSERT dbo.Report OFF"
            cmdInsertReport.Parameters.AddWithValue("ReportID", r("ReportID"))
            cmdInsertReport.Parameters.AddWithValue("ReportName", r("ReportName"))
            cmdInsertReport.Parameters.AddWithValue("ReportDescription", r("ReportDescription"))
            cmdInsertReport.Parameters.AddWithValue("Layout", r("Layout"))
            cmdInsertReport.Parameters.AddWithValue("ProductID", r("ProductID"))
            cmdInsertReport.Parameters.AddWithValue("CategoryID", r("CategoryID"))
            cmdInsertReport.Parameters.AddWithValue("IsCustom", r("isCustom"))
            cmdInsertReport.ExecuteNonQuery()
            cmdInsertReport.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Appends an ellipsis to each step name. SplashScreenManager.Default must refer to a wait form
    ''' that is already showing.
    ''' </summary>
    Private Sub UpdateWaitFormDesc(ByVal text As String)
        SplashScreenManager.Default.SetWaitFormDescription(text & "...")
    End Sub

    Private Sub bbiManageLogins_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiManageLogins.ItemClick
        ' Only administrators may open login management. Everyone else gets an error message and
        ' no form.
        If oReportingApp.IsAdmin Then
            Dim popForm As New frmLoginManagement
            popForm.ShowDialog()
            popForm.Dispose()
        Else
            PopupError("Your login doesn't have access to change the application settings.", "Permission Denied")
        End If
    End Sub

    Private Sub bbiWebUpdateReports_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWebUpdateReports.ItemClick
    End Sub

    ''' <summary>
    ''' The version check is called first, so an exception it throws stops the import before
    ''' products, versions or categories are updated. Its return value is ignored. The three table
    ''' updates then run in this order under trn.
    ''' </summary>
    Private Sub UpdateCommonTables(ByVal trn As SqlTransaction, ByVal CustomerName As String, ByVal SerialNo As String, ByVal ProductID As Integer, ByVal ProductVersion As String)
        UpdateWaitFormDesc("Checking Product Version")
        remoteWebService.CheckProductVersion(CustomerName, SerialNo, ProductID, ProductVersion)

        UpdateWaitFormDesc("Updating Product List")
        updateProducts(trn)

        UpdateWaitFormDesc("Updating Product Versions")
        updateProductVersions(trn)

        UpdateWaitFormDesc("Updating Categories")
        updateCategories(trn)
    End Sub

    <Conditional("InternalVersion")> _
    Private Sub bbiAddCustomer_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddCustomer.ItemClick
    End Sub

    <Conditional("InternalVersion")> _
    Private Sub bbiEditCustomer_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditCustomer.ItemClick
        ' EditCustomer is marked Conditional, so this call is compiled only when the
        ' InternalVersion symbol is defined.
        EditCustomer()
    End Sub

    <Conditional("InternalVersion")> _
    Private Sub EditCustomer()
    End Sub

    <Conditional("InternalVersion")> _
    Private Sub CopyCustomerNameAndSerialToClipboard()
    End Sub


    Private Sub bbiGenerateLicenceFile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGenerateLicenceFile.ItemClick

    End Sub

    Private Sub bbiViewLicense_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiViewLicense.ItemClick
        ' The license is shown to the user and checked again. Its fields are written back before
        ' the result is acted on, so the licence row is updated even when the check fails.
        Dim IsValid As Boolean = False
        oLicense.showLicense()
        IsValid = oLicense.CheckLicense(True)
        ' The update is keyed on ApplicationLicenseName, so it changes only existing licence rows
        ' with that product name and never inserts one.
        oDatabase.SQLExecuteNonQuery("UPDATE licence SET CustomerName=@CustomerName, SerialNumber=@SerialNumber, LastCheck=@LastCheck, License=@License WHERE ProductName=@ProductName", _
                                                       oDatabase.Parameter("CustomerName", oLicense.CustomerName), _
                                                       oDatabase.Parameter("SerialNumber", oLicense.SerialNumber), _
                                                       oDatabase.Parameter("LastCheck", oLicense.LastCheck), _
                                                       oDatabase.Parameter("License", oLicense.LicenseXML), _
                                                       oDatabase.Parameter("ProductName", ApplicationLicenseName))
        ' Application.Exit closes the forms, and End then stops the process at once, so
        ' CheckLicensePartnerStatus never runs with an invalid license.
        If IsValid = False Then
            PopupError("You need a valid license to run this program.", "Error")
            Application.Exit()
            End
        End If
        CheckLicensePartnerStatus()
    End Sub

    ''' <summary>
    ''' Shows or hides the partner options according to the license's SnapshotPartner value, so it
    ''' should be called again after the license changes.
    ''' </summary>
    Private Sub CheckLicensePartnerStatus()
        TogglePartnerOptionsVisable(oLicense.SnapshotPartner)
    End Sub

End Class
