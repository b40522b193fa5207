''' <summary>
''' The program's own SQL Server database: the connection settings (kept in the settings file), the
''' shared open connection, helpers for parameterised SQL, the System table and the licence row.
''' Instance never connects by itself; LoadSettings and ConnectToDatabase do.
''' </summary>
Public Class Database

    Private Shared ReadOnly singleInstance As New Lazy(Of Database)(Function() New Database)

    Private _ServerName As String = ""
    Private _DatabaseName As String = ""
    Private _IntegratedSecurity As Boolean
    Private _Username As String = ""
    Private _Password As String = ""
    Private _LastError As String = ""
    Private _DatabaseConnection As SqlConnection
    Private _ConnectedWith As String

    Private Sub New()
    End Sub

    Public Shared ReadOnly Property Instance As Database
        Get
            Return singleInstance.Value
        End Get
    End Property

    ''' <summary>The configured server\instance.</summary>
    Public ReadOnly Property ServerName As String
        Get
            Return _ServerName
        End Get
    End Property

    Public ReadOnly Property DatabaseName As String
        Get
            Return _DatabaseName
        End Get
    End Property

    ''' <summary>Text of the last statement that failed in SQLExecuteNonQuery or of a failed connect.</summary>
    Public ReadOnly Property LastError As String
        Get
            Return _LastError
        End Get
    End Property

    ''' <summary>The shared connection, open once ConnectToDatabase has succeeded.</summary>
    Public ReadOnly Property DatabaseConnection As SqlConnection
        Get
            Return _DatabaseConnection
        End Get
    End Property

    ''' <summary>
    ''' Reads the connection settings from the settings file; the password is stored encrypted
    ''' with Encrypt_Settings.
    ''' </summary>
    Public Sub LoadSettings()
        _ServerName = FendeVik.Settings.GetSetting("SQLServer")
        _DatabaseName = FendeVik.Settings.GetSetting("SQLDatabase")
        _IntegratedSecurity = FendeVik.Settings.GetSetting("SQLIntegratedSecurity") = "True"
        _Username = FendeVik.Settings.GetSetting("SQLUsername")
        _Password = Encryption.Decrypt_Settings(FendeVik.Settings.GetSetting("SQLPassword"))
    End Sub

    ''' <summary>An empty database gives a server-level connection.</summary>
    Public Function BuildConnectionString(ByVal Server As String, ByVal Database As String, ByVal IntegratedSecurity As Boolean, ByVal Username As String, ByVal Password As String) As String
        Dim b As New SqlConnectionStringBuilder With {.DataSource = Server, .ConnectTimeout = 10}
        If Database <> "" Then b.InitialCatalog = Database
        If IntegratedSecurity Then
            b.IntegratedSecurity = True
        Else
            b.UserID = Username
            b.Password = Password
        End If
        Return b.ConnectionString
    End Function

    ''' <summary>
    ''' Opens the shared connection (kept when it is already open with the same settings) and runs
    ''' the schema steps the database is missing, up to appDBVer, in one transaction as CreateDB does.
    ''' </summary>
    Public Function ConnectToDatabase(ByVal Verbose As Boolean, Optional ByRef Problem As String = "") As Boolean
        Try
            Dim conString As String = BuildConnectionString(_ServerName, _DatabaseName, _IntegratedSecurity, _Username, _Password)
            If _DatabaseConnection Is Nothing OrElse _DatabaseConnection.State <> ConnectionState.Open OrElse _ConnectedWith <> conString Then
                If _DatabaseConnection IsNot Nothing Then _DatabaseConnection.Dispose()
                _DatabaseConnection = New SqlConnection(conString)
                _DatabaseConnection.Open()
                _ConnectedWith = conString
            End If

            Dim ver As Integer = DatabaseUpgrade.GetDBVersion(_DatabaseConnection)
            If ver < 0 Then Throw New Exception("'" & _DatabaseName & "' is not a Snapshot database.")
            If ver < DatabaseUpgrade.appDBVer Then
                DatabaseUpgrade.trnDBUpgrade = _DatabaseConnection.BeginTransaction
                Try
                    For v As Integer = ver + 1 To DatabaseUpgrade.appDBVer
                        DatabaseUpgrade.UpdateDB(_DatabaseConnection, v)
                    Next
                    DatabaseUpgrade.trnDBUpgrade.Commit()
                Catch
                    DatabaseUpgrade.trnDBUpgrade.Rollback()
                    Throw
                Finally
                    DatabaseUpgrade.trnDBUpgrade = Nothing
                End Try
            End If
            Return True
        Catch ex As Exception
            Problem = "Unable to connect to the Snapshot database. " & ex.Message
            _LastError = Problem
            If Verbose Then Common.PopupError(Problem, "Database connection")
            Return False
        End Try
    End Function

    ''' <summary>A new parameter on every call; the name is given without "@" and Nothing becomes DBNull.</summary>
    Public Function Parameter(ByVal Name As String, ByVal Value As Object) As SqlParameter
        Return New SqlParameter("@" & Name, If(Value, DBNull.Value))
    End Function

    Public Function Parameter(ByVal Name As String, ByVal Value As Object, ByVal Type As SqlDbType) As SqlParameter
        Return New SqlParameter("@" & Name, Type) With {.Value = If(Value, DBNull.Value)}
    End Function

    Private Function NewCommand(ByVal trn As SqlTransaction, ByVal SQL As String, ByVal Params() As SqlParameter) As SqlCommand
        Dim cmd As New SqlCommand(SQL, _DatabaseConnection, trn)
        If Params IsNot Nothing Then cmd.Parameters.AddRange(Params)
        Return cmd
    End Function

    ''' <summary>Returns False and keeps the error in LastError.</summary>
    Public Function SQLExecuteNonQuery(ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As Boolean
        Try
            Return SQLExecuteNonQuery(CType(Nothing, SqlTransaction), SQL, Params)
        Catch ex As Exception
            _LastError = ex.Message
            Logger.errorlog("SQL failed: " & SQL, ex)
            Return False
        End Try
    End Function

    ''' <summary>Inside a transaction errors reach the caller, which rolls back.</summary>
    Public Function SQLExecuteNonQuery(ByVal trn As SqlTransaction, ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As Boolean
        Using cmd As SqlCommand = NewCommand(trn, SQL, Params)
            cmd.ExecuteNonQuery()
        End Using
        Return True
    End Function

    ''' <summary>Throws on error.</summary>
    Public Function SQLExecuteDataTable(ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As DataTable
        Return SQLExecuteDataTable(CType(Nothing, SqlTransaction), SQL, Params)
    End Function

    Public Function SQLExecuteDataTable(ByVal trn As SqlTransaction, ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As DataTable
        Dim dt As New DataTable
        Using cmd As SqlCommand = NewCommand(trn, SQL, Params), da As New SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>The raw ExecuteScalar value (DBNull passes through); throws on error.</summary>
    Public Function SQLExecuteScalar(ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As Object
        Return SQLExecuteScalar(CType(Nothing, SqlTransaction), SQL, Params)
    End Function

    Public Function SQLExecuteScalar(ByVal trn As SqlTransaction, ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As Object
        Using cmd As SqlCommand = NewCommand(trn, SQL, Params)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>"" when the System table has no such row.</summary>
    Public Function GetSystemSetting(ByVal Name As String) As String
        Return If(SQLExecuteScalar("SELECT value FROM System WHERE name=@name", Parameter("name", Name)), "").ToString
    End Function

    Public Sub SetSystemSetting(ByVal Name As String, ByVal Value As String)
        SQLExecuteNonQuery("IF EXISTS(SELECT value FROM System WHERE name=@name) UPDATE System SET value=@value WHERE name=@name " &
                           "ELSE INSERT INTO System (name, value) VALUES (@name, @value)", Parameter("name", Name), Parameter("value", Value))
    End Sub

    Private Function GetLicenceColumn(ByVal Column As String) As String
        Return If(SQLExecuteScalar("SELECT " & Column & " FROM licence WHERE ProductName='Snapshot'"), "").ToString
    End Function

    Public Function GetCustomerNameFromDB() As String
        Return GetLicenceColumn("CustomerName")
    End Function

    Public Function GetSerialNumberFromDB() As String
        Return GetLicenceColumn("SerialNumber")
    End Function

    ''' <summary>The stored licence XML.</summary>
    Public Function GetLicenceFromDB() As String
        Return GetLicenceColumn("License")
    End Function

End Class
