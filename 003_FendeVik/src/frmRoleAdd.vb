' Creates or edits one row in the Roles table. On OK, the role name is trimmed and validated, then
' checked for duplicates through DoesRoleExist. After that, an UPDATE runs when id is positive, or
' an INSERT when it is zero. After an insert, id holds the new key. DialogResult tells the caller
' whether a save happened.
Imports System.Data.SqlClient

Public Class frmRoleAdd
    Dim oDatabase As Database = Database.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance
    Dim oCustomParameters As CustomParameters = CustomParameters.Instance

    ''' <summary>
    ''' Zero means a new role; a positive value names the existing row to update.
    ''' </summary>
    Dim _id As Int32 = 0
    Public Property id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property
    Private dtCustomParameters As New DataTable


    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        ' Returns Cancel so the caller knows nothing was saved.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' Only trailing spaces are removed, so "Admin  " is stored as "Admin", while leading
        ' spaces stay part of the name.
        txtRole.Text = RTrim(txtRole.Text)
        If Len(txtRole.Text) <= 0 Then
            Common.PopupError("Role must not be blank", "Invalid Role")
            Exit Sub
        End If

        ' Passing _id excludes the role's own row, so keeping an unchanged name while editing is
        ' not reported as a duplicate.
        If DoesRoleExist(txtRole.Text, _id) = True Then
            Common.PopupError("A Role already exists with this name.", "Role already exists")
            Exit Sub
        End If

        Dim oCommand As New SqlCommand()
        oCommand.Connection = oDatabase.DatabaseConnection
        oCommand.CommandType = CommandType.Text


        If _id > 0 Then
            oCommand.CommandText = "UPDATE Roles SET rolename=@rolename, isadmin=@isadmin, isdashcreator=@isdashcreator, isdasheditor=@isdasheditor, isdashdeletor=@isdashdeletor, isdashmigrator=@isdashmigrator WHERE id=@id"
            oCommand.Parameters.AddWithValue("id", _id)
        Else
            oCommand.CommandText = "INSERT INTO Roles (rolename, isadmin, isdashcreator, isdasheditor, isdashdeletor, isdashmigrator) VALUES (@rolename, @isadmin, @isdashcreator, @isdasheditor, @isdashdeletor, @isdashmigrator) SELECT @@IDENTITY"
        End If
        ' These parameters serve both statements; each checkbox is passed as a boolean.
        oCommand.Parameters.AddWithValue("rolename", txtRole.Text)
        oCommand.Parameters.AddWithValue("isadmin", checkeditIsAdmin.Checked)
        oCommand.Parameters.AddWithValue("isDashCreator", CheckEditDashCreator.Checked)
        oCommand.Parameters.AddWithValue("isDashEditor", CheckEditDashEditor.Checked)
        oCommand.Parameters.AddWithValue("isDashDeletor", CheckEditDashDeletor.Checked)
        oCommand.Parameters.AddWithValue("isDashMigrator", CheckEditDashMigrator.Checked)

        If _id > 0 Then
            oCommand.ExecuteNonQuery()
        Else
            ' ExecuteScalar returns the SELECT @@IDENTITY value, so id now holds the new key and a
            ' second OK would update rather than insert again.
            _id = oCommand.ExecuteScalar()
        End If

        Me.DialogResult = DialogResult.OK
    End Sub


    ''' <summary>
    ''' Returns True when a row with the same rolename exists; with ID above zero that row itself is
    ''' skipped, with zero every row counts.
    ''' </summary>
    Private Function DoesRoleExist(ByVal rolename As String, Optional ByVal ID As Integer = 0) As Boolean
        Dim oCommand As New SqlCommand()
        oCommand.Connection = oDatabase.DatabaseConnection
        oCommand.CommandType = CommandType.Text

        If ID > 0 Then
            oCommand.CommandText = "IF EXISTS(SELECT * FROM Roles WHERE rolename=@rolename AND id<>@id) SELECT '1' ELSE SELECT '0'"
            oCommand.Parameters.AddWithValue("id", ID)
        Else
            oCommand.CommandText = "IF EXISTS(SELECT * FROM Roles WHERE rolename=@rolename) SELECT '1' ELSE SELECT '0'"
        End If
        oCommand.Parameters.AddWithValue("rolename", rolename)

        Dim dr As Object = oCommand.ExecuteScalar
        ' The query yields '1' or '0' as text, so the result is compared as a string.
        If dr.ToString = "1" Then
            Return True
        End If

        Return False
    End Function

    Private Sub txtPasswordConfirmation_EditValueChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub frmLoginAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
