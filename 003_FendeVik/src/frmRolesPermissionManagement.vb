' A form that lists every row of the Roles table in a grid and lets the user add, edit or delete a
' role, or open the dashboard or report permission editor for it. Each handler that acts on a role
' reads the grid's focused row and passes its id and flags into a modal dialog. After an add, edit
' or delete is confirmed, the grid is refilled from the database. Database access goes through two
' shared instances: one gives the connection and query helpers, the other gives the business
' system type used as the product id.
Imports System.Data.SqlClient


Public Class frmRolesPermissionManagement

    ''' <summary>
    ''' Shared instance whose connection serves the adapter, the command and the helper calls on
    ''' this form.
    ''' </summary>
    Private odatabase As Database = Database.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance


    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Setting DialogResult on a form shown modally closes it and reports Cancel to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub LoadRoles()
        ' The columns read later (id, rolename, isadmin and the dashboard flags) come from this
        ' SELECT *, so renaming a column in Roles breaks those lookups.
        Dim sSQL As String = "SELECT * FROM Roles"
        Dim oDataAdaptor As New SqlDataAdapter(sSQL, odatabase.DatabaseConnection)
        Dim otable As New DataTable
        oDataAdaptor.Fill(otable)
        gcRoles.DataSource = otable
        otable.Dispose()
        oDataAdaptor.Dispose()

    End Sub

    Private Sub frmRolesPermissionManagement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadRoles()
    End Sub

    ' set permissions
    Private Sub cmdDashboardPermissions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDashboardPermissions.Click
        Dim focusedRowHandle As Integer = Me.gvRoles.FocusedRowHandle
        ' A negative handle is rejected, and the row must also be selected, not just focused;
        ' otherwise an error is shown and no dialog opens.
        If focusedRowHandle >= 0 And gvRoles.IsRowSelected(focusedRowHandle) Then
            Dim row As DataRow = Me.gvRoles.GetDataRow(focusedRowHandle)
            ' The admin flag only adds an informational note; the permission dialog still opens
            ' for admin roles.
            If CBool(row("isadmin")) Then
                Common.PopupInfo("Note: Admin roles will always be able to view dashboards regardless of permissions set up here.", "Admin role Permissions")
            End If
            Dim v As New frmPermissions(frmPermissions.PermissionType.Roles)
            v.RoleID = CInt(row("id"))
            ' The business system type is converted to its integer value and passed as the product
            ' id.
            v.ProductID = CInt(oBusSysDatabase.BusinessSystemType)
            v.ShowDialog()
            v.Dispose()
        Else
            Common.PopupError("You havent selected a role.", "Error")
        End If
    End Sub
    Private Sub cmdReportPermissions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReportPermissions.Click
        Dim focusedRowHandle As Integer = Me.gvRoles.FocusedRowHandle
        If focusedRowHandle >= 0 And gvRoles.IsRowSelected(focusedRowHandle) Then
            Dim row As DataRow = Me.gvRoles.GetDataRow(focusedRowHandle)
            If CBool(row("isadmin")) Then
                Common.PopupInfo("Note: Admin logins will always be able to view reports regardless of permissions set up here.", _
                "Admin user Permissions")
            End If
            Dim v As New frmPermissions(frmPermissions.PermissionType.Roles)
            v.RoleID = CInt(row("id"))
            v.ProductID = CInt(oBusSysDatabase.BusinessSystemType)
            ' This flag is the only difference from the dashboard handler, so the same dialog
            ' edits report permissions instead.
            v.isReport = True
            v.ShowDialog()
            v.Dispose()
        Else
            Common.PopupError("You havent selected a user.", "Error")
        End If


    End Sub
    Private Sub cmdAddNewRole_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddNewRole.Click
        Dim v As New frmRoleAdd
        ' The grid is refilled only on OK, so a cancelled add leaves it as it was.
        If v.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LoadRoles()
        End If
        v.Dispose()
    End Sub

    Private Sub cmdEditRole_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEditRole.Click
        Dim focusedRowHandle As Integer = Me.gvRoles.FocusedRowHandle
        If focusedRowHandle >= 0 And gvRoles.IsRowSelected(focusedRowHandle) Then
            Dim row As DataRow = Me.gvRoles.GetDataRow(focusedRowHandle)
            Dim v As New frmRoleAdd
            ' Setting the id, and filling the fields from the row, opens the dialog on an existing
            ' role. CBool raises an error if any flag column holds a null.
            v.id = CInt(row("id"))
            v.txtRole.Text = CStr(row("ROLENAME"))
            v.checkeditIsAdmin.Checked = CBool(row("isadmin"))
            v.CheckEditDashCreator.Checked = CBool(row("isdashcreator"))
            v.CheckEditDashEditor.Checked = CBool(row("isdasheditor"))
            v.CheckEditDashDeletor.Checked = CBool(row("isdashdeletor"))
            v.CheckEditDashMigrator.Checked = CBool(row("isdashmigrator"))

            If v.ShowDialog() = Windows.Forms.DialogResult.OK Then
                LoadRoles()
            End If
            v.Dispose()
        Else
            Common.PopupError("You havent selected a role.", "Error")
        End If
    End Sub

    Private Sub cmdDeleteRole_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteRole.Click
        Dim focusedRowHandle As Integer = Me.gvRoles.FocusedRowHandle
        If focusedRowHandle >= 0 And gvRoles.IsRowSelected(focusedRowHandle) Then
            Dim row As DataRow = Me.gvRoles.GetDataRow(focusedRowHandle)
            Dim message As String = "Are you sure you want to delete the role '" & CStr(row("rolename")) & "' ?"
            ' Nothing is deleted unless the user answers Yes.
            If MsgBox(message, MsgBoxStyle.YesNo, "Delete confirmation") = MsgBoxResult.Yes Then
                Dim command As New SqlCommand
                command.Connection = odatabase.DatabaseConnection
                command.CommandType = CommandType.Text
                command.CommandText = "DELETE FROM Roles WHERE id=@id"
                ' The role is deleted by a parameterised id rather than by name.
                command.Parameters.AddWithValue("id", CInt(row("id")))
                command.ExecuteNonQuery()
                command.Dispose()
                ' delete associated permissions
                odatabase.SQLExecuteNonQuery("DELETE FROM DashboardPermissions WHERE roleid=@roleid", odatabase.Parameter("roleid", CInt(row("id"))))

                ' Clear the roleid from any users that have it
                odatabase.SQLExecuteNonQuery("Update Users set roleid = null WHERE roleid=@roleid", odatabase.Parameter("roleid", CInt(row("id"))))

                ' The role row, its dashboard permissions and users' role links are removed in
                ' turn before the reload. The id can still be read after the first delete because
                ' the row belongs to the in-memory table.
                LoadRoles()
            End If
        Else
            Common.PopupError("You havent selected a role.", "Error")
        End If

    End Sub
End Class
