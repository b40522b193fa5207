''' <summary>
''' Lets the user tick which dashboards or reports of one product a single user or role may open,
''' and saves those choices. The constructor fixes the mode (user or role), and the caller sets
''' UserID, RoleID, ProductID and isReport before the form loads. Load picks one of three queries,
''' fills dtPermissions and binds it to the grid, where the ticks are edited in place. OK deletes
''' the subject's existing permissions for the product and inserts one row per grid row in a single
''' transaction. Cancel closes the form without writing anything.
''' </summary>
Public Class frmPermissions
  Inherits DevExpress.XtraEditors.XtraForm

  ''' <summary>
  ''' Chooses whether permissions are keyed by role or by user; isReport is only consulted in Users
  ''' mode, so roles always work on dashboards.
  ''' </summary>
  Public Enum PermissionType
    Users
    Roles
  End Enum

  ''' <summary>
  ''' One row per dashboard or report of the product, filled on load and read back row by row on OK.
  ''' </summary>
  Private dtPermissions As New DataTable
  Private oDatabase As Database = Database.Instance

  ''' <summary>
  ''' Load reads these once to build the grid, and OK reads them again to scope the delete and the
  ''' inserts, so they should not change while the form is open.
  ''' </summary>
  Property UserID As Integer = 0
  Property RoleID As Integer = 0
  Property ProductID As Integer = 0
  Property isReport As Boolean = False

  Private _PermissionType As PermissionType

  ''' <summary>
  ''' Mode defaults to Users when the caller passes nothing.
  ''' </summary>
  Public Sub New(Optional ByVal oPermissionType As PermissionType = PermissionType.Users)
    InitializeComponent()
    Me._PermissionType = oPermissionType
  End Sub

  Private Sub gcPermissions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles gcPermissions.Click

  End Sub

  Private Sub frmPermissions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Dim strSQL = ""
    ' Each query left-joins the permission table on the chosen subject, so every item of the
    ' product is listed even without a stored permission; ISNULL then shows such an item as
    ' Allowed = 0, e.g. a dashboard with no row for role 5 appears unticked.
    If Me._PermissionType = PermissionType.Roles Then
      strSQL += "SELECT RTRIM(C.CategoryName) AS CategoryName, D.DashboardID AS FKDashboardID, RTRIM(D.DashboardName) AS DashboardName, ISNULL(DP.Allowed, 0) AS Allowed FROM Dashboard D" & vbCrLf
      strSQL += "LEFT JOIN Category C ON C.CategoryID = D.CategoryID" & vbCrLf
      strSQL += "LEFT JOIN DashboardPermissions DP ON DP.FKDashboardID=D.DashboardID AND DP.roleid=@RoleID" & vbCrLf
      strSQL += "WHERE D.ProductID=@ProductID" & vbCrLf
      strSQL += "ORDER BY C.CategoryName, D.DashboardName" & vbCrLf
      ' The name column is rebound per query, so its FieldName must match the alias selected
      ' above.
      Me.GridColumn2.Caption = "Dashboard"
      Me.GridColumn2.FieldName = "DashboardName"
      Me.Text += " - Dashboards"
    Else
      If isReport Then
        strSQL += "SELECT RTRIM(C.CategoryName) AS CategoryName, R.ReportID AS FKReportID, RTRIM(R.ReportName) AS ReportName, ISNULL(RP.Allowed, 0) AS Allowed FROM Report R" & vbCrLf
        strSQL += "LEFT JOIN Category C ON C.CategoryID = R.CategoryID" & vbCrLf
        strSQL += "LEFT JOIN ReportPermissions RP ON RP.FKReportID=R.ReportID AND RP.UserID=@UserID" & vbCrLf
        strSQL += "WHERE R.ProductID=@ProductID" & vbCrLf
        strSQL += "ORDER BY C.CategoryName, R.ReportName" & vbCrLf
        Me.GridColumn2.Caption = "Report"
        Me.GridColumn2.FieldName = "ReportName"
        Me.Text += " - Reports"
      Else
        strSQL += "SELECT RTRIM(C.CategoryName) AS CategoryName, D.DashboardID AS FKDashboardID, RTRIM(D.DashboardName) AS DashboardName, ISNULL(DP.Allowed, 0) AS Allowed FROM Dashboard D" & vbCrLf
        strSQL += "LEFT JOIN Category C ON C.CategoryID = D.CategoryID" & vbCrLf
        strSQL += "LEFT JOIN DashboardPermissions DP ON DP.FKDashboardID=D.DashboardID AND DP.UserID=@UserID" & vbCrLf
        strSQL += "WHERE D.ProductID=@ProductID" & vbCrLf
        strSQL += "ORDER BY C.CategoryName, D.DashboardName" & vbCrLf
        Me.GridColumn2.Caption = "Dashboard"
        Me.GridColumn2.FieldName = "DashboardName"
        Me.Text += " - Dashboards"
      End If
    End If
    ' RoleID and UserID are both always supplied, but each query text refers to only the one its
    ' branch needs.
    Dim daPermissions As New SqlClient.SqlDataAdapter(strSQL, oDatabase.DatabaseConnection)
    daPermissions.SelectCommand.Parameters.AddWithValue("RoleID", Me.RoleID)
    daPermissions.SelectCommand.Parameters.AddWithValue("UserID", Me.UserID)
    daPermissions.SelectCommand.Parameters.AddWithValue("ProductID", Me.ProductID)
    daPermissions.Fill(Me.dtPermissions)
    Me.gcPermissions.DataSource = Me.dtPermissions
  End Sub

  Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
    ' Commits any pending grid edits into the table's row values before they are read in the loop
    ' below.
    Me.dtPermissions.AcceptChanges()

    ' The delete and all inserts run in this one transaction, so a failure part-way rolls back to
    ' the permissions stored before.
    Dim transaction As SqlClient.SqlTransaction = oDatabase.DatabaseConnection.BeginTransaction()

    Try

      Dim cmdDeletePermissions As New SqlClient.SqlCommand
      cmdDeletePermissions.Connection = oDatabase.DatabaseConnection
      cmdDeletePermissions.Transaction = transaction
      cmdDeletePermissions.CommandType = CommandType.Text
      If Me._PermissionType = PermissionType.Roles Then
        ' The subquery limits the delete to items of the current product, so the subject's
        ' permissions for other products are kept.
        cmdDeletePermissions.CommandText = "DELETE FROM DashboardPermissions WHERE roleid=@roleid AND FKDashboardID IN (SELECT DashboardID FROM Dashboard WHERE ProductID=@ProductID)"
        cmdDeletePermissions.Parameters.AddWithValue("roleid", Me.RoleID)
      Else
        If Me.isReport Then
          cmdDeletePermissions.CommandText = "DELETE FROM ReportPermissions WHERE UserID=@UserID AND FKReportID IN (SELECT ReportID FROM Report WHERE ProductID=@ProductID)"
        Else
          cmdDeletePermissions.CommandText = "DELETE FROM DashboardPermissions WHERE UserID=@UserID AND FKDashboardID IN (SELECT DashboardID FROM Dashboard WHERE ProductID=@ProductID)"
        End If
        cmdDeletePermissions.Parameters.AddWithValue("UserID", Me.UserID)
      End If
      cmdDeletePermissions.Parameters.AddWithValue("ProductID", Me.ProductID)
      cmdDeletePermissions.ExecuteNonQuery()
      cmdDeletePermissions.Dispose()

      ' Every row is inserted, ticked or not, so after a save the subject has one stored row per
      ' listed item, including explicit Allowed = 0 rows.
      For Each Row As DataRow In Me.dtPermissions.Rows
        Dim cmdInsertPermissions As New SqlClient.SqlCommand
        cmdInsertPermissions.Connection = oDatabase.DatabaseConnection
        cmdInsertPermissions.Transaction = transaction
        cmdInsertPermissions.CommandType = CommandType.Text
        If Me._PermissionType = PermissionType.Roles Then
          ' Role rows store a fixed UserID of 0 alongside the role.
          cmdInsertPermissions.CommandText = "INSERT INTO DashboardPermissions (FKDashboardID, roleid, Allowed, UserID) VALUES (@FKDashboardID, @roleid, @Allowed, 0)"
          cmdInsertPermissions.Parameters.AddWithValue("FKDashboardID", Row("FKDashboardID"))
          cmdInsertPermissions.Parameters.AddWithValue("roleid", Me.RoleID)
        Else
          If Me.isReport Then
            cmdInsertPermissions.CommandText = "INSERT INTO ReportPermissions (FKReportID, UserID, Allowed) VALUES (@FKReportID, @UserID, @Allowed)"
            cmdInsertPermissions.Parameters.AddWithValue("FKReportID", Row("FKReportID"))
          Else
            cmdInsertPermissions.CommandText = "INSERT INTO DashboardPermissions (FKDashboardID, UserID, Allowed) VALUES (@FKDashboardID, @UserID, @Allowed)"
            cmdInsertPermissions.Parameters.AddWithValue("FKDashboardID", Row("FKDashboardID"))
          End If
          cmdInsertPermissions.Parameters.AddWithValue("UserID", Me.UserID)
        End If
        cmdInsertPermissions.Parameters.AddWithValue("Allowed", Row("Allowed"))
        cmdInsertPermissions.ExecuteNonQuery()
        cmdInsertPermissions.Dispose()
      Next

      ' DialogResult becomes OK only after the commit, so the caller sees OK only on a successful
      ' save; on error the form stays open with a message.
      transaction.Commit()
      Me.DialogResult = Windows.Forms.DialogResult.OK
    Catch ex As Exception
      transaction.Rollback()
      PopupError(ex.Message, "Error saving to database")
    End Try

    transaction.Dispose()

  End Sub

  Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
    ' Nothing has been written yet, so cancelling discards all grid edits.
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
  End Sub

End Class
