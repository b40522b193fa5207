' Pulls view definitions and dashboard dependency lists for one customer, serial number and
' product from the remote web service, and reconciles them into the local Views, ViewData,
' DashboardRequiredViews and DashboardRequiredStoredProcs tables, all inside the caller's
' SqlTransaction. updateViewsv2 matches local views to web views, updates the matches, inserts
' web-only views, deletes local-only views, then rebuilds ViewData for every non-migrated view.
' The two link methods first purge links whose dashboard or target row no longer exists, then
' re-create each link listed by the web service by translating its UniqueIDs into local IDs. Rows
' and dashboards flagged Migrate are left untouched throughout. A link can only be written when
' both its dashboard and its view or stored procedure already exist locally with a matching
' UniqueID.
Imports System.Data.SqlClient

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub updateDashboardRequiredViews(ByVal trn As SqlClient.SqlTransaction, ByVal CustomerName As String, ByVal SerialNo As String, ByVal ProductID As Integer, ByVal ProductVersion As String)

        ' The web rows name the dashboard and view by UniqueID only, so each one is translated to
        ' local IDs inside the loop.
        Dim oRequiredViews As DataTable = remoteWebService.GetDashboardRequiredViews(CustomerName, SerialNo, ProductID)

        ' Orphan cleanup runs before the web list is applied, so links to dashboards deleted
        ' earlier do not survive the sync.
        oDatabase.SQLExecuteNonQuery(trn,
                       "DELETE FROM DashboardRequiredViews WHERE FKDashboardID NOT IN (SELECT DashboardID FROM Dashboard)")

        ' Same cleanup for views; updateViewsv2 also removes links for the views it deletes, so
        ' either path clears them.
        oDatabase.SQLExecuteNonQuery(trn,
                       "DELETE FROM DashboardRequiredViews WHERE FKViewID NOT IN (SELECT ViewID FROM Views)")

        For Each OneRequiredView As DataRow In oRequiredViews.Rows

            ' SQLExecuteScalar's value is taken as the dashboard ID, so this relies on the first
            ' column of Dashboard being its ID. The UniqueID <> '' guard stops a blank web
            ' UniqueID from matching local dashboards whose UniqueID was never filled in.
            Dim CurrentDashboardID As Long = oDatabase.SQLExecuteScalar(trn,
                                                                "SELECT * FROM Dashboard WHERE UniqueID=@UniqueID AND UniqueID <> ''",
                                                                 oDatabase.Parameter("UniqueID", OneRequiredView("DashboardUniqueID")))

            Dim CurrentViewID As Long = oDatabase.SQLExecuteScalar(trn,
                                                                "SELECT * FROM Views WHERE UniqueID=@UniqueID AND UniqueID <> ''",
                                                                 oDatabase.Parameter("UniqueID", OneRequiredView("ViewUniqueID")))

            Dim DashboardFromOlderVersion As Boolean = False

            ' Migrate is looked up only for a dashboard that was found; COALESCE makes a NULL flag
            ' count as 0, meaning not migrated.
            If CurrentDashboardID > 0 Then
                DashboardFromOlderVersion = oDatabase.SQLExecuteScalar(trn,
                                                                "SELECT COALESCE(Migrate, 0) FROM Dashboard WHERE DashboardID=@DashboardID",
                                                                 oDatabase.Parameter("DashboardID", CurrentDashboardID))
            End If

            ' Dashboards flagged Migrate keep their existing links, and no error is raised for
            ' them even when the view is missing.
            If DashboardFromOlderVersion = False Then

                ' Both lookups must give a positive ID. For example, dashboard 12 found but view
                ' unresolved falls to the error branch and no link is written.
                If CurrentDashboardID > 0 AndAlso CurrentViewID > 0 Then

                    ' Delete-then-insert in one batch leaves exactly one link per view/dashboard
                    ' pair, so repeating the sync never duplicates a link that already exists.
                    oDatabase.SQLExecuteNonQuery(trn,
                       "DELETE FROM DashboardRequiredViews WHERE FKViewID=@ViewID AND FKDashboardID=@DashboardID " &
                       "INSERT INTO DashboardRequiredViews (FKViewID, FKDashboardID) VALUES (@ViewID, @DashboardID)",
                       oDatabase.Parameter("ViewID", CurrentViewID),
                       oDatabase.Parameter("DashboardID", CurrentDashboardID))

                Else
                    ' The popup is shown once per unresolved row; the loop carries on and the
                    ' transaction is neither rolled back nor stopped here.
                    Common.PopupError("Dashboard or view Missing.", "Error")
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Mirrors updateDashboardRequiredViews, but for the stored procedures a dashboard depends on.
    ''' </summary>
    Private Sub updateDashboardRequiredStoredProcs(ByVal trn As SqlClient.SqlTransaction, ByVal CustomerName As String, ByVal SerialNo As String, ByVal ProductID As Integer, ByVal ProductVersion As String)

        ' Rows carry DashboardUniqueID and StoredProcUniqueID, resolved to local IDs below.
        Dim oRequiredStoredProcs As DataTable = remoteWebService.GetDashboardRequiredStoredProcs(CustomerName, SerialNo, ProductID)

        ' Removes links to dashboards that no longer exist before any new links are added.
        oDatabase.SQLExecuteNonQuery(trn,
                       "DELETE FROM DashboardRequiredStoredProcs WHERE FKDashboardID NOT IN (SELECT DashboardID FROM Dashboard)")

        ' Removes links to stored procedures that no longer exist in StoredProcs.
        oDatabase.SQLExecuteNonQuery(trn,
                       "DELETE FROM DashboardRequiredStoredProcs WHERE FKStoredProcID NOT IN (SELECT StoredProcID FROM StoredProcs)")

        For Each OneRequiredStoredProc As DataRow In oRequiredStoredProcs.Rows

            ' The first column of the matched Dashboard row is used as its ID; blank UniqueIDs are
            ' excluded so they never match.
            Dim CurrentDashboardID As Long = oDatabase.SQLExecuteScalar(trn,
                                                                "SELECT * FROM Dashboard WHERE UniqueID=@UniqueID AND UniqueID <> ''",
                                                                 oDatabase.Parameter("UniqueID", OneRequiredStoredProc("DashboardUniqueID")))

            ' Same lookup against StoredProcs; the first returned column is used as the stored
            ' procedure ID.
            Dim CurrentStoredProcID As Long = oDatabase.SQLExecuteScalar(trn,
                                                                "SELECT * FROM StoredProcs WHERE UniqueID=@UniqueID AND UniqueID <> ''",
                                                                 oDatabase.Parameter("UniqueID", OneRequiredStoredProc("StoredProcUniqueID")))

            Dim DashboardFromOlderVersion As Boolean = False

            If CurrentDashboardID > 0 Then
                ' NULL Migrate counts as 0, so only an explicit non-zero flag makes the dashboard
                ' count as migrated.
                DashboardFromOlderVersion = oDatabase.SQLExecuteScalar(trn,
                                                                "SELECT COALESCE(Migrate, 0) FROM Dashboard WHERE DashboardID=@DashboardID",
                                                                 oDatabase.Parameter("DashboardID", CurrentDashboardID))
            End If

            ' Links of migrated dashboards are left alone, whatever the web list says.
            If DashboardFromOlderVersion = False Then

                If CurrentDashboardID > 0 AndAlso CurrentStoredProcID > 0 Then

                    ' Deleting the pair first and then inserting it keeps one row per stored
                    ' procedure/dashboard pair across repeated syncs.
                    oDatabase.SQLExecuteNonQuery(trn,
                       "DELETE FROM DashboardRequiredStoredProcs WHERE FKStoredProcID=@ID AND FKDashboardID=@DashboardID " &
                       "INSERT INTO DashboardRequiredStoredProcs (FKStoredProcID, FKDashboardID) VALUES (@ID, @DashboardID)",
                       oDatabase.Parameter("ID", CurrentStoredProcID),
                       oDatabase.Parameter("DashboardID", CurrentDashboardID))

                Else
                    ' Reported per row; processing continues with the next web row.
                    Common.PopupError("Dashboard or stored procedure Missing.", "Error")
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Runs in three passes over a tmpMigrationStatus column added to both tables: match and
    ''' update, insert unmatched web rows, delete unmatched local rows. It finishes by replacing
    ''' ViewData.
    ''' </summary>
    Private Sub updateViewsv2(ByVal trn As SqlClient.SqlTransaction, ByVal CustomerName As String, ByVal SerialNo As String, ByVal ProductID As Integer, ByVal ProductVersion As String)

        Logger.DebugOnlyLog(" - updateViewsv2")
        ' Only this product's local views take part, so views of other products are never deleted
        ' here.
        Dim db_views As DataTable = oDatabase.SQLExecuteDataTable(trn, "SELECT * FROM Views WHERE ProductID=@ProductID", oDatabase.Parameter("ProductID", ProductID))
        Dim oDataFromWeb As DataTable = remoteWebService.GetViewsv2(CustomerName, SerialNo, ProductID, ProductVersion)

        ' Later passes treat rows still at NoChange as unmatched, so both tables rely on this
        ' column starting at NoChange.
        CreateMigrationStatusColumn(db_views)
        CreateMigrationStatusColumn(oDataFromWeb)

        Dim sSQL As String = ""

        ' loop through database
        For Each dr As DataRow In db_views.Rows

            ' leaving anything that is migrate or being trimmed therefore set migrateStatus to leave
            If CBool(dr("Migrate")) = False Then

                ' does not have a packID, matching in the web data
                If dr("UniqueID").ToString.Trim = "" Then
                    ' must be a recently created view, where the (auto-generated) uniqueID has not been populated onto the db. In which case check we find a match on the portal (using ID) and if so update the local data.
                    For Each wr As DataRow In oDataFromWeb.Rows
                        ' A local view with no UniqueID is matched to the web row that has the
                        ' same ViewID.
                        If CLng(wr("ViewID")) = CLng(dr("ViewID")) Then

                            ' resolve flawed update where the dr is updated from web-data (containing old date) and the update includes a timestamp update
                            sSQL = ""
                            ' The update is keyed by ViewID and writes the web UniqueID into the
                            ' local row, so the next sync matches this view by UniqueID instead.
                            sSQL &= " UPDATE Views SET " & vbNewLine
                            sSQL &= " ViewName=@ViewName, " & vbNewLine
                            sSQL &= " isCommon=@isCommon, " & vbNewLine
                            sSQL &= " ProductID=@ProductID,  " & vbNewLine
                            sSQL &= " CustomerID=@CustomerID, " & vbNewLine
                            sSQL &= " isCustom=@isCustom, " & vbNewLine
                            sSQL &= " UniqueID=@UniqueID, " & vbNewLine
                            sSQL &= " Migrate=@Migrate, " & vbNewLine
                            sSQL &= " ModifiedTimestamp=@ModifiedTimestamp " & vbNewLine
                            sSQL &= " WHERE ViewID=@ViewID" & vbNewLine

                            ' Migrate is forced to 0, and ModifiedTimestamp is copied from the web
                            ' row rather than set to the current time.
                            oDatabase.SQLExecuteNonQuery(trn, sSQL,
                                                     oDatabase.Parameter("ViewName", wr("ViewName")),
                                                     oDatabase.Parameter("ProductID", wr("ProductID")),
                                                     oDatabase.Parameter("isCommon", wr("isCommon")),
                                                     oDatabase.Parameter("isCustom", wr("isCustom")),
                                                     oDatabase.Parameter("CustomerID", wr("CustomerID")),
                                                     oDatabase.Parameter("UniqueID", wr("UniqueID")),
                                                     oDatabase.Parameter("ModifiedTimestamp", wr("ModifiedTimestamp")),
                                                     oDatabase.Parameter("Migrate", 0),
                                                     oDatabase.Parameter("ViewID", CLng(dr("ViewID"))))

                            ' update migration status
                            wr("tmpMigrationStatus") = MigrationStatus.Updated

                            ' assign the matching status to take ownership of the wr (in case it is not found in the db)
                            dr("tmpMigrationStatus") = MigrationStatus.Updated

                        End If
                    Next
                Else
                    ' must have a packID, matching in the web data
                    For Each wr As DataRow In oDataFromWeb.Rows
                        ' UniqueID match; the local value is compared untrimmed here, while the
                        ' branch test above trimmed it.
                        If wr("UniqueID").ToString = dr("UniqueID").ToString AndAlso dr("UniqueID").ToString <> "" Then

                            sSQL = ""
                            sSQL &= " UPDATE Views SET " & vbNewLine
                            sSQL &= " ViewName=@ViewName, " & vbNewLine
                            sSQL &= " ProductID=@ProductID,  " & vbNewLine
                            sSQL &= " isCommon=@isCommon, " & vbNewLine
                            sSQL &= " isCustom=@isCustom, " & vbNewLine
                            sSQL &= " CustomerID=@CustomerID, " & vbNewLine
                            sSQL &= " UniqueID=@UniqueID, " & vbNewLine
                            sSQL &= " Migrate=@Migrate, " & vbNewLine
                            sSQL &= " ModifiedTimestamp=@ModifiedTimestamp " & vbNewLine
                            ' Keyed by UniqueID, so every Views row carrying that UniqueID is
                            ' updated, not only rows of this product.
                            sSQL &= " WHERE UniqueID=@UniqueID" & vbNewLine

                            oDatabase.SQLExecuteNonQuery(trn, sSQL,
                                                         oDatabase.Parameter("ViewName", wr("ViewName")),
                                                         oDatabase.Parameter("ProductID", wr("ProductID")),
                                                         oDatabase.Parameter("isCommon", wr("isCommon")),
                                                         oDatabase.Parameter("isCustom", wr("isCustom")),
                                                         oDatabase.Parameter("CustomerID", wr("CustomerID")),
                                                         oDatabase.Parameter("ModifiedTimestamp", wr("ModifiedTimestamp")),
                                                         oDatabase.Parameter("Migrate", 0),
                                                         oDatabase.Parameter("UniqueID", dr("UniqueID"))
                                                         )

                            ' update migration status
                            wr("tmpMigrationStatus") = MigrationStatus.Updated

                            ' assign the matching status to take ownership of the wr (in case it is not found in the db)
                            dr("tmpMigrationStatus") = MigrationStatus.Updated

                        End If
                    Next
                End If
            Else

                ' Migrated local views are marked Leave so the delete pass skips them.
                dr("tmpMigrationStatus") = MigrationStatus.Leave

                ' Web rows with the same UniqueID are also marked Leave, so a migrated view is not
                ' inserted again as a new row.
                For Each wr As DataRow In oDataFromWeb.Rows
                    If wr("UniqueID").ToString = dr("UniqueID").ToString AndAlso dr("UniqueID").ToString <> "" Then
                        wr("tmpMigrationStatus") = MigrationStatus.Leave
                    End If
                Next

            End If
        Next

        ' insert the webdata
        For Each drw As DataRow In oDataFromWeb.Rows
            ' Only web rows that no local row claimed are inserted. For example, web A and B with
            ' local A inserts only B.
            If DirectCast(drw("tmpMigrationStatus"), MigrationStatus) = MigrationStatus.NoChange Then

                ' provisionally uses the uniqueID to define if match/no match (but matching not using this)
                Dim lViewID As Long = 0

                sSQL = ""
                sSQL &= " INSERT INTO Views "
                sSQL &= " ("
                sSQL &= "   ViewName,"
                sSQL &= "   ProductID,"
                sSQL &= "   isCommon,"
                sSQL &= "   isCustom,"
                sSQL &= "   CustomerID,"
                sSQL &= "   UniqueID,"
                sSQL &= "   ModifiedTimestamp,"
                sSQL &= "   Migrate"
                sSQL &= " )"
                sSQL &= " VALUES "
                sSQL &= " ("
                sSQL &= "   @ViewName,"
                sSQL &= "   @ProductID,"
                sSQL &= "   @isCommon,"
                sSQL &= "   @isCustom,"
                sSQL &= "   @CustomerID,"
                sSQL &= "   @UniqueID,"
                sSQL &= "   @ModifiedTimestamp,"
                sSQL &= "   @Migrate"
                ' SCOPE_IDENTITY in the same batch returns the identity just generated; it is
                ' narrowed by CInt before being stored in the Long.
                sSQL &= " ) SELECT SCOPE_IDENTITY()"

                lViewID = CInt(oDatabase.SQLExecuteScalar(trn,
                                                    sSQL,
                                                    oDatabase.Parameter("ViewName", drw("ViewName")),
                                                    oDatabase.Parameter("ProductID", drw("ProductID")),
                                                    oDatabase.Parameter("isCommon", drw("isCommon")),
                                                    oDatabase.Parameter("isCustom", drw("isCustom")),
                                                    oDatabase.Parameter("CustomerID", drw("CustomerID")),
                                                    oDatabase.Parameter("ModifiedTimestamp", drw("ModifiedTimestamp")),
                                                    oDatabase.Parameter("Migrate", 0),
                                                    oDatabase.Parameter("UniqueID", drw("UniqueID"))))

                ' The new ID is only logged; views are re-read by product before ViewData is
                ' rebuilt.
                Logger.DebugOnlyLog("    Inserting new view record")
                Logger.DebugOnlyLog("      New ViewID: " & lViewID)
                Logger.DebugOnlyLog("      View UniqueID: " & drw("UniqueID").ToString)

            End If
        Next


        ' remove any obsolete view definitions
        For Each dr As DataRow In db_views.Rows
            ' A local view still at NoChange had no web counterpart and counts as obsolete.
            If DirectCast(dr("tmpMigrationStatus"), MigrationStatus) = MigrationStatus.NoChange Then

                ' Migrated rows are already Leave, so this is a second guard against deleting
                ' them.
                If CBool(dr("Migrate")) = False Then

                    ' The view's ViewData rows and dashboard links are removed along with it, so
                    ' none of them are left pointing at a missing view.
                    oDatabase.SQLExecuteNonQuery(trn, "DELETE FROM Views WHERE ViewID=@ViewID", oDatabase.Parameter("ViewID", dr("ViewID")))
                    oDatabase.SQLExecuteDataTable(trn, "DELETE FROM ViewData WHERE FKViewID=@ViewID", oDatabase.Parameter("ViewID", dr("ViewID")))
                    oDatabase.SQLExecuteDataTable(trn, "DELETE FROM DashboardRequiredViews WHERE FKViewID=@ViewID", oDatabase.Parameter("ViewID", dr("ViewID")))

                End If

            End If
        Next

        ' now all the viewID's are up to date
        Dim dbv1s As DataTable = oDatabase.SQLExecuteDataTable(trn, "SELECT * FROM Views WHERE Migrate=0 AND ProductID=@ProductID", oDatabase.Parameter("ProductID", ProductID))

        ' remove current viewData 
        For Each dr As DataRow In dbv1s.Rows

            ' ViewData is fully replaced for every non-migrated view of the product, including
            ' views inserted above, because the list was re-read after all inserts and deletes.
            oDatabase.SQLExecuteNonQuery(trn, "DELETE FROM ViewData WHERE FKViewID=@ViewID", oDatabase.Parameter("ViewID", dr("ViewID")))

            ' insert the corresponding viewData
            Dim oViewData As DataTable = remoteWebService.GetViewData(CustomerName, SerialNo, ProductID, dr("UniqueID").ToString)

            ' When the service returns Nothing the view is left with no ViewData, because its old
            ' rows were already deleted.
            If IsNothing(oViewData) = False Then
                For Each ddr As DataRow In oViewData.Rows
                    ' One ViewData row is stored for each SQL text and product version that the
                    ' service returns for the view.
                    oDatabase.SQLExecuteNonQuery(trn, "INSERT INTO ViewData (FKViewID, SQL, FKProductVersionID) VALUES (@ViewID, @SQL, @ProductVersionID)", oDatabase.Parameter("ViewID", dr("ViewID")), oDatabase.Parameter("SQL", ddr("SQL").ToString), oDatabase.Parameter("ProductVersionID", ddr("FKProductVersionID")))

                Next
            End If
        Next

    End Sub

End Class
