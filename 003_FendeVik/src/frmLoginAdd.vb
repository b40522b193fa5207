' Adds or edits a user login together with its custom parameters. On load, the grid is bound to
' the custom parameter table for the current id, and the role dropdown is filled with a leading
' "None" entry. On OK, the inputs are validated and the username is checked against other users.
' An UPDATE then runs when the id is above zero, or an INSERT that returns the new identity
' otherwise. With an id known, the grid's modified, added and deleted rows are written one by one,
' the table's changes are accepted, and the dialog closes with OK.
Imports FendeVik.Snapshot.Common
Imports FendeVik.Snapshot.Logger
Imports FendeVik.Snapshot.DAC
Imports System.Text.RegularExpressions
Imports System.Linq
Imports System.Data.SqlClient

Public Class frmLoginAdd
    Private oDatabase As Database = Database.Instance
    Private oReportingApp As ReportingApp = ReportingApp.Instance
    Private oCustomParameters As CustomParameters = CustomParameters.Instance

    ''' <summary>
    ''' Zero means a new user. It must be set before the form loads to edit an existing user,
    ''' because Load reads custom parameters for it. After an insert it holds the new row's id.
    ''' </summary>
    Private _id As Integer = 0
    ''' <summary>
    ''' Bound to the parameters grid; the row states the grid leaves here decide which rows are
    ''' updated, inserted or removed on OK.
    ''' </summary>
    Private dtCustomParameters As New DataTable()

    Public Property id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim sSQL As String = ""

        'trim input of spaces at the back
        txtUsername.Text = RTrim(txtUsername.Text)

        ' A username of only spaces becomes empty after the trim and is rejected here. The display
        ' name is not trimmed, so spaces alone pass its check.
        If Len(txtUsername.Text) <= 0 Then
            Common.PopupError("Username must not be blank", "Invalid Username")
            Exit Sub
        End If

        If Len(txtDisplayName.Text) <= 0 Then
            Common.PopupError("Display Name must not be blank", "Invalid Display Name")
            Exit Sub
        End If

        ' Counts characters only: "abcd" fails and "abcde" passes.
        If Len(txtPassword.Text) < 5 Then
            Common.PopupError("Passwords must be a minimum of 5 characters.", "Password Length")
            Exit Sub
        End If

        If txtPassword.Text <> txtPasswordConfirmation.Text Then
            Common.PopupError("Passwords dont match.", "Passwords dont match")
            Exit Sub
        End If

        ' Passing _id excludes the user being edited, so re-saving with an unchanged username is
        ' not treated as a clash.
        If DoesUserExist(txtUsername.Text, _id) = True Then
            Common.PopupError("A user already exist with this username.", "User already exists")
            Exit Sub
        End If

        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = oDatabase.DatabaseConnection
        sqlCmd.CommandType = CommandType.Text

        If _id > 0 Then

            sSQL = "UPDATE Users SET username=@username, displayname=@displayname, password=@password, "
            sSQL += "isadmin=@isadmin, roleid=@roleid, isDashCreator=@isDashCreator, isDashEditor=@isDashEditor, "
            sSQL += " isDashDeletor=@isDashDeletor, isDashMigrator=@isDashMigrator WHERE id=@id"

            sqlCmd.CommandText = sSQL
            sqlCmd.Parameters.AddWithValue("id", _id)

        Else

            ' The trailing SELECT @@IDENTITY makes ExecuteScalar below return the id of the
            ' inserted row.
            sqlCmd.CommandText = "INSERT INTO Users (username, displayname, password, isadmin, isdashcreator, isdasheditor, isdashdeletor, isdashmigrator, roleid) VALUES (@username, @displayname, @password, @isadmin, @isdashcreator, @isdasheditor, @isdashdeletor, @isdashmigrator, @roleid) SELECT @@IDENTITY"

        End If
        sqlCmd.Parameters.AddWithValue("username", txtUsername.Text)
        sqlCmd.Parameters.AddWithValue("displayname", txtDisplayName.Text)
        ' The column receives the output of Encrypt_Login, not the typed text. On edit the
        ' password is rewritten on every save, so the fields must always be filled in.
        sqlCmd.Parameters.AddWithValue("password", Encryption.Encrypt_Login(txtPassword.Text))
        sqlCmd.Parameters.AddWithValue("isadmin", checkeditIsAdmin.Checked)
        sqlCmd.Parameters.AddWithValue("isDashCreator", CheckEditDashCreator.Checked)
        sqlCmd.Parameters.AddWithValue("isDashEditor", CheckEditDashEditor.Checked)
        sqlCmd.Parameters.AddWithValue("isDashDeletor", CheckEditDashDeletor.Checked)
        sqlCmd.Parameters.AddWithValue("isDashMigrator", CheckEditDashMigrator.Checked)
        ' An empty dropdown yields Nothing, which is sent as role 0, the same id as the "None"
        ' entry.
        sqlCmd.Parameters.AddWithValue("roleid", If(txtRoleDD.EditValue, CObj(0)))

        If _id > 0 Then
            sqlCmd.ExecuteNonQuery()
        Else
            ' From here _id is the new user's id, so the custom parameters below are linked to it.
            _id = CInt(sqlCmd.ExecuteScalar())
        End If

        If _id > 0 Then

            'Loop through all custom parameters
            If Not IsNothing(dtCustomParameters.GetChanges(DataRowState.Modified)) Then
                For Each updatedRow As DataRow In dtCustomParameters.GetChanges(DataRowState.Modified).Rows

                    'Create or modify child class
                    Dim customParameter As New CustomParameter(CInt(updatedRow("id")))
                    customParameter.UserID = _id
                    customParameter.ParameterName = updatedRow("ParameterName").ToString
                    customParameter.ParameterValue = updatedRow("ParameterValue").ToString

                    customParameter.SaveToDB()

                Next
            End If

            If Not IsNothing(dtCustomParameters.GetChanges(DataRowState.Added)) Then
                For Each insertedRow As DataRow In dtCustomParameters.GetChanges(DataRowState.Added).Rows

                    'Create or modify child class
                    Dim customParamter As New CustomParameter()
                    customParamter.UserID = _id
                    customParamter.ParameterName = insertedRow("ParameterName").ToString
                    customParamter.ParameterValue = insertedRow("ParameterValue").ToString

                    customParamter.SaveToDB()

                Next
            End If

            If Not IsNothing(dtCustomParameters.GetChanges(DataRowState.Deleted)) Then
                For Each deletedRow As DataRow In dtCustomParameters.GetChanges(DataRowState.Deleted).Rows

                    ' Deleted rows expose only their original values, so the id is read with
                    ' DataRowVersion.Original.
                    oCustomParameters.RemoveCustomParameter(CInt(deletedRow("ID", DataRowVersion.Original)), _id)

                Next
            End If

            ' Resets every row to Unchanged so a second OK on the same form does not save or
            ' remove the same rows again.
            dtCustomParameters.AcceptChanges()
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK


    End Sub

    ''' <summary>
    ''' Returns True when the username is taken. With ID above zero, that row is excluded: when
    ''' editing user 7 named "ann", only other users named "ann" with id other than 7 count.
    ''' </summary>
    Private Function DoesUserExist(ByVal username As String, Optional ByVal ID As Integer = 0) As Boolean
        Dim sSQL As String = ""

        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = oDatabase.DatabaseConnection
        sqlCmd.CommandType = CommandType.Text

        If ID > 0 Then
            sSQL = "IF EXISTS(SELECT * FROM Users WHERE username=@username AND id<>@id) SELECT '1' ELSE SELECT '0'"
            sqlCmd.CommandText = sSQL
            sqlCmd.Parameters.AddWithValue("id", ID)
        Else
            sSQL = "IF EXISTS(SELECT * FROM Users WHERE username=@username) SELECT '1' ELSE SELECT '0'"
            sqlCmd.CommandText = sSQL
        End If
        sqlCmd.Parameters.AddWithValue("username", username)
        ' The batch returns the string '1' or '0', so the result is compared as text.
        If sqlCmd.ExecuteScalar.ToString = "1" Then
            'User exist
            Return True
        End If

        Return False
    End Function

    Private Sub LoadRolesIntoDropdown()
        ' The union adds a row with id 0 named "None" whose empty SortOrder sorts ahead of any
        ' non-empty role name, so it is listed first.
        Dim query As String = "select id, rolename as [Role Name] from (select 0 as id, 'None' as rolename,  '' as SortOrder union all SELECT id,rolename, rolename FROM roles) r order by sortorder asc"
        Dim Sda As New SqlDataAdapter(query, oDatabase.DatabaseConnection)
        Dim Dt As New DataTable()
        Sda.Fill(Dt)
        txtRoleDD.Properties.DataSource = Dt
        txtRoleDD.Properties.PopulateColumns()

        ' Hides the id column so the dropdown shows only role names.
        txtRoleDD.Properties.Columns("id").Visible = False
        Dt.Dispose()
        Sda.Dispose()
    End Sub

    Private Sub txtPasswordConfirmation_EditValueChanged(sender As Object, e As EventArgs) Handles txtPasswordConfirmation.EditValueChanged
    End Sub

    Private Sub frmLoginAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim customParameters As New CustomParameters()

        ' Relies on id having been set before the form is shown; with 0 it loads the list for a
        ' new user.
        dtCustomParameters = customParameters.LoadCustomParameterList(_id)
        gcParameters.DataSource = dtCustomParameters

        LoadRolesIntoDropdown()

    End Sub
End Class
