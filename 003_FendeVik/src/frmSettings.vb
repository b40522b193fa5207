' Lets the user choose which business system the program connects to, enter connection details for
' each database kind, then save them and restart the application. On load, the form fills a lookup
' with ten fixed system IDs, copies the current values from the BusSysDatabase instance into the
' controls, and enables only the group box that fits the chosen system. Saving checks the Postgres
' port and the selection, copies every control back onto the same instance through SaveToObject,
' asks it to save, and restarts. The SQL server and database drop-downs fill themselves when
' opened, by querying the network and then the chosen server.
Imports DevExpress.XtraEditors
Imports FendeVik.BusSysDatabase.BusinessSystems
Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class frmSettings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Used here only to build a SQL connection string when listing databases.
    ''' </summary>
    Private oDatabase As Database = Database.Instance
    ''' <summary>
    ''' Every value the form shows or saves is read from and written to properties of the object
    ''' returned by BusSysDatabase.Instance.
    ''' </summary>
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance

    ''' <summary>
    ''' Server items are added and never cleared, so this flag keeps a second popup from adding the
    ''' same servers again.
    ''' </summary>
    Private ServerListAlreadyEnumerated As Boolean = False

    Private Sub RadioGroup1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgSQLAuth.SelectedIndexChanged
        ToggleFields(CType(sender, RadioGroup))
    End Sub

    ''' <summary>
    ''' EditValue is converted implicitly to Boolean, so any non-zero auth value enables the
    ''' username and password boxes and zero disables them.
    ''' </summary>
    Private Sub ToggleFields(radiogroup As RadioGroup)
        txtSQLUsername.Enabled = radiogroup.EditValue
        txtSQLPassword.Enabled = radiogroup.EditValue
    End Sub

    ''' <summary>
    ''' Exactly one group box is enabled for each listed system, and several systems share the SQL
    ''' group box. A value that matches no case leaves every group box as it was.
    ''' </summary>
    Private Sub ToggleDatabases(isystype As Short)
        Select Case isystype
            Case BusSysDatabase.BusinessSystems.Partner
                gcPervasiveServer.Enabled = True
                gcFirebirdServer.Enabled = False
                gcSQLServer.Enabled = False
                gcPostgresServer.Enabled = False
            Case BusSysDatabase.BusinessSystems.Ostendo
                gcFirebirdServer.Enabled = True
                gcSQLServer.Enabled = False
                gcPervasiveServer.Enabled = False
                gcPostgresServer.Enabled = False
            Case BusSysDatabase.BusinessSystems.Evolution, BusSysDatabase.BusinessSystems.Vision
                gcSQLServer.Enabled = True
                gcFirebirdServer.Enabled = False
                gcPervasiveServer.Enabled = False
                gcPostgresServer.Enabled = False
            Case BusSysDatabase.BusinessSystems.Visipay
                gcSQLServer.Enabled = True
                gcFirebirdServer.Enabled = False
                gcPervasiveServer.Enabled = False
                gcPostgresServer.Enabled = False
            Case BusSysDatabase.BusinessSystems.ABM
                gcSQLServer.Enabled = True
                gcFirebirdServer.Enabled = False
                gcPervasiveServer.Enabled = False
                gcPostgresServer.Enabled = False
            Case BusSysDatabase.BusinessSystems.AccPac
                gcSQLServer.Enabled = True
                gcFirebirdServer.Enabled = False
                gcPervasiveServer.Enabled = False
                gcPostgresServer.Enabled = False
            Case BusSysDatabase.BusinessSystems.Odoo
                gcSQLServer.Enabled = False
                gcFirebirdServer.Enabled = False
                gcPervasiveServer.Enabled = False
                gcPostgresServer.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Only checks the part after the first colon. For "myhost:5432", Split gives "5432", which is
    ''' numeric, so the check passes; "myhost:abc" fails. A colon at index 0 is not checked, because
    ''' IndexOf must be greater than 0.
    ''' </summary>
    Private Function CheckFieldsAreValid() As Boolean
        If txtPostgresServerAddress.Text.IndexOf(":") > 0 Then
            If Not IsNumeric(txtPostgresServerAddress.Text.Split(":")(1)) Then
                Common.PopupError("Port number must be a numeric value if specified", "Error")
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub btnSaveAndClose_Click(sender As Object, e As EventArgs) Handles btnSaveAndClose.Click

        ' Validation runs first so nothing is copied or saved when a check fails.
        If Not CheckFieldsAreValid() Then Exit Sub

        If IsNothing(LookUpEditBusinessSystem.EditValue) Then
            Common.PopupError("You must select a business system from the list", "Must select a business system")
            Exit Sub
        End If

        ' SaveSettings restarts the application, so the DialogResult below is set only after the
        ' restart has been requested.
        SaveSettings()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Both this radio group and the lookup route their value into ToggleDatabases.
    ''' </summary>
    Private Sub RadioGroup2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgBusinessSystem.SelectedIndexChanged
        ToggleDatabases(CType(sender, RadioGroup).EditValue)
    End Sub

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim DT As New DataTable
        Dim DR As DataRow

        ' ID is typed Int16 so that it matches the Short values that LoadSettings assigns to the
        ' lookup's EditValue.
        DT.Columns.Add("ID").DataType = Type.GetType("System.Int16")
        DT.Columns.Add("Name").DataType = Type.GetType("System.String")

        ' IDs 0 to 9 get fixed display names, and the selected ID is what SaveToObject stores as
        ' BusinessSystemType.
        For i As Integer = 0 To 9
            DR = DT.NewRow()
            DR("ID") = i
            Select Case i
                Case Is = 0
                    DR("Name") = "Sybiz Vision"
                Case Is = 1
                    DR("Name") = "Sage Pastel Evolution"
                Case Is = 2
                    DR("Name") = "Ostendo"
                Case Is = 3
                    DR("Name") = "Sage Pastel Partner"
                Case Is = 4
                    DR("Name") = "Visipay"
                Case Is = 5
                    DR("Name") = "Advanced Business Manager"
                Case Is = 6
                    DR("Name") = "Sage 300 ERP / AccPac"
                Case Is = 7
                    DR("Name") = "Exo"
                Case Is = 8
                    DR("Name") = "SAP B1"
                Case Is = 9
                    DR("Name") = "Odoo"
            End Select
            DT.Rows.Add(DR)
        Next

        ' The data source is set before LoadSettings so the saved ID can find its row in the
        ' lookup.
        LookUpEditBusinessSystem.Properties.DataSource = DT
        LoadSettings()

        ' Falls back to ID 0 when no saved value was applied, so ToggleDatabases always receives a
        ' value.
        If IsNothing(LookUpEditBusinessSystem.EditValue) Then LookUpEditBusinessSystem.EditValue = 0

        ToggleDatabases(LookUpEditBusinessSystem.EditValue)

    End Sub

    Private Sub SaveSettings()
        SaveToObject()
        ' SaveToObject must run first, because SaveSettings persists whatever the instance holds
        ' at that point.
        oBusSysDatabase.SaveSettings(False)
        RestartApp()
    End Sub

    Private Sub cmdSaveLocalUser_Click(sender As Object, e As EventArgs) Handles cmdSaveLocalUser.Click

        If Not CheckFieldsAreValid() Then Exit Sub

        If IsNothing(LookUpEditBusinessSystem.EditValue) Then
            Common.PopupError("You must select a business system from the list", "Must select a business system")
            Exit Sub
        End If

    End Sub

    ''' <summary>The reverse of SaveToObject.</summary>
    Private Sub LoadSettings()
        txtFBDatabasePath.Text = oBusSysDatabase.FBDatabase
        txtFBServerAddress.Text = oBusSysDatabase.FBServer
        txtFBUsername.Text = oBusSysDatabase.FBUsername
        txtFBPassword.Text = oBusSysDatabase.FBPassword
        cbeSQLServerAddress.Text = oBusSysDatabase.SQLDatabaseServer
        cbeSQLDatabaseName.Text = oBusSysDatabase.SQLDatabaseName
        txtSQLUsername.Text = oBusSysDatabase.SQLDatabaseUsername
        txtSQLPassword.Text = oBusSysDatabase.SQLDatabasePassword
        ' Converted to Short so the value matches the Int16 ID column; the auth value is converted
        ' the same way for the radio group.
        LookUpEditBusinessSystem.EditValue = CShort(oBusSysDatabase.BusinessSystemType)
        rgSQLAuth.EditValue = CShort(oBusSysDatabase.SQLDatabaseAuthType)
        txtPSQLServerAddress.Text = oBusSysDatabase.PSQLDatabaseServer
        txtPSQLDatabaseName.Text = oBusSysDatabase.PSQLDatabaseName
        txtPSQLUsername.Text = oBusSysDatabase.PSQLDatabaseUsername
        txtPSQLPassword.Text = oBusSysDatabase.PSQLDatabasePassword
        txtPostgresServerAddress.Text = oBusSysDatabase.PostgresDatabaseServer
        txtPostgresDatabaseName.Text = oBusSysDatabase.PostgresDatabaseName
        txtPostgresUsername.Text = oBusSysDatabase.PostgresDatabaseUsername
        txtPostgresPassword.Text = oBusSysDatabase.PostgresDatabasePassword
    End Sub

    Private Sub SaveToObject()
        oBusSysDatabase.FBDatabase = txtFBDatabasePath.Text
        oBusSysDatabase.FBServer = txtFBServerAddress.Text
        oBusSysDatabase.FBUsername = txtFBUsername.Text
        oBusSysDatabase.FBPassword = txtFBPassword.Text
        oBusSysDatabase.SQLDatabaseServer = cbeSQLServerAddress.Text
        oBusSysDatabase.SQLDatabaseName = cbeSQLDatabaseName.Text
        oBusSysDatabase.SQLDatabaseUsername = txtSQLUsername.Text
        oBusSysDatabase.SQLDatabasePassword = txtSQLPassword.Text
        ' Stores the lookup's EditValue as it stands; both save handlers check that it is not
        ' Nothing before this runs.
        oBusSysDatabase.BusinessSystemType = LookUpEditBusinessSystem.EditValue
        oBusSysDatabase.SQLDatabaseAuthType = rgSQLAuth.EditValue
        oBusSysDatabase.PSQLDatabaseServer = txtPSQLServerAddress.Text
        oBusSysDatabase.PSQLDatabaseName = txtPSQLDatabaseName.Text
        oBusSysDatabase.PSQLDatabaseUsername = txtPSQLUsername.Text
        oBusSysDatabase.PSQLDatabasePassword = txtPSQLPassword.Text
        oBusSysDatabase.PostgresDatabaseServer = txtPostgresServerAddress.Text
        oBusSysDatabase.PostgresDatabaseName = txtPostgresDatabaseName.Text
        oBusSysDatabase.PostgresDatabaseUsername = txtPostgresUsername.Text
        oBusSysDatabase.PostgresDatabasePassword = txtPostgresPassword.Text
    End Sub

    Private Sub RestartApp()
        Common.PopupInfo("Business system settings have been saved. The application will now restart.", "Settings have been saved. Application restart required.")
        ' Application.Restart closes the running instance and starts a new one, so the saved
        ' settings take effect from a fresh start.
        Application.Restart()
    End Sub

    ''' <summary>
    ''' Runs each time the drop-down opens, but only the first time does it query the network for
    ''' SQL Server instances.
    ''' </summary>
    Private Sub cbeSQLServerAddress_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbeSQLServerAddress.QueryPopUp
        If Not ServerListAlreadyEnumerated Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim table As DataTable
                Dim instance As SqlDataSourceEnumerator = SqlDataSourceEnumerator.Instance
                table = instance.GetDataSources()
                For Each row As DataRow In table.Rows
                    ' A named instance is listed as server and instance joined by a backslash:
                    ' ServerName "SRV1" with InstanceName "INST" gives "SRV1\INST"; a default
                    ' instance gives just "SRV1".
                    If Trim(row("InstanceName").ToString).Length > 0 Then
                        cbeSQLServerAddress.Properties.Items.Add(Trim(row("Servername").ToString) & "\" & Trim(row("InstanceName").ToString))
                    Else
                        cbeSQLServerAddress.Properties.Items.Add(Trim(row("Servername").ToString))
                    End If
                Next row
            Catch ex As Exception

            Finally
                ' Restores the normal cursor whether or not enumeration succeeded.
                Me.Cursor = Cursors.Default
            End Try
        End If
        ServerListAlreadyEnumerated = True
    End Sub

    ''' <summary>
    ''' Unlike the server list, this one is rebuilt on every popup, so it reflects the server and
    ''' credentials currently entered.
    ''' </summary>
    Private Sub cbeSQLDatabaseName_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbeSQLDatabaseName.QueryPopUp
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing happens first, so if the connection fails the list stays empty instead of
            ' showing databases from an earlier server.
            cbeSQLDatabaseName.Properties.Items.Clear()

            ' No database name is passed, and the negated auth radio value is handed to
            ' BuildConnectionString.
            Dim sqlConn = New SqlClient.SqlConnection(oDatabase.BuildConnectionString(cbeSQLServerAddress.Text, "", Not CBool(rgSQLAuth.EditValue), txtSQLUsername.Text, txtSQLPassword.Text))
            sqlConn.Open()

            Dim cmd As SqlClient.SqlCommand
            cmd = New SqlClient.SqlCommand()
            cmd.CommandType = CommandType.Text
            ' Returns user databases only; the four system databases are excluded by name.
            cmd.CommandText = "SELECT Name FROM sys.databases WHERE Name NOT IN ('master','tempdb', 'model', 'msdb')"
            cmd.Connection = sqlConn
            Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader
            Dim a = ""
            If reader.HasRows Then
                Do While reader.Read
                    a = reader.GetString(0)
                    cbeSQLDatabaseName.Properties.Items.Add(Trim(a))
                Loop
            End If
            reader.Close()

            sqlConn.Close()
            sqlConn.Dispose()
            ' Leaving from inside Try still runs Finally, so the cursor is reset on success too.
            Exit Sub
        Catch ex As Exception
            ' Any failure, whether in connecting, querying or reading, ends here and the server's
            ' message is shown to the user.
            Common.PopupError("Unable to get a list of databases." & vbCrLf & ex.Message, "Error retrieving database list")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Keeps the enabled group box in step with the lookup as the user changes the system,
    ''' including during load, when LoadSettings sets the value.
    ''' </summary>
    Private Sub LookUpEditBusinessSystem_EditValueChanged(sender As Object, e As EventArgs) Handles LookUpEditBusinessSystem.EditValueChanged
        ' EditValue is converted implicitly to Short; a Nothing value becomes 0.
        ToggleDatabases(LookUpEditBusinessSystem.EditValue)
    End Sub

End Class
