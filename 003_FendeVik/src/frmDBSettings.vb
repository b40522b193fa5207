' Lets the user choose a SQL Server, an authentication mode, credentials and a database, tests
' them against the live server, and stores them with SetSetting. On load, the stored values fill
' the controls, and the credential boxes are enabled to match the authentication choice. Saving
' takes three steps: open a server-level connection with no database named, make sure the named
' database exists (offering to create it), then require its System table to mark it as a snapshot
' or reporting database. Only after all three does it write the settings and close with OK. The
' server dropdown is enumerated once per form, and the database dropdown is re-queried on every
' popup using the current fields.
Imports System.Data.SqlClient
Imports System.IO
Public Class frmDBSettings

    ''' <summary>
    ''' Shared Database instance, used here only to build connection strings from the form's current
    ''' field values.
    ''' </summary>
    Dim odatabase As Database = Database.Instance

    Private Sub btnSaveAndClose_Click(sender As Object, e As EventArgs) Handles btnSaveAndClose.Click

        ''save to settings file


        Dim strSQLErr As String = ""

        ' Trailing spaces are trimmed before any check, so the name that is validated is also the
        ' name that is saved; leading spaces are kept.
        cbeSQLDatabaseName.Text = RTrim(cbeSQLDatabaseName.Text)
        cbeSQLServerAddress.Text = RTrim(cbeSQLServerAddress.Text)

        ' The connection test names no database, so a database that does not exist yet cannot fail
        ' the server check.
        If isValidDatabaseConnection(strSQLErr) Then


            ' databaseExists also returns False on any query error, so a failed lookup leads to
            ' the create prompt too.
            If (databaseExists(cbeSQLDatabaseName.Text) = False) Then
                Dim Result As DialogResult = Popup("Database '" & cbeSQLDatabaseName.Text & "' doesnt exist." & vbCrLf & "Do you want to create this database?", "Database doesnt exist", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If Result = Windows.Forms.DialogResult.Yes Then
                    ' CreateDB gets a server-level connection string and the name separately,
                    ' because a database that does not exist yet cannot be the connection's
                    ' target.
                    If DatabaseUpgrade.CreateDB(odatabase.BuildConnectionString(cbeSQLServerAddress.Text, "", rgSQLAuth.EditValue, txtSQLUsername.Text, txtSQLPassword.Text), cbeSQLDatabaseName.Text) = True Then
                        PopupInfo("Database created successfully", "Database created successfully")
                    Else
                        ' A failed creation leaves the dialog open with nothing saved.
                        Exit Sub
                    End If
                Else
                    ' Declining to create also leaves the dialog open with nothing saved.
                    Exit Sub
                End If

            End If

            ' Reached only when the database exists or was just created; it passes only if its
            ' System table holds a DBTYPENAME row.
            If isValidReportingDatabase() Then
                Me.SaveSettings()
                ' Setting DialogResult on a form shown modally closes it and returns OK to the
                ' caller.
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                PopupError("The selected database is not a valid snapshot database. Please ensure you have selected a snapshot database, and not the business system database. Create a new snapshot database if you don't yet have one.", "Invalid database")
            End If


        Else
            PopupError("Database connection error. " & strSQLErr, "Invalid database")
        End If

    End Sub

    Private Function databaseExists(DBName As String) As Boolean
        Try

            Dim SQLConn As New SqlClient.SqlConnection(odatabase.BuildConnectionString(cbeSQLServerAddress.Text, "", rgSQLAuth.EditValue, txtSQLUsername.Text, txtSQLPassword.Text))

            SQLConn.Open()

            ' The name is passed as a parameter rather than joined into the SQL; the query yields
            ' the text '1' or '0', which is compared as a string below.
            Dim SQLCmd As New SqlClient.SqlCommand("IF EXISTS(SELECT * FROM sys.sysdatabases where name=@db_name) SELECT '1' ELSE SELECT '0'", SQLConn)
            SQLCmd.Parameters.AddWithValue("db_name", DBName)

            Dim ExistVal As String = SQLCmd.ExecuteScalar().ToString()

            SQLCmd.Dispose()
            SQLConn.Close()
            SQLConn.Dispose()
            If ExistVal = "1" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Connects to the chosen database itself; if there is no System table, ExecuteScalar fails,
    ''' and if there is no matching row it returns Nothing, so ToString throws; both cases end in
    ''' the Catch and give False.
    ''' </summary>
    Private Function isValidReportingDatabase() As Boolean
        Try
            Using SQLConn As New SqlClient.SqlConnection(odatabase.BuildConnectionString(cbeSQLServerAddress.Text, cbeSQLDatabaseName.Text, rgSQLAuth.EditValue, txtSQLUsername.Text, txtSQLPassword.Text))

                SQLConn.Open()

                Using SQLCmd As New SqlClient.SqlCommand("SELECT value FROM System WHERE name='DBTYPENAME'", SQLConn)
                    Dim DBTYPENAME As String = SQLCmd.ExecuteScalar().ToString()
                    SQLCmd.Dispose()
                    SQLConn.Close()
                    SQLConn.Dispose()
                    If DBTYPENAME = "SNAPSHOT" Or DBTYPENAME = "REPORTING" Then
                        Return True

                    End If
                End Using
            End Using

            Return False

        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' On failure, sqlerror receives the exception message so the caller can show why; on success
    ''' it is left untouched.
    ''' </summary>
    Private Function isValidDatabaseConnection(Optional ByRef sqlerror As String = "") As Boolean
        Try

            Dim SQLConn As New SqlClient.SqlConnection(odatabase.BuildConnectionString(cbeSQLServerAddress.Text, "", rgSQLAuth.EditValue, txtSQLUsername.Text, txtSQLPassword.Text))

            SQLConn.Open()
            SQLConn.Close()
            SQLConn.Dispose()

            Return True
        Catch ex As Exception
            sqlerror = ex.Message.ToString
            Return False
        End Try
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' EditValue must convert with CBool; True stands for integrated security, which LoadSettings
    ''' and SaveSettings also store as Boolean text.
    ''' </summary>
    Private Sub ToggleFields(radiogroup As DevExpress.XtraEditors.RadioGroup)
        'if windows authentication selected, then username and password not needed
        txtSQLUsername.Enabled = Not CBool(radiogroup.EditValue)
        txtSQLPassword.Enabled = Not CBool(radiogroup.EditValue)
    End Sub

    Private Sub rgSQLAuth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgSQLAuth.SelectedIndexChanged
        ToggleFields(sender)
    End Sub

    Private Sub frmDBSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadSettings()
        ' Runs after LoadSettings, so the enabled state matches the stored authentication mode.
        ToggleFields(rgSQLAuth)
    End Sub


    ''' <summary>The settings that Database.LoadSettings reads.</summary>
    Private Sub LoadSettings()
        cbeSQLServerAddress.Text = GetSetting("SQLServer")
        cbeSQLDatabaseName.Text = GetSetting("SQLDatabase")
        ' The stored text must be exactly "True" to select integrated security; a missing or other
        ' value selects SQL authentication. SaveSettings writes CBool(...).ToString, so the value
        ' round-trips.
        rgSQLAuth.EditValue = (GetSetting("SQLIntegratedSecurity") = "True")
        txtSQLUsername.Text = GetSetting("SQLUsername")
        ' The password is kept encrypted in settings; it is decrypted here and encrypted again in
        ' SaveSettings.
        txtSQLPassword.Text = Decrypt_Settings(GetSetting("SQLPassword"))
    End Sub

    Private Sub SaveSettings()
        SetSetting("SQLServer", cbeSQLServerAddress.Text)
        SetSetting("SQLDatabase", cbeSQLDatabaseName.Text)
        SetSetting("SQLIntegratedSecurity", CBool(rgSQLAuth.EditValue).ToString)
        SetSetting("SQLUsername", txtSQLUsername.Text)
        SetSetting("SQLPassword", Encrypt_Settings(txtSQLPassword.Text))
    End Sub

    Private Sub gcSQLServer_Paint(sender As Object, e As PaintEventArgs) Handles gcSQLServer.Paint

    End Sub

    ''' <summary>
    ''' Limits the slow network enumeration to a single run per form instance.
    ''' </summary>
    Private ServerListAlreadyEnumerated As Boolean = False
    Private Sub cbeSQLServerAddress_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbeSQLServerAddress.QueryPopUp

        'Select All SQL Servers on network
        If ServerListAlreadyEnumerated = False Then
            Try
                Me.Cursor = Cursors.WaitCursor

                Dim dtSources As DataTable, dataSources As Sql.SqlDataSourceEnumerator
                dataSources = Sql.SqlDataSourceEnumerator.Instance
                dtSources = dataSources.GetDataSources
                For Each drSource As DataRow In dtSources.Rows
                    ' Named instances become "Server\Instance", e.g. server DB01 with instance
                    ' SQLEXPRESS gives "DB01\SQLEXPRESS"; default instances use the server name
                    ' alone.
                    If Trim(drSource("InstanceName").ToString).Length > 0 Then
                        cbeSQLServerAddress.Properties.Items.Add(Trim(drSource("Servername").ToString) & "\" & Trim(drSource("InstanceName").ToString))
                    Else
                        cbeSQLServerAddress.Properties.Items.Add(Trim(drSource("Servername").ToString))
                    End If
                Next
            Catch ex As Exception

            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
        ' Set outside the If, even after an exception, so a failed or partial scan is never
        ' retried while the form is open.
        ServerListAlreadyEnumerated = True

    End Sub

    Private Sub cbeSQLDatabaseName_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbeSQLDatabaseName.QueryPopUp
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Cleared on every popup, so changing the server or credentials does not leave names
            ' from the previous server.
            cbeSQLDatabaseName.Properties.Items.Clear()

            Dim SQLConn As New SqlClient.SqlConnection(odatabase.BuildConnectionString(cbeSQLServerAddress.Text, "", rgSQLAuth.EditValue, txtSQLUsername.Text, txtSQLPassword.Text))
            SQLConn.Open()

            Dim SQLCmd As New SqlClient.SqlCommand

            SQLCmd.CommandType = CommandType.Text
            ' The four system databases are left out, so only user databases are offered.
            SQLCmd.CommandText = "SELECT Name FROM sys.databases WHERE Name NOT IN ('master','tempdb', 'model', 'msdb')"
            SQLCmd.Connection = SQLConn

            Dim sqlRead As SqlDataReader = SQLCmd.ExecuteReader()

            Dim strTemp As String = ""
            If (sqlRead.HasRows() = True) Then
                While (sqlRead.Read())


                    strTemp = sqlRead.GetString(0)

                    cbeSQLDatabaseName.Properties.Items.Add(Trim(strTemp))

                End While
            End If
            sqlRead.Close()

            SQLConn.Close()
            SQLConn.Dispose()

            Exit Sub
        Catch ex As Exception
            ' A failure to connect or query is reported here, and the list stays empty because it
            ' was cleared above.
            PopupError("Unable to get a list of databases." & vbCrLf & ex.Message, "Error retrieving database list")
            Exit Sub
        Finally
            ' Finally restores the cursor on both Exit Sub paths as well as after errors.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cbeSQLDatabaseName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbeSQLDatabaseName.SelectedIndexChanged

    End Sub
End Class
