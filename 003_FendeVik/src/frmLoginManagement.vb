Imports System.Data.SqlClient

''' <summary>
''' Lists every login in a grid and opens the add/edit dialog or deletes a login, reloading the grid
''' after any change so it matches the database.
''' </summary>
Public Class frmLoginManagement

    ''' <summary>
    ''' Every query in this form runs on the one connection held by the shared Database instance.
    ''' </summary>
    Private oDatabase As Database = Database.Instance

    Private Sub frmLoginManagement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadUsers()
    End Sub

    ''' <summary>
    ''' The LEFT OUTER JOIN keeps users with no role; for them roleid and the aliased role columns
    ''' come back as DBNull.
    ''' </summary>
    Private Sub LoadUsers()
        Dim sql As String = "SELECT Users.id, Users.username, Users.password, Users.isadmin, Users.isDashCreator, Users.isDashEditor, Users.isDashDeletor, Users.isDashMigrator, Users.displayname, Users.roleid, Roles.rolename, Roles.isadmin AS roleisadmin, Roles.isDashCreator as roleisdashcreator, Roles.isDashEditor as roleisdasheditor, Roles.isDashDeletor as roleisdashdeletor FROM Users LEFT OUTER JOIN Roles ON Users.roleid = Roles.id"

        Dim da As New SqlDataAdapter(sql, oDatabase.DatabaseConnection)
        Dim dt As New DataTable
        da.Fill(dt)
        ' The grid is rebound to a fresh table on each call, so any earlier selection or focus is
        ' not kept.
        gcLogins.DataSource = dt
        dt.Dispose()
        da.Dispose()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        ' Setting DialogResult on a form shown with ShowDialog closes it, so no explicit Close
        ' call is needed.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Dim oAdd As New frmLoginAdd()
        ' The grid is reloaded only when the dialog reports OK, so a cancelled add leaves the grid
        ' untouched.
        If oAdd.ShowDialog = Windows.Forms.DialogResult.OK Then
            LoadUsers()
        End If
        oAdd.Dispose()
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Dim FocusedRow As Integer
        FocusedRow = gvLogins.FocusedRowHandle
        ' A row must be both focused and selected; a focused but unselected row gets the same
        ' error as having no row at all.
        If FocusedRow >= 0 And gvLogins.IsRowSelected(FocusedRow) = True Then
            Dim dr As DataRow
            dr = gvLogins.GetDataRow(FocusedRow)

            Dim oEdit As New frmLoginAdd()
            oEdit.id = dr("id")
            oEdit.txtUsername.Text = dr("username")
            ' The check is case-insensitive, so "admin" or "Admin" also locks the username and
            ' admin flag and cannot be renamed or demoted here.
            If oEdit.txtUsername.Text.ToUpper = "ADMIN" Then
                oEdit.txtUsername.Enabled = False
                oEdit.checkeditIsAdmin.Enabled = False
            End If
            oEdit.txtDisplayName.Text = dr("displayname")
            ' The stored value is decrypted to prefill the dialog, and the confirmation gets the
            ' same text so both fields start out equal.
            oEdit.txtPassword.Text = Encryption.Decrypt_Login(dr("password"))
            oEdit.txtPasswordConfirmation.Text = oEdit.txtPassword.Text

            oEdit.checkeditIsAdmin.Checked = dr("isadmin")
            oEdit.CheckEditDashCreator.Checked = dr("isdashcreator")
            oEdit.CheckEditDashEditor.Checked = dr("isdasheditor")
            oEdit.CheckEditDashDeletor.Checked = dr("isdashdeletor")
            oEdit.CheckEditDashMigrator.Checked = dr("isdashmigrator")
            ' For a user with no role the dropdown keeps its default value, since DBNull cannot be
            ' cast with CInt.
            If Not IsDBNull(dr("roleid")) Then
                oEdit.txtRoleDD.EditValue = CInt(dr("roleid"))
            End If

            If oEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
                LoadUsers()
            End If

            oEdit.Dispose()
        Else
            PopupError("You havent selected a user.", "Error")
        End If
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Dim FocusedRow As Integer
        FocusedRow = gvLogins.FocusedRowHandle
        If FocusedRow >= 0 And gvLogins.IsRowSelected(FocusedRow) = True Then
            Dim dr As DataRow
            dr = gvLogins.GetDataRow(FocusedRow)

            ' This uses the same case-insensitive ADMIN rule as editing, so that login can never
            ' be deleted from this form.
            If CType(dr("username"), String).ToUpper = "ADMIN" Then
                PopupInfo("Unable to delete the admin login.", "Unable to delete")
            Else
                If MsgBox("Are you sure you want to delete the user '" & CStr(dr("displayname")) & "' ?", MsgBoxStyle.YesNo, "Delete confirmation") = MsgBoxResult.Yes Then
                    ' The user row is deleted first, then that user's dashboard favourites and
                    ' dashboard permissions, each keyed by the same id.
                    Dim cmd As New SqlCommand
                    cmd.Connection = oDatabase.DatabaseConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = "DELETE FROM Users WHERE id=@id"
                    cmd.Parameters.AddWithValue("id", CInt(dr("id")))
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()

                    'delete their dashboard preferences
                    oDatabase.SQLExecuteNonQuery("DELETE FROM DashboardFavorites WHERE FKUserID=@UserID", oDatabase.Parameter("UserID", CInt(dr("id"))))

                    'delete their dashboard permissions
                    oDatabase.SQLExecuteNonQuery("DELETE FROM DashboardPermissions WHERE UserID=@UserID", oDatabase.Parameter("UserID", CInt(dr("id"))))

                    ' The grid is reloaded only after all three deletes have run, so the deleted
                    ' user drops out of the list.
                    LoadUsers()
                End If
            End If
        Else
            PopupError("You havent selected a user.", "Error")
        End If
    End Sub

    Private Sub gcLogins_Click(sender As Object, e As EventArgs) Handles gcLogins.Click

    End Sub
End Class
