' Brings the local StoredProcs table for one product into line with the list the remote web
' service returns, inside the caller's SQL transaction. Local rows not flagged Migrate are matched
' to remote rows and overwritten from the remote copy. The match is by StoredProcID when the local
' row has no UniqueID, and by UniqueID otherwise. Rows flagged Migrate are left alone, and so are
' the remote rows that match them. Remote rows that matched nothing are inserted, and local
' unflagged rows that matched nothing are deleted along with their dependent rows. Last, the SQL
' bodies in StoredProcData are rebuilt from the service for every unflagged row of the product.
Imports System.Data.SqlClient
Imports FendeVik.ProjectOrderControl
Imports FendeVik.CustomerControl
Imports FendeVik.CostAdjustmentControl
Imports FendeVik.Utilities
Imports System.Web.Services.Protocols
Imports FendeVik.ReportingAppWebSVC
Imports DevExpress.XtraEditors

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Every query runs on trn, so each statement joins the caller's transaction; CustomerName,
    ''' SerialNo and ProductVersion are only passed through to the web service calls.
    ''' </summary>
    Private Sub updateStoredProcsv2(ByVal trn As SqlTransaction, ByVal CustomerName As String, ByVal SerialNo As String, ByVal ProductID As Integer, ByVal ProductVersion As String)

        Dim dtLocalData As DataTable
        Dim dtRemoteData As DataTable
        Dim sQuery As String

        ' Get local data
        dtLocalData = oDatabase.SQLExecuteDataTable(trn, "SELECT * FROM StoredProcs WHERE ProductID=@ProductID", {oDatabase.Parameter("ProductID", ProductID)})

        ' Get the stored procs
        dtRemoteData = remoteWebService.GetStoredProcsv2(CustomerName, SerialNo, ProductID, ProductVersion)

        ' Create the migration status column
        CreateMigrationStatusColumn(dtLocalData)
        ' The tmpMigrationStatus column on both tables records which rows have been matched; the
        ' insert and delete passes below treat a row still at NoChange as unmatched.
        CreateMigrationStatusColumn(dtRemoteData)

        ' Loop thru each row of local DB
        sQuery = ""
        For Each dr As DataRow In dtLocalData.Rows
            ' Migrate acts as a local hold flag: a row with it set is never overwritten, deleted
            ' or given fresh StoredProcData in this method.
            If Not CBool(dr("Migrate")) Then

                ' Check for a changed UniqueID
                If dr("UniqueID").ToString.Trim = "" Then
                    ' With a blank UniqueID the only link to the remote list is the numeric
                    ' StoredProcID. The update copies the remote UniqueID in, so the row takes the
                    ' UniqueID branch on the next run. Example: local row 5 with a blank UniqueID
                    ' and remote row 5 holding UniqueID "A" leaves local row 5 holding "A".
                    For Each drRemote As DataRow In dtRemoteData.Rows
                        If CLng(drRemote("StoredProcID")) = CLng(dr("StoredProcID")) Then
                            sQuery = ""
                            sQuery += " UPDATE StoredProcs SET " & vbCrLf
                            sQuery += " StoredProcName=@StoredProcName, " & vbCrLf
                            sQuery += " isCommon=@isCommon, " & vbCrLf
                            sQuery += " ProductID=@ProductID,  " & vbCrLf
                            sQuery += " CustomerID=@CustomerID, " & vbCrLf
                            sQuery += " isCustom=@isCustom, " & vbCrLf
                            sQuery += " UniqueID=@UniqueID, " & vbCrLf
                            sQuery += " Migrate=@Migrate, " & vbCrLf
                            sQuery += " ModifiedTimestamp=@ModifiedTimestamp " & vbCrLf
                            sQuery += " WHERE StoredProcID=@StoredProcID" & vbCrLf
                            ' Parameters are bound by name, so their order need not follow the SET
                            ' list; Migrate is written as 0 so the row stays open to later syncs.
                            oDatabase.SQLExecuteNonQuery(trn, sQuery, {oDatabase.Parameter("StoredProcName", drRemote("StoredProcName")), _
                                oDatabase.Parameter("ProductID", drRemote("ProductID")), _
                                oDatabase.Parameter("isCommon", drRemote("isCommon")), _
                                oDatabase.Parameter("isCustom", drRemote("isCustom")), _
                                oDatabase.Parameter("CustomerID", drRemote("CustomerID")), _
                                oDatabase.Parameter("UniqueID", drRemote("UniqueID")), _
                                oDatabase.Parameter("ModifiedTimestamp", drRemote("ModifiedTimestamp")), _
                                oDatabase.Parameter("Migrate", 0), _
                                oDatabase.Parameter("StoredProcID", CLng(dr("StoredProcID")))})
                            ' Marking both sides keeps the remote row out of the insert pass and
                            ' the local row out of the delete pass.
                            drRemote("tmpMigrationStatus") = frmMain.MigrationStatus.Updated
                            dr("tmpMigrationStatus") = frmMain.MigrationStatus.Updated
                        End If
                    Next

                ElseIf dr("UniqueID").ToString.Trim <> "" Then
                    For Each drRemote As DataRow In dtRemoteData.Rows
                        If drRemote("UniqueID").ToString = dr("UniqueID").ToString AndAlso dr("UniqueID").ToString <> "" Then
                            sQuery = ""
                            sQuery += " UPDATE StoredProcs SET " & vbCrLf
                            sQuery += " StoredProcName=@StoredProcName, " & vbCrLf
                            sQuery += " ProductID=@ProductID,  " & vbCrLf
                            sQuery += " isCommon=@isCommon, " & vbCrLf
                            sQuery += " isCustom=@isCustom, " & vbCrLf
                            sQuery += " CustomerID=@CustomerID, " & vbCrLf
                            sQuery += " UniqueID=@UniqueID, " & vbCrLf
                            sQuery += " Migrate=@Migrate, " & vbCrLf
                            sQuery += " ModifiedTimestamp=@ModifiedTimestamp " & vbCrLf
                            ' Both SET and WHERE use the local UniqueID, so the key itself does
                            ' not change here, and every local row sharing that UniqueID receives
                            ' the same remote values.
                            sQuery += " WHERE UniqueID=@UniqueID" & vbCrLf
                            oDatabase.SQLExecuteNonQuery(trn, sQuery, {oDatabase.Parameter("StoredProcName", drRemote("StoredProcName")), _
                                oDatabase.Parameter("ProductID", drRemote("ProductID")), _
                                oDatabase.Parameter("isCommon", drRemote("isCommon")), _
                                oDatabase.Parameter("isCustom", drRemote("isCustom")), _
                                oDatabase.Parameter("CustomerID", drRemote("CustomerID")), _
                                oDatabase.Parameter("ModifiedTimestamp", drRemote("ModifiedTimestamp")), _
                                oDatabase.Parameter("Migrate", 0), _
                                oDatabase.Parameter("UniqueID", dr("UniqueID"))})
                            drRemote("tmpMigrationStatus") = frmMain.MigrationStatus.Updated
                            dr("tmpMigrationStatus") = frmMain.MigrationStatus.Updated

                        End If
                    Next

                End If

            Else
                ' Leave rather than NoChange is what keeps this held row out of the delete pass.
                dr("tmpMigrationStatus") = frmMain.MigrationStatus.Leave

                For Each drRemote As DataRow In dtRemoteData.Rows
                    ' The blank check stops a held row with no UniqueID from claiming remote rows
                    ' whose UniqueID is also blank. A matched remote row set to Leave is skipped
                    ' by the insert pass, so no duplicate is created beside the held row.
                    If drRemote("UniqueID").ToString = dr("UniqueID").ToString AndAlso dr("UniqueID").ToString <> "" Then
                        drRemote("tmpMigrationStatus") = frmMain.MigrationStatus.Leave
                    End If
                Next

            End If
        Next

        ' Insert the remaining
        Dim lStoredProcID As Long
        ' Only remote rows that no local row matched count as new; each insert reads its new
        ' identity back with SCOPE_IDENTITY in the same batch.
        For Each dr As DataRow In dtRemoteData.Rows
            If DirectCast(dr("tmpMigrationStatus"), frmMain.MigrationStatus) = frmMain.MigrationStatus.NoChange Then
                ' Insert
                lStoredProcID = 0
                sQuery = ""
                sQuery += " INSERT INTO StoredProcs "
                sQuery += " ("
                sQuery += "   StoredProcName,"
                sQuery += "   ProductID,"
                sQuery += "   isCommon,"
                sQuery += "   isCustom,"
                sQuery += "   CustomerID,"
                sQuery += "   UniqueID,"
                sQuery += "   ModifiedTimestamp,"
                sQuery += "   Migrate"
                sQuery += " )"
                sQuery += " VALUES "
                sQuery += " ("
                sQuery += "   @StoredProcName,"
                sQuery += "   @ProductID,"
                sQuery += "   @isCommon,"
                sQuery += "   @isCustom,"
                sQuery += "   @CustomerID,"
                sQuery += "   @UniqueID,"
                sQuery += "   @ModifiedTimestamp,"
                sQuery += "   @Migrate"
                sQuery += " ) SELECT SCOPE_IDENTITY()"
                lStoredProcID = CInt(oDatabase.SQLExecuteScalar(trn, sQuery, {oDatabase.Parameter("StoredProcName", dr("StoredProcName")), _
                                oDatabase.Parameter("ProductID", dr("ProductID")), _
                                oDatabase.Parameter("isCommon", dr("isCommon")), _
                                oDatabase.Parameter("isCustom", dr("isCustom")), _
                                oDatabase.Parameter("CustomerID", dr("CustomerID")), _
                                oDatabase.Parameter("ModifiedTimestamp", dr("ModifiedTimestamp")), _
                                oDatabase.Parameter("Migrate", 0), _
                                oDatabase.Parameter("UniqueID", dr("UniqueID"))}))
            End If
        Next

        ' Delete remaining from local also
        For Each dr As DataRow In dtLocalData.Rows
            ' A local row still at NoChange had no remote counterpart. The Migrate test repeats
            ' the hold rule, since held rows were already set to Leave.
            If DirectCast(dr("tmpMigrationStatus"), frmMain.MigrationStatus) = frmMain.MigrationStatus.NoChange Then
                If Not CBool(dr("Migrate")) Then
                    ' Rows in StoredProcData and DashboardRequiredStoredProcs are removed by the
                    ' same StoredProcID, so nothing still refers to the deleted row.
                    oDatabase.SQLExecuteNonQuery(trn, "DELETE FROM StoredProcs WHERE StoredProcID=@StoredProcID", {oDatabase.Parameter("StoredProcID", dr("StoredProcID"))})
                    ' Delete storedproc data
                    oDatabase.SQLExecuteDataTable(trn, "DELETE FROM StoredProcData WHERE FKStoredProcID=@StoredProcID", {oDatabase.Parameter("StoredProcID", dr("StoredProcID"))})
                    ' Delete dashboards data
                    oDatabase.SQLExecuteDataTable(trn, "DELETE FROM DashboardRequiredStoredProcs WHERE FKStoredProcID=@StoredProcID", {oDatabase.Parameter("StoredProcID", dr("StoredProcID"))})
                End If
            End If
        Next

        ' re-load local data
        dtLocalData = oDatabase.SQLExecuteDataTable(trn, "SELECT * FROM StoredProcs WHERE Migrate=0 AND ProductID=@ProductID", {oDatabase.Parameter("ProductID", ProductID)})

        ' -------------------
        ' Stored Proc Data
        ' -------------------
        Dim dtStoredProcData As DataTable
        ' The reload just above picks up the rows inserted earlier with their new IDs and drops
        ' the deleted and held ones. This loop therefore covers exactly the unflagged rows now
        ' present for the product.
        For Each dr As DataRow In dtLocalData.Rows
            ' We will remove all stored proc data for this product to start fresh
            oDatabase.SQLExecuteNonQuery(trn, "DELETE FROM StoredProcData WHERE FKStoredProcID=@StoredProcID", {oDatabase.Parameter("StoredProcID", dr("StoredProcID"))})

            ' Existing bodies are cleared first, then fetched from the service by UniqueID and
            ' reinserted under the local StoredProcID, so local IDs need not equal remote ones.
            dtStoredProcData = remoteWebService.GetStoredProcData(CustomerName, SerialNo, ProductID, dr("UniqueID").ToString)

            ' When the service returns Nothing, the row is left with no StoredProcData at all,
            ' because the delete above has already run.
            If Not IsNothing(dtStoredProcData) Then
                ' Now insert the new information
                For Each drStoredProc As DataRow In dtStoredProcData.Rows
                    ' Insert
                    oDatabase.SQLExecuteNonQuery(trn, "INSERT INTO StoredProcData (FKStoredProcID, SQL, FKProductVersionID) VALUES (@StoredProcID, @SQL, @ProductVersionID)",
                                                 {oDatabase.Parameter("StoredProcID", dr("StoredProcID")),
                                                  oDatabase.Parameter("SQL", drStoredProc("SQL").ToString),
                                                  oDatabase.Parameter("ProductVersionID", drStoredProc("FKProductVersionID"))})
                Next
            End If
        Next

    End Sub

End Class
