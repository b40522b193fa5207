' Lists the rows of the Users table in a grid when the form loads, then opens a permissions dialog
' for the chosen user, either for dashboards or for reports. Both button handlers read the row's
' id and isadmin columns and warn when the user is an admin. They pass the user id and the
' business system type from the shared BusSysDatabase instance to frmPermissions and show it
' modally.
Imports System.Data.SqlClient

Public Class frmPermissionManagement

    Dim odatabase As Database = Database.Instance
    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub LoadUsers()
        Dim sSql As String
        Dim oAdapter As SqlDataAdapter
        Dim oDatatable As DataTable
        sSql = "SELECT * FROM Users"
        oAdapter = New SqlDataAdapter(sSql, odatabase.DatabaseConnection)
        oDatatable = New DataTable

        oAdapter.Fill(oDatatable)

        gcLogins.DataSource = oDatatable

        oDatatable.Dispose()
        oAdapter.Dispose()
    End Sub
    Private Sub frmPermissionManagement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadUsers()

    End Sub

    Private Sub cmdDashboardPermissions_Click(sender As Object, e As EventArgs) Handles cmdDashboardPermissions.Click
        Dim frmDash As frmPermissions
        Dim drUser As DataRow
        Dim iFocusedRow As Int32

        ' A negative handle means no data row has focus, and the row must also be selected, so
        ' focus alone does not pick a user.
        iFocusedRow = gvLogins.FocusedRowHandle

        If iFocusedRow >= 0 And gvLogins.IsRowSelected(iFocusedRow) Then
            drUser = gvLogins.GetDataRow(iFocusedRow)

            If CBool(drUser("isadmin")) Then
                PopupInfo("Note: Admin logins will always be able to view dashboards regardless of permissions set up here.", "Admin user Permissions")
            End If

            frmDash = New frmPermissions(frmPermissions.PermissionType.Users)
            frmDash.UserID = CInt(drUser("id"))
            frmDash.ProductID = oBusSysDatabase.BusinessSystemType
            ' ShowDialog blocks until the dialog closes, so Dispose runs only after permissions
            ' are edited.
            frmDash.ShowDialog()
            frmDash.Dispose()
        Else
            PopupError("You havent selected a user.", "Error")
        End If

    End Sub


    Private Sub cmdReportPermissions_Click(sender As Object, e As EventArgs) Handles cmdReportPermissions.Click
        Dim frmDash As frmPermissions
        Dim drUser As DataRow
        Dim iFocusedRow As Int32

        iFocusedRow = gvLogins.FocusedRowHandle

        If iFocusedRow >= 0 And gvLogins.IsRowSelected(iFocusedRow) Then
            drUser = gvLogins.GetDataRow(iFocusedRow)

            If CBool(drUser("isadmin")) Then
                PopupInfo("Note: Admin logins will always be able to view reports regardless of permissions set up here.", "Admin user Permissions")
            End If

            frmDash = New frmPermissions(frmPermissions.PermissionType.Users)
            frmDash.UserID = CInt(drUser("id"))
            frmDash.ProductID = oBusSysDatabase.BusinessSystemType
            ' This flag is the only difference from the dashboard handler; it reuses the same
            ' dialog for report permissions.
            frmDash.isReport = True
            frmDash.ShowDialog()
            frmDash.Dispose()
        Else
            PopupError("You havent selected a user.", "Error")
        End If

    End Sub
End Class
