' Holds the connection settings for the business system database this program reports on, and
' creates the views and stored procedures it needs there. Settings for SQL Server, Firebird,
' Pervasive and PostgreSQL sit side by side in one shared instance. BusinessSystemType picks which
' set is live: DatabaseType, ConnectionString and every LoadView/LoadStoredProc call route through
' that choice. LoadSettings fills the fields from the Settings table in the program's own database
' and SaveSettings writes them back, so LoadSettings must run before any method that connects to
' the business system. GetProductVersion caches the version it reads, and later calls such as
' SetUpVisionRibbonBar rely on that value.
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data.SqlClient
Imports FendeVik.Common
Imports System.ComponentModel
Imports System.IO
Imports System.Data.Odbc
Imports FendeVik.Logger
Imports Pervasive.Data.SqlClient
Imports Npgsql
Imports DevExpress.DataAccess.ConnectionParameters

''' <summary>
''' One shared instance, reached through Instance, holds the settings for every supported database
''' engine. Only the engine that matches BusinessSystemType is used at any moment.
''' </summary>
Public Class BusSysDatabase

    ''' <summary>
    ''' This is the program's own settings database, not the business system. LoadSettings and
    ''' SaveSettings read and write the Settings table through this connection, while every other
    ''' method opens its own connection from ConnectionString.
    ''' </summary>
    Private oDatabase As FendeVik.Database = FendeVik.Database.Instance
    ''' <summary>
    ''' Holds the shared instance. It stays Nothing until Instance is first read.
    ''' </summary>
    Private Shared singleInstance As BusSysDatabase

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Creates the instance on first access and returns the same object after that. The private
    ''' constructor above means no other instance can be created.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As BusSysDatabase
        Get
            If singleInstance Is Nothing Then
                singleInstance = New BusSysDatabase
            End If

            Return singleInstance
        End Get
    End Property

    ''' <summary>
    ''' SaveSettings stores this as CStr of the member, and LoadSettings converts the text back by
    ''' implicit conversion. Because saved rows therefore depend on each member's position,
    ''' reordering or inserting members changes how existing rows load.
    ''' </summary>
    Enum BusinessSystems
        Vision
        Evolution
        Ostendo
        Partner
        Visipay
        ABM
        Accpac
        Exo
        SAPB1
        Odoo
    End Enum

    ''' <summary>
    ''' The engine family is worked out from BusinessSystemType by the DatabaseType property rather
    ''' than stored on its own.
    ''' </summary>
    Enum DatabaseTypes
        MSSQL
        Firebird
        Pervasive
        Postgres
        SQLServerExpress ' never derived
    End Enum

    ' SQL Server properties
    Private _SQLDatabaseServer As String
    Property SQLDatabaseServer() As String
        Get
            Return _SQLDatabaseServer
        End Get
        Set(Value As String)
            _SQLDatabaseServer = Value
        End Set
    End Property

    Private _SQLDatabaseName As String
    Property SQLDatabaseName() As String
        Get
            Return _SQLDatabaseName
        End Get
        Set(Value As String)
            _SQLDatabaseName = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to SQL Server logins until LoadSettings, the property setter, UseSQLAuth or
    ''' UseWindowsAuth changes it. ConnectionString reads it to choose between the two connection
    ''' string formats.
    ''' </summary>
    Private _SQLDatabaseAuthType As DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType = DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType.SqlServer
    Private _SQLDatabaseUsername As String
    Property SQLDatabaseUsername() As String
        Get
            Return _SQLDatabaseUsername
        End Get
        Set(Value As String)
            _SQLDatabaseUsername = Value
        End Set
    End Property

    Private _SQLDatabasePassword As String
    Property SQLDatabasePassword() As String
        Get
            Return _SQLDatabasePassword
        End Get
        Set(Value As String)
            _SQLDatabasePassword = Value
        End Set
    End Property

    Property SQLDatabaseAuthType() As DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType
        Get
            Return _SQLDatabaseAuthType
        End Get
        Set(Value As DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType)
            _SQLDatabaseAuthType = Value
        End Set
    End Property

    ''' <summary>
    ''' UseSQLAuth and UseWindowsAuth only switch the auth mode. Username and password are kept even
    ''' when Windows auth makes them unused.
    ''' </summary>
    Public Sub UseSQLAuth()
        _SQLDatabaseAuthType = DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType.SqlServer
    End Sub

    Public Sub UseWindowsAuth()
        _SQLDatabaseAuthType = DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType.Windows
    End Sub

    ''' <summary>
    ''' Drives DatabaseType, Database, ConnectionString, the product-specific version query and
    ''' GetProductName.
    ''' </summary>
    Private _BusinessSystem As BusinessSystems


    Property BusinessSystemType() As BusinessSystems
        Get
            Return _BusinessSystem
        End Get
        Set(Value As BusinessSystems)
            _BusinessSystem = Value
        End Set
    End Property

    ' Firebird / Ostendo Properties
    Private _FBServer As String
    Property FBServer() As String
        Get
            Return _FBServer
        End Get
        Set(Value As String)
            _FBServer = Value
        End Set
    End Property

    Private _FBDatabase As String
    Property FBDatabase() As String
        Get
            Return _FBDatabase
        End Get
        Set(Value As String)
            _FBDatabase = Value
        End Set
    End Property

    Private _FBUsername As String
    Property FBUsername() As String
        Get
            ' The getter sets and returns a fixed reporting user name on every read, so a value
            ' passed to the setter is replaced on the next read. ConnectionString,
            ' CheckFirebirdLogin, SetUpFirebirdPermissions and HandleDashboardConnection all read
            ' the name through this getter.
            _FBUsername = "REPORTING"
            Return _FBUsername

        End Get
        Set(Value As String)
            _FBUsername = Value
        End Set
    End Property

    Private _FBPassword As String
    Property FBPassword() As String
        Get
            ' As with FBUsername, each read replaces the field with a fixed value. SaveSettings
            ' writes empty strings to the Firebird credential columns and LoadSettings never reads
            ' them, so these two values come only from the getters.
            _FBPassword = "REPORTING"
            Return _FBPassword
        End Get
        Set(Value As String)
            _FBPassword = Value
        End Set
    End Property

    ' Partner (PSQL) properties
    Private _PSQLDatabaseServer As String
    Property PSQLDatabaseServer() As String
        Get
            Return _PSQLDatabaseServer
        End Get
        Set(Value As String)
            _PSQLDatabaseServer = Value
        End Set
    End Property

    Private _PSQLDatabaseName As String
    Property PSQLDatabaseName() As String
        Get
            Return _PSQLDatabaseName
        End Get
        Set(Value As String)
            _PSQLDatabaseName = Value
        End Set
    End Property

    Private _PSQLDatabaseUsername As String
    Property PSQLDatabaseUsername() As String
        Get
            Return _PSQLDatabaseUsername
        End Get
        Set(Value As String)
            _PSQLDatabaseUsername = Value
        End Set
    End Property

    Private _PSQLDatabasePassword As String
    Property PSQLDatabasePassword() As String
        Get
            Return _PSQLDatabasePassword
        End Get
        Set(Value As String)
            _PSQLDatabasePassword = Value
        End Set
    End Property

    ' PostgreSQL (Odoo) properties
    Private _PostgresDatabaseServer As String
    Property PostgresDatabaseServer() As String
        Get
            Return _PostgresDatabaseServer
        End Get
        Set(Value As String)
            _PostgresDatabaseServer = Value
        End Set
    End Property

    ''' <summary>
    ''' Gives the host part for ConnectionString and for the dashboard PostgreSQL parameters. This
    ''' read throws if the server was never set, because IndexOf is called on Nothing.
    ''' </summary>
    ReadOnly Property PostgresDatabaseServerModified() As String
        Get
            ' the server can be IP:PORT format, so just grab the IP portion.
            If _PostgresDatabaseServer.IndexOf(":") >= 0 Then
                Return _PostgresDatabaseServer.Split(":"c)(0)
            Else
                Return _PostgresDatabaseServer
            End If
        End Get
    End Property

    ReadOnly Property PostgresDatabasePortModified() As String
        Get
            ' the server can be IP:PORT format, so just grab the port portion.
            Try
                If _PostgresDatabaseServer.IndexOf(":") >= 0 Then
                    Return _PostgresDatabaseServer.Split(":"c)(1)
                Else
                    ' The Integer is converted implicitly to the String return type.
                    Return 5432
                End If
            Catch ex As Exception
                ' Any failure falls back to the default port: a Nothing server, or a trailing
                ' colon such as "host:" that splits into an empty port.
                Return 5432
            End Try
        End Get
    End Property

    Private _PostgresDatabaseName As String
    Property PostgresDatabaseName() As String
        Get
            Return _PostgresDatabaseName
        End Get
        Set(Value As String)
            _PostgresDatabaseName = Value
        End Set
    End Property

    Private _PostgresDatabaseUsername As String
    Property PostgresDatabaseUsername() As String
        Get
            Return _PostgresDatabaseUsername
        End Get
        Set(Value As String)
            _PostgresDatabaseUsername = Value
        End Set
    End Property

    Private _PostgresDatabasePassword As String
    Property PostgresDatabasePassword() As String
        Get
            Return _PostgresDatabasePassword
        End Get
        Set(Value As String)
            _PostgresDatabasePassword = Value
        End Set
    End Property

    Private _LocalSettingsOnly As Boolean = False
    ReadOnly Property LocalSettingsOnly() As Boolean
        Get
            Return _LocalSettingsOnly
        End Get
    End Property
    Private SettingsFilename As String = "BusinessSystemDB.xml"

    Private _DBSettingsExist As Boolean = False
    ReadOnly Property DBSettingsExist() As Boolean
        Get
            Return _DBSettingsExist
        End Get
    End Property

    ''' <summary>
    ''' Odoo maps to PostgreSQL, Ostendo to Firebird and Partner to Pervasive. Every other business
    ''' system, including Vision, Evolution, Visipay, ABM, Accpac, Exo and SAPB1, uses SQL Server.
    ''' </summary>
    ReadOnly Property DatabaseType() As DatabaseTypes
        Get

            Select Case _BusinessSystem
                Case BusinessSystems.Odoo
                    Return DatabaseTypes.Postgres
                Case BusinessSystems.Ostendo
                    Return DatabaseTypes.Firebird
                Case BusinessSystems.Partner
                    Return DatabaseTypes.Pervasive
                Case Else
                    Return DatabaseTypes.MSSQL
            End Select

        End Get
    End Property

    ReadOnly Property Database() As String
        Get

            Select Case _BusinessSystem
                Case BusinessSystems.Odoo
                    Return PostgresDatabaseServerModified & "\" & PostgresDatabaseName
                Case BusinessSystems.Ostendo
                    Return FBServer & ":" & FBDatabase
                Case BusinessSystems.Partner
                    Return PSQLDatabaseServer & "\" & PSQLDatabaseName
                Case Else
                    Return SQLDatabaseServer & "\" & SQLDatabaseName
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Reads the Settings table from the program's own database into the fields. Stored usernames
    ''' and passwords are decrypted on the way in. Errors are shown in a message box and not
    ''' rethrown, so callers cannot tell a failed load from an empty table except through
    ''' DBSettingsExist.
    ''' </summary>
    Public Sub LoadSettings()
        Dim adapter As SqlDataAdapter
        Dim oTable As DataTable
        Dim oRow As DataRow

        Try
            oTable = New DataTable()
            ' The adapter opens and closes the shared connection itself if it is not already open.
            adapter = New SqlDataAdapter("SELECT * FROM Settings", oDatabase.DatabaseConnection)
            adapter.Fill(oTable)
            ' Reset before the loop, so an empty table leaves DBSettingsExist False while the
            ' fields keep whatever values they held before.
            _DBSettingsExist = False

            ' SaveSettings keeps exactly one row. If more rows existed, each one overwrites the
            ' fields and the last row wins.
            For Each oRow In oTable.Rows
                _DBSettingsExist = True

                ' ProductName holds the text written by SaveSettings, and it is converted back to
                ' a BusinessSystems value by implicit conversion. A value that will not convert
                ' throws, and the catch below reports it.
                _BusinessSystem = Trim(oRow("ProductName").ToString())

                ' SQL Server settings
                _SQLDatabaseServer = Trim(oRow("SQLServer").ToString())
                _SQLDatabaseName = Trim(oRow("SQLDatabase").ToString())

                ' Fix for a bug in the early version of the tool (Windows Auth was 1, SQL Auth was 0)
                Dim SQLAuthType As Boolean = oRow("SQLAuthType")
                If SQLAuthType = True Then
                    _SQLDatabaseAuthType = DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType.Windows
                Else
                    _SQLDatabaseAuthType = DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType.SqlServer
                End If

                _SQLDatabaseAuthType = oRow("SQLAuthType")
                ' Values are right-trimmed before decrypting, which suggests fixed-width char
                ' columns that pad with spaces.
                _SQLDatabaseUsername = Trim(Encryption.Decrypt_Settings(RTrim(oRow("SQLUsername").ToString())))
                ' If decryption yields blank, the raw column text is used instead, so rows holding
                ' plain-text SQL credentials still load. The PSQL and PostgreSQL credentials below
                ' have no such fallback.
                If RTrim(_SQLDatabaseUsername) = "" Then
                    _SQLDatabaseUsername = RTrim(oRow("SQLUsername").ToString())
                End If
                _SQLDatabasePassword = Trim(Encryption.Decrypt_Settings(RTrim(oRow("SQLPassword").ToString())))
                If RTrim(_SQLDatabasePassword) = "" Then
                    _SQLDatabasePassword = RTrim(oRow("SQLPassword").ToString())
                End If

                ' Firebird settings
                _FBServer = Trim(oRow("FBServerAddress").ToString())
                _FBDatabase = Trim(oRow("FBDatabasePath").ToString())

                ' Partner (PSQL) settings
                _PSQLDatabaseServer = Trim(oRow("PSQLServer").ToString())
                _PSQLDatabaseName = Trim(oRow("PSQLDatabase").ToString())
                ' Unlike the SQL credentials above, a blank decryption result here is kept as
                ' blank.
                _PSQLDatabaseUsername = Trim(Encryption.Decrypt_Settings(RTrim(oRow("PSQLUsername").ToString())))
                _PSQLDatabasePassword = Trim(Encryption.Decrypt_Settings(RTrim(oRow("PSQLPassword").ToString())))

                ' PostgreSQL settings
                _PostgresDatabaseServer = Trim(oRow("PostgresServer").ToString())
                _PostgresDatabaseName = Trim(oRow("PostgresDatabase").ToString())
                _PostgresDatabaseUsername = Trim(Encryption.Decrypt_Settings(RTrim(oRow("PostgresUsername").ToString())))
                _PostgresDatabasePassword = Trim(Encryption.Decrypt_Settings(RTrim(oRow("PostgresPassword").ToString())))

            Next

            ' Dispose is only reached on success. On an exception the table and adapter are left
            ' for the garbage collector.
            oTable.Dispose()
            adapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Exceptions are caught and shown in a message box, and the previous settings row is kept.
    ''' </summary>
    Public Sub SaveSettings(Optional ByVal LocalOnly As Boolean = False)
        ' Replaces the whole Settings table with one row built from the current fields.
        ' Credentials are encrypted with Encryption.Encrypt_Settings. The LocalOnly argument is
        ' not read in this method.
        Dim oTransaction As SqlTransaction = Nothing
        Try
            Dim oCommand As SqlCommand = New SqlCommand()
            oCommand.Connection = oDatabase.DatabaseConnection
            ' The transaction wraps the combined DELETE and INSERT batch below, so the old row is
            ' only removed if the new one is also written.
            oTransaction = oCommand.Connection.BeginTransaction()
            oCommand.Transaction = oTransaction
            oCommand.CommandType = CommandType.Text

            ' The Firebird username and password columns are always written as empty strings,
            ' because those values come from the FBUsername and FBPassword getters instead.
            oCommand.CommandText = "DELETE FROM [Settings]; INSERT INTO [Settings] (ProductName, SQLServer, SQLDatabase, SQLAuthType, SQLUsername, SQLPassword, FBServerAddress, FBDatabasePath, FBUsername, FBPassword, PSQLServer, PSQLDatabase, PSQLUsername, PSQLPassword, PostgresServer, PostgresDatabase, PostgresUsername, PostgresPassword) VALUES (@ProductName, @SQLServer, @SQLDatabase, @SQLAuthType, @SQLUsername, @SQLPassword, @FBServerAddress, @FBDatabasePath, '', '', @PSQLServer, @PSQLDatabase, @PSQLUsername, @PSQLPassword, @PostgresServer, @PostgresDatabase, @PostgresUsername, @PostgresPassword)"
            oCommand.Parameters.Clear()
            ' CStr of the enum is what LoadSettings later converts back, so the two methods must
            ' keep using matching conversions.
            oCommand.Parameters.AddWithValue("ProductName", CStr(_BusinessSystem))

            ' SQL Server settings
            oCommand.Parameters.AddWithValue("SQLServer", _SQLDatabaseServer)
            oCommand.Parameters.AddWithValue("SQLDatabase", _SQLDatabaseName)
            ' Stored as the integer value of the DevExpress authorization enum.
            oCommand.Parameters.AddWithValue("SQLAuthType", CInt(_SQLDatabaseAuthType))
            oCommand.Parameters.AddWithValue("SQLUsername", Encryption.Encrypt_Settings(_SQLDatabaseUsername))
            oCommand.Parameters.AddWithValue("SQLPassword", Encryption.Encrypt_Settings(_SQLDatabasePassword))

            ' Firebird settings
            oCommand.Parameters.AddWithValue("FBServerAddress", _FBServer)
            oCommand.Parameters.AddWithValue("FBDatabasePath", _FBDatabase)

            ' Partner (PSQL) settings
            oCommand.Parameters.AddWithValue("PSQLServer", _PSQLDatabaseServer)
            oCommand.Parameters.AddWithValue("PSQLDatabase", _PSQLDatabaseName)
            oCommand.Parameters.AddWithValue("PSQLUsername", Encryption.Encrypt_Settings(_PSQLDatabaseUsername))
            oCommand.Parameters.AddWithValue("PSQLPassword", Encryption.Encrypt_Settings(_PSQLDatabasePassword))

            ' PostgreSQL settings
            oCommand.Parameters.AddWithValue("PostgresServer", _PostgresDatabaseServer)
            oCommand.Parameters.AddWithValue("PostgresDatabase", _PostgresDatabaseName)
            oCommand.Parameters.AddWithValue("PostgresUsername", Encryption.Encrypt_Settings(_PostgresDatabaseUsername))
            oCommand.Parameters.AddWithValue("PostgresPassword", Encryption.Encrypt_Settings(_PostgresDatabasePassword))

            ' DELETE and INSERT run as a single batch in one round trip inside the transaction.
            oCommand.ExecuteNonQuery()
            oTransaction.Commit()
            oCommand.Dispose()

        Catch ex As Exception
            ' Disposing an uncommitted transaction rolls it back, which is what leaves the earlier
            ' row in place.
            If oTransaction IsNot Nothing Then oTransaction.Dispose()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the provider connection string for the engine chosen by DatabaseType. Field values
    ''' are joined in without quoting. An engine not matched by any branch returns "", the value set
    ''' on the first line.
    ''' </summary>
    Public Function ConnectionString() As String
        ConnectionString = ""

        If DatabaseType = DatabaseTypes.MSSQL Then
            ConnectionString = ""
            If _SQLDatabaseAuthType = DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType.Windows Then
                ' Windows auth ignores the stored username and password and uses the process
                ' identity. Both MSSQL forms give up on connecting after 10 seconds.
                ConnectionString = "Server=" + _SQLDatabaseServer + ";Database=" + _SQLDatabaseName + ";Connect Timeout=10;Trusted_Connection=True;"
            Else
                ConnectionString = "Password=" + _SQLDatabasePassword + ";User ID=" + _SQLDatabaseUsername + ";Initial Catalog=" + _SQLDatabaseName + ";Data Source=" + _SQLDatabaseServer + ";Connect Timeout=10"
            End If
        ElseIf DatabaseType = DatabaseTypes.Firebird Then
            ' Uses the fixed reporting credentials from the FBUsername and FBPassword getters
            ' under the RDB$ADMIN role. CheckFirebirdLogin is what creates that user and grants
            ' the role.
            ConnectionString = "User=" & FBUsername & ";Password=" & FBPassword & ";Database=" & _FBDatabase & ";DataSource=" & _FBServer & ";Dialect=3;Charset=NONE;Role=RDB$ADMIN;Connection lifetime=15;Pooling=true;MinPoolSize=0;MaxPoolSize=50;Packet Size=8192;ServerType=0;"
        ElseIf DatabaseType = DatabaseTypes.Pervasive Then
            ConnectionString = "Server Name=" + _PSQLDatabaseServer + ";Database Name=" + _PSQLDatabaseName + ";User ID=" + _PSQLDatabaseUsername + ";Password=" + _PSQLDatabasePassword + ";"
        ElseIf DatabaseType = DatabaseTypes.Postgres Then
            ' Server and port come from the split properties. For example, "db01:5433" gives
            ' "Server=db01;Port=5433;…" and "db01" gives "Server=db01;Port=5432;…".
            ConnectionString = "Server=" + PostgresDatabaseServerModified + ";Port=" + PostgresDatabasePortModified + ";Database=" + _PostgresDatabaseName + ";UserName=" + _PostgresDatabaseUsername + ";Password=" + _PostgresDatabasePassword + ";"
        End If
    End Function


    ''' <summary>
    ''' Connects as the Firebird administrator on the default port 3050, not with the reporting
    ''' user. It creates the reporting user with the admin role, then calls SetUpFirebirdPermissions
    ''' as that user. It is meant to be safe to rerun: failures of the CREATE and GRANT statements
    ''' are ignored.
    ''' </summary>
    Public Sub CheckFirebirdLogin()

        Dim sSQLConnect As String
        Try

            sSQLConnect = "User=" & "SYSDBA" & ";Password=" & "masterkey"
            sSQLConnect = sSQLConnect & ";Database=" & _FBDatabase & ";DataSource=" & _FBServer & ";Port=3050;Dialect=3;Charset=NONE;Role=;Connection lifetime=15;Pooling=true;MinPoolSize=0;MaxPoolSize=50;Packet Size=8192;ServerType=0;"

            Dim oConnection As New FbConnection(sSQLConnect)
            oConnection.Open()

            Dim oCommand As New FbCommand
            oCommand.Connection = oConnection
            oCommand.CommandType = CommandType.Text

            ' Create reporting user, give admin role
            oCommand.CommandText = "CREATE USER " + Me.FBUsername + " PASSWORD '" + Me.FBPassword + "' GRANT ADMIN ROLE;"
            ' This fails when the user already exists. The error is swallowed so that the GRANT
            ' and the permission pass below still run.
            Try
                oCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' Grant admin role to user
            oCommand.CommandText = "GRANT RDB$ADMIN TO " + Me.FBUsername + ";"
            ' Errors here, such as the role already being granted, are ignored for the same
            ' reason.
            Try
                oCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            oCommand.Dispose()

            oConnection.Close()
            oConnection.Dispose()

            ' Runs only after the admin connection is closed. It opens its own connection with the
            ' reporting credentials, which must exist and hold the role by this point.
            SetUpFirebirdPermissions()

        Catch ex As Exception
            ' Any error opening the admin connection, or in SetUpFirebirdPermissions, lands here
            ' and is shown in a popup.
            PopupError(ex.Message, "Error setting up firebird permissions")
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing unless DatabaseType is Firebird. It finds user tables and procedures the
    ''' reporting user has no privilege on yet and grants it access one object at a time. Objects
    ''' already granted are skipped by the queries, so repeated runs only touch new objects.
    ''' </summary>
    Public Sub SetUpFirebirdPermissions()
        If Me.DatabaseType = DatabaseTypes.Firebird Then
            Dim sSQL As String
            Dim oSelectCmd As FbCommand
            Dim oReader As FbDataReader
            ' Connects through ConnectionString, so it runs as the reporting user with the
            ' RDB$ADMIN role rather than as the administrator.
            Dim oConnection As New FbConnection(Me.ConnectionString)
            Try
                oConnection.Open()

                sSQL = ""

                ' RDB$SYSTEM_FLAG=0 limits the list to user-defined tables and views, so system
                ' tables are never granted.
                sSQL = sSQL & "SELECT RDB$RELATION_NAME AS TABLENAME FROM RDB$RELATIONS WHERE RDB$SYSTEM_FLAG=0" & vbCrLf
                sSQL = sSQL & "AND RDB$RELATION_NAME NOT IN (" & vbCrLf
                ' Object type 0 marks table and view privileges. Any such row for the reporting
                ' user removes that table from the list. The user name is placed straight into the
                ' SQL text.
                sSQL = sSQL & "  SELECT DISTINCT RDB$RELATION_NAME FROM RDB$USER_PRIVILEGES WHERE RDB$USER='" & FBUsername & "' AND RDB$OBJECT_TYPE=0     " & vbCrLf
                sSQL = sSQL & ") ORDER BY RDB$RELATION_NAME" & vbCrLf

                oSelectCmd = New FbCommand
                oSelectCmd.Connection = oConnection
                oSelectCmd.CommandType = CommandType.Text
                oSelectCmd.CommandText = sSQL
                ' The grant commands below run on the same connection while this reader is still
                ' open.
                oReader = oSelectCmd.ExecuteReader()
                While oReader.Read()

                    ' Each grant has its own Try, so one table that cannot be granted does not
                    ' stop the rest of the loop.
                    Try
                        ' Update the permissions
                        Dim command As FbCommand = New FbCommand
                        command.Connection = oConnection
                        command.CommandType = CommandType.Text
                        command.CommandText = "GRANT ALL ON " & oReader(0).ToString() & " TO " & FBUsername & ";"
                        command.ExecuteNonQuery()
                        command.Dispose()
                        command = Nothing
                    Catch ex As Exception
                    End Try

                End While
                oReader.Close()

                oSelectCmd.Dispose()
                oSelectCmd = Nothing

                ' Now make sure the reporting user has access to all the procedures!
                sSQL = ""

                ' The second pass uses the same pattern for stored procedures, again limited to
                ' non-system ones.
                sSQL = sSQL & "SELECT RDB$PROCEDURE_NAME AS PROCEDURENAME FROM RDB$PROCEDURES WHERE RDB$SYSTEM_FLAG=0" & vbCrLf
                sSQL = sSQL & "AND RDB$PROCEDURE_NAME NOT IN (" & vbCrLf
                ' Object type 5 marks procedure privileges, so procedures the user can already run
                ' are left out.
                sSQL = sSQL & "  SELECT DISTINCT RDB$RELATION_NAME FROM RDB$USER_PRIVILEGES WHERE RDB$USER='" & FBUsername & "' AND RDB$OBJECT_TYPE=5     " & vbCrLf
                sSQL = sSQL & ") ORDER BY RDB$PROCEDURE_NAME" & vbCrLf

                oSelectCmd = New FbCommand
                oSelectCmd.Connection = oConnection
                oSelectCmd.CommandType = CommandType.Text
                oSelectCmd.CommandText = sSQL
                oReader = oSelectCmd.ExecuteReader()
                While oReader.Read()

                    Try
                        ' Update the permissions
                        Dim command As FbCommand = New FbCommand
                        command.Connection = oConnection
                        command.CommandType = CommandType.Text
                        ' EXECUTE is the only privilege granted on procedures. Failures are
                        ' swallowed per procedure, as with tables.
                        command.CommandText = "GRANT EXECUTE ON PROCEDURE " & oReader(0).ToString() & " TO " & FBUsername & ";"
                        command.ExecuteNonQuery()
                        command.Dispose()
                        command = Nothing
                    Catch ex As Exception
                    End Try

                End While
                oReader.Close()

                oSelectCmd.Dispose()
                oSelectCmd = Nothing

            Finally
                ' The Finally closes the connection even when a query throws. There is no Catch,
                ' so that exception then goes back to the caller; from CheckFirebirdLogin it ends
                ' up in its popup.
                oConnection.Close()
                oConnection.Dispose()
                oConnection = Nothing
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Adds the "pssSNAP" prefix and sends the request to the engine-specific loader. For example,
    ''' "Sales" becomes the view "pssSNAPSales". SQL must be only the query that follows AS. A
    ''' DatabaseType matched by no branch does nothing.
    ''' </summary>
    Public Sub LoadView(ByVal ViewName As String, ByVal SQL As String, Optional verbose As Boolean = True)
        ViewName = "pssSNAP" & ViewName

        If DatabaseType = DatabaseTypes.MSSQL Then
            LoadSQLView(ViewName, SQL, verbose)
        ElseIf DatabaseType = DatabaseTypes.Firebird Then
            LoadFirebirdView(ViewName, SQL, verbose)
        ElseIf DatabaseType = DatabaseTypes.Pervasive Then
            LoadPervasiveView(ViewName, SQL, verbose)
        ElseIf DatabaseType = DatabaseTypes.Postgres Then
            LoadPostgresView(ViewName, SQL, verbose)
        End If
    End Sub


    ''' <summary>
    ''' Drops the view if it exists and recreates it. Success or failure is reported by popup when
    ''' verbose is True, otherwise through the logger. Exceptions never reach the caller.
    ''' </summary>
    Public Sub LoadSQLView(ByVal ViewName As String, ByVal SQL As String, Optional verbose As Boolean = True)

        Dim sSQL As String = ""
        Dim oCommand As New SqlCommand()
        Dim oConnection As New SqlConnection()
        Dim sTemp As String
        Try
            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.CommandType = CommandType.Text
            oCommand.Parameters.Clear()
            oCommand.Connection = oConnection

            ' The existence check returns the text '1' or '0', which is compared as a string just
            ' below.
            oCommand.CommandText = "IF EXISTS(SELECT * FROM sysobjects WHERE TYPE='V' AND NAME=@ViewName) SELECT '1' ELSE SELECT '0'"
            oCommand.Parameters.AddWithValue("ViewName", ViewName)
            sTemp = oCommand.ExecuteScalar.ToString()
            ' The drop and the create are separate statements, so a failed CREATE leaves the
            ' database with no view of this name.
            If sTemp = "1" Then
                oCommand.Parameters.Clear()
                oCommand.CommandText = "DROP VIEW [dbo].[" & Trim(ViewName) & "]"
                oCommand.ExecuteNonQuery()
            End If

            oCommand.Parameters.Clear()
            ' WITH ENCRYPTION hides the view's definition text inside SQL Server. SQL is appended
            ' as given.
            sSQL = "CREATE VIEW [dbo].[" & Trim(ViewName) & "] WITH ENCRYPTION AS "
            sSQL = sSQL & SQL
            oCommand.CommandText = sSQL
            oCommand.ExecuteNonQuery()

            If verbose = True Then
                PopupInfo("View '" & Trim(ViewName) & "' has now been added/updated on the business system database.", "View updated")
            Else
                Logger.info("View '" & Trim(ViewName) & "' has now been added/updated on the business system database.")

            End If

        Catch ex As Exception
            If verbose = True Then
                PopupError("Unable to create view in the database. " & ex.Message.ToString(), "Error updating view")
            Else
                Logger.errorlog("Unable to create view in the database. " & ex.Message.ToString())
            End If
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Firebird's CREATE OR ALTER handles both the new and the existing case in one statement, so
    ''' this loader has no existence check and no drop.
    ''' </summary>
    Public Sub LoadFirebirdView(ByVal ViewName As String, ByVal SQL As String, Optional verbose As Boolean = True)

        Dim sSQL As String = ""
        Dim oCommand As New FbCommand()
        Dim oConnection As New FbConnection()

        Try
            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.CommandType = CommandType.Text
            oCommand.Parameters.Clear()
            oCommand.Connection = oConnection

            oCommand.Parameters.Clear()
            ' The name is trimmed, and SQL must start with the query that follows AS.
            sSQL = "CREATE OR ALTER VIEW " & Trim(ViewName) & " AS "
            sSQL = sSQL & SQL
            oCommand.CommandText = sSQL
            oCommand.ExecuteNonQuery()

            If verbose = True Then
                PopupInfo("View '" & Trim(ViewName) & "' has now been added/updated on the business system database.", "View updated")
            Else
                Logger.info("View '" & Trim(ViewName) & "' has now been added/updated on the business system database.")
            End If
        Catch ex As Exception
            If verbose = True Then
                PopupError("Unable to create view in the database. " & ex.Message.ToString(), "Error updating view")
            Else
                Logger.errorlog("Unable to create view in the database. " & ex.Message.ToString())
            End If
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The Pervasive loader follows the same check, drop and create sequence as LoadSQLView, using
    ''' Pervasive's X$View catalog.
    ''' </summary>
    Public Sub LoadPervasiveView(ByVal ViewName As String, ByVal SQL As String, Optional verbose As Boolean = True)
        Dim sSQL As String = ""
        Dim oCommand As New PsqlCommand()
        Dim oConnection As New PsqlConnection()
        Dim sTemp As String
        Try
            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.CommandType = CommandType.Text
            oCommand.Parameters.Clear()
            oCommand.Connection = oConnection

            ' The Pervasive provider uses positional ? markers, so the parameter name is left
            ' empty and only the order matters.
            oCommand.CommandText = "SELECT COUNT(*) AS RecordCount FROM X$View WHERE Xv$Name=?"
            oCommand.Parameters.AddWithValue("", ViewName)
            sTemp = oCommand.ExecuteScalar.ToString()
            ' The drop happens only when the count is exactly 1. Any other count skips the drop,
            ' and the CREATE then runs against whatever is already there.
            If sTemp = "1" Then
                oCommand.Parameters.Clear()
                oCommand.CommandText = "DROP VIEW " & Trim(ViewName)
                oCommand.ExecuteNonQuery()
            End If

            oCommand.Parameters.Clear()
            sSQL = "CREATE VIEW " & Trim(ViewName) & " AS "
            sSQL = sSQL & SQL
            oCommand.CommandText = sSQL
            oCommand.ExecuteNonQuery()

            If verbose = True Then
                PopupInfo("View '" & Trim(ViewName) & "' has now been added/updated on the business system database.", "View updated")
            Else
                Logger.info("View '" & Trim(ViewName) & "' has now been added/updated on the business system database.")
            End If
        Catch ex As Exception
            If verbose = True Then
                PopupError("Unable to create view in the database. " & ex.Message.ToString(), "Error updating view")
            Else
                Logger.errorlog("Unable to create view in the database. " & ex.Message.ToString())
            End If
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The PostgreSQL loader checks information_schema for the view in the public schema, drops it
    ''' if present, then creates it again.
    ''' </summary>
    Public Sub LoadPostgresView(ByVal ViewName As String, ByVal SQL As String, Optional verbose As Boolean = True)

        Dim sSQL As String = ""
        Dim oCommand As New NpgsqlCommand()
        Dim oConnection As New NpgsqlConnection()
        Dim sTemp As String
        Try
            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.CommandType = CommandType.Text
            oCommand.Parameters.Clear()
            oCommand.Connection = oConnection

            oCommand.CommandText = "select count(*) from information_schema.views where table_schema='public' and table_name=@ViewName"
            ' The name is lowered because PostgreSQL folds unquoted identifiers to lower case.
            ' "pssSNAPSales" is therefore stored, and must be looked up, as "pssnapsales".
            oCommand.Parameters.AddWithValue("ViewName", ViewName.ToLower)
            sTemp = oCommand.ExecuteScalar.ToString()
            If sTemp = "1" Then
                oCommand.Parameters.Clear()
                ' The DROP and CREATE below use the unquoted name, so PostgreSQL folds it the same
                ' way and it matches the lowered lookup.
                oCommand.CommandText = "DROP VIEW " & Trim(ViewName)
                oCommand.ExecuteNonQuery()
            End If

            oCommand.Parameters.Clear()
            sSQL = "CREATE VIEW " & Trim(ViewName) & " AS "
            sSQL = sSQL & SQL
            oCommand.CommandText = sSQL
            oCommand.ExecuteNonQuery()

            If verbose = True Then
                PopupInfo("View '" & Trim(ViewName) & "' has now been added/updated on the business system database.", "View updated")
            Else
                Logger.info("View '" & Trim(ViewName) & "' has now been added/updated on the business system database.")

            End If
        Catch ex As Exception
            If verbose = True Then
                PopupError("Unable to create view in the database. " & ex.Message.ToString(), "Error updating view")
            Else
                Logger.errorlog("Unable to create view in the database. " & ex.Message.ToString())
            End If
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Works like LoadView with the "pssSNAPSP" prefix. For example, "Totals" becomes
    ''' "pssSNAPSPTotals". SQL must hold everything after the procedure name: parameters and body,
    ''' in the target engine's syntax.
    ''' </summary>
    Public Sub LoadStoredProc(ByVal Name As String, ByVal SQL As String, Optional verbose As Boolean = True)
        Name = "pssSNAPSP" & Name

        If DatabaseType = DatabaseTypes.MSSQL Then
            LoadSQLStoredProc(Name, SQL, verbose)
        ElseIf DatabaseType = DatabaseTypes.Firebird Then
            LoadFirebirdStoredProc(Name, SQL, verbose)
        ElseIf DatabaseType = DatabaseTypes.Pervasive Then
            LoadPervasiveStoredProc(Name, SQL, verbose)
        ElseIf DatabaseType = DatabaseTypes.Postgres Then
            LoadPostgresStoredProc(Name, SQL, verbose)
        End If
    End Sub

    ''' <summary>
    ''' Same check, drop and create flow as LoadSQLView, but for type 'P' objects. The procedure is
    ''' created without WITH ENCRYPTION.
    ''' </summary>
    Public Sub LoadSQLStoredProc(ByVal Name As String, ByVal SQL As String, Optional verbose As Boolean = True)

        Dim sSQL As String = ""
        Dim oCommand As New SqlCommand()
        Dim oConnection As New SqlConnection()
        Dim sTemp As String
        Try
            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.CommandType = CommandType.Text
            oCommand.Parameters.Clear()
            oCommand.Connection = oConnection

            ' A '1' from this check means a procedure with this exact name already exists.
            oCommand.CommandText = "IF EXISTS(SELECT * FROM sysobjects WHERE TYPE='P' AND NAME=@Name) SELECT '1' ELSE SELECT '0'"
            oCommand.Parameters.AddWithValue("Name", Name)
            sTemp = oCommand.ExecuteScalar.ToString()
            If sTemp = "1" Then
                oCommand.Parameters.Clear()
                oCommand.CommandText = "DROP PROCEDURE [dbo].[" & Trim(Name) & "]"
                oCommand.ExecuteNonQuery()
            End If

            oCommand.Parameters.Clear()
            ' Only a space separates the name from SQL, so SQL starts with the parameter list or
            ' with AS.
            sSQL = "CREATE PROCEDURE [dbo].[" & Trim(Name) & "] "
            sSQL = sSQL & SQL
            oCommand.CommandText = sSQL
            oCommand.ExecuteNonQuery()

            If verbose = True Then
                PopupInfo("Stored procedure '" & Trim(Name) & "' has now been added/updated on the business system database.", "Stored procedure updated")
            Else
                Logger.info("Stored procedure '" & Trim(Name) & "' has now been added/updated on the business system database.")
            End If
        Catch ex As Exception
            If verbose = True Then
                PopupError("Unable to create stored procedure in the database. " & ex.Message.ToString(), "Error updating stored procedure")
            Else
                Logger.errorlog("Unable to create stored procedure in the database. " & ex.Message.ToString())
            End If
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' CREATE OR ALTER covers both new and existing procedures, as in LoadFirebirdView.
    ''' </summary>
    Public Sub LoadFirebirdStoredProc(ByVal Name As String, ByVal SQL As String, Optional verbose As Boolean = True)

        Dim sSQL As String = ""
        Dim oCommand As New FbCommand()
        Dim oConnection As New FbConnection()

        Try
            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.CommandType = CommandType.Text
            oCommand.Parameters.Clear()
            oCommand.Connection = oConnection

            oCommand.Parameters.Clear()
            ' SQL must start with the Firebird parameter and RETURNS clauses, or with AS.
            sSQL = "CREATE OR ALTER PROCEDURE " & Trim(Name) & "  "
            sSQL = sSQL & SQL
            oCommand.CommandText = sSQL
            oCommand.ExecuteNonQuery()

            If verbose = True Then
                PopupInfo("Stored procedure '" & Trim(Name) & "' has now been added/updated on the business system database.", "View updated")
            Else
                Logger.info("Stored procedure '" & Trim(Name) & "' has now been added/updated on the business system database.")
            End If
        Catch ex As Exception
            If verbose = True Then
                PopupError("Unable to create stored procedure in the database. " & ex.Message.ToString(), "Error updating stored procedure")
            Else
                Logger.errorlog("Unable to create stored procedure in the database. " & ex.Message.ToString())
            End If
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Looks the name up in Pervasive's X$Proc catalog with a positional parameter, drops the
    ''' procedure if it is found, then creates it.
    ''' </summary>
    Public Sub LoadPervasiveStoredProc(ByVal Name As String, ByVal SQL As String, Optional verbose As Boolean = True)
        Dim sSQL As String = ""
        Dim oCommand As New PsqlCommand()
        Dim oConnection As New PsqlConnection()
        Dim sTemp As String
        Try
            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.CommandType = CommandType.Text
            oCommand.Parameters.Clear()
            oCommand.Connection = oConnection

            ' Like the view check, only a count of exactly 1 causes the drop.
            oCommand.CommandText = "SELECT COUNT(*) AS RecordCount FROM X$Proc WHERE Xp$Name=?"
            oCommand.Parameters.AddWithValue("", Name)
            sTemp = oCommand.ExecuteScalar.ToString()
            If sTemp = "1" Then
                oCommand.Parameters.Clear()
                oCommand.CommandText = "DROP PROCEDURE " & Trim(Name)
                oCommand.ExecuteNonQuery()
            End If

            oCommand.Parameters.Clear()
            sSQL = "CREATE PROCEDURE " & Trim(Name) & "  "
            sSQL = sSQL & SQL
            oCommand.CommandText = sSQL
            oCommand.ExecuteNonQuery()

            If verbose = True Then
                PopupInfo("Stored procedure '" & Trim(Name) & "' has now been added/updated on the business system database.", "View updated")
            Else
                Logger.info("Stored procedure '" & Trim(Name) & "' has now been added/updated on the business system database.")
            End If
        Catch ex As Exception
            If verbose = True Then
                PopupError("Unable to create stored procedure in the database. " & ex.Message.ToString(), "Error updating stored procedure")
            Else
                Logger.errorlog("Unable to create stored procedure in the database. " & ex.Message.ToString())
            End If
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' PostgreSQL version of the procedure loader. It only matches routines of type PROCEDURE in
    ''' the public schema, so a function with the same name is not found or dropped.
    ''' </summary>
    Public Sub LoadPostgresStoredProc(ByVal Name As String, ByVal SQL As String, Optional verbose As Boolean = True)

        Dim sSQL As String = ""
        Dim oCommand As New NpgsqlCommand()
        Dim oConnection As New NpgsqlConnection()
        Dim sTemp As String
        Try
            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.CommandType = CommandType.Text
            oCommand.Parameters.Clear()
            oCommand.Connection = oConnection

            ' Looked up by the lowered name, as LoadPostgresView does. Dropped first, since CREATE OR
            ' REPLACE cannot change a procedure's parameters.
            oCommand.CommandText = "select count(*) from information_schema.routines where routine_schema='public' and routine_type='PROCEDURE' and routine_name=@Name"
            oCommand.Parameters.AddWithValue("Name", Name.ToLower)
            sTemp = oCommand.ExecuteScalar.ToString()
            If sTemp = "1" Then
                oCommand.Parameters.Clear()
                oCommand.CommandText = "DROP PROCEDURE " & Trim(Name)
                oCommand.ExecuteNonQuery()
            End If

            oCommand.Parameters.Clear()
            ' SQL must start with the parenthesised parameter list, followed by the language and
            ' body clauses.
            sSQL = "CREATE PROCEDURE " & Trim(Name) & " "
            sSQL = sSQL & SQL
            oCommand.CommandText = sSQL
            oCommand.ExecuteNonQuery()

            If verbose = True Then
                PopupInfo("Stored procedure '" & Trim(Name) & "' has now been added/updated on the business system database.", "Stored procedure updated")
            Else
                Logger.info("Stored procedure '" & Trim(Name) & "' has now been added/updated on the business system database.")
            End If
        Catch ex As Exception
            If verbose = True Then
                PopupError("Unable to create stored procedure in the database. " & ex.Message.ToString(), "Error updating stored procedure")
            Else
                Logger.errorlog("Unable to create stored procedure in the database. " & ex.Message.ToString())
            End If
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Nothing means the version has not been fetched yet. Once any lookup has run, this holds its
    ''' result, including "" after a failure.
    ''' </summary>
    Private _ProductVersion As String = Nothing


    ''' <summary>
    ''' Runs the version query for the current business system once and caches the result. Later
    ''' calls return the cache without touching the database and leave problem unchanged. The cache
    ''' is never cleared here, so changing BusinessSystemType or reloading settings afterwards still
    ''' returns the first result.
    ''' </summary>
    Function GetProductVersion(Optional ByVal VerboseErrors As Boolean = True, Optional ByRef problem As String = "") As String
        ' A failed lookup stores "" rather than Nothing, so it is not retried on later calls.
        If IsNothing(_ProductVersion) Then
            If _BusinessSystem = BusinessSystems.Evolution Then
                _ProductVersion = GetEvolutionVersion(VerboseErrors, problem)
            ElseIf _BusinessSystem = BusinessSystems.Vision Then
                _ProductVersion = GetVisionVersion(VerboseErrors, problem)
            ElseIf _BusinessSystem = BusinessSystems.Ostendo Then
                _ProductVersion = GetOstendoVersion(VerboseErrors, problem)
            ElseIf _BusinessSystem = BusinessSystems.Partner Then
                _ProductVersion = GetPartnerVersion(VerboseErrors, problem)
            ElseIf _BusinessSystem = BusinessSystems.Visipay Then
                _ProductVersion = GetVisipayVersion(VerboseErrors, problem)
            ElseIf _BusinessSystem = BusinessSystems.ABM Then
                _ProductVersion = GetABMVersion(VerboseErrors, problem)
            ElseIf _BusinessSystem = BusinessSystems.Accpac Then
                _ProductVersion = GetAccpacVersion(VerboseErrors, problem)
            ElseIf _BusinessSystem = BusinessSystems.Exo Then
                _ProductVersion = GetExoVersion(VerboseErrors, problem)
            ElseIf _BusinessSystem = BusinessSystems.SAPB1 Then
                _ProductVersion = GetSAPB1Version(VerboseErrors, problem)
            ElseIf _BusinessSystem = BusinessSystems.Odoo Then
                _ProductVersion = GetOdooVersion(VerboseErrors, problem)
            Else
                ' A business system with no version query caches "" as well.
                _ProductVersion = ""
            End If
        End If
        Return _ProductVersion
    End Function

    Private _ProductVersionForSorting As String = ""
    ''' <summary>
    ''' Reads the cached field directly and never triggers a lookup. It returns Nothing until
    ''' GetProductVersion has run, and Evolution and Odoo values are passed through
    ''' Common.EvoVersionStringFixForComparison first.
    ''' </summary>
    ReadOnly Property GetProductVersionForSorting() As String
        Get
            Dim s As String = _ProductVersion
            If BusinessSystemType = BusSysDatabase.BusinessSystems.Evolution Then
                s = Common.EvoVersionStringFixForComparison(s)
            ElseIf BusinessSystemType = BusSysDatabase.BusinessSystems.Odoo Then
                s = Common.EvoVersionStringFixForComparison(s)
            End If
            Return s
        End Get
    End Property

    ''' <summary>
    ''' Each Get…Version function opens a connection from ConnectionString, runs one scalar query
    ''' against that product's own tables and returns the text. On any error it fills problem, shows
    ''' it in a message box when VerboseErrors is True, and returns "".
    ''' </summary>
    Private Function GetEvolutionVersion(Optional ByVal VerboseErrors As Boolean = True, Optional ByRef problem As String = "") As String
        Dim oCommand As New SqlCommand
        Dim oConnection As New SqlConnection
        Try

            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.Connection = oConnection
            oCommand.CommandType = CommandType.Text
            oCommand.CommandText = "SELECT cValue FROM _etblSystem WHERE cIdentity='Ver_App'"

            ' When the query finds no row, ExecuteScalar returns Nothing and ToString throws. The
            ' catch below then reports it and returns "".
            Return oCommand.ExecuteScalar.ToString()

        Catch ex As Exception
            problem = "Error returning Evolution version. " & ex.Message.ToString()
            If VerboseErrors = True Then
                MsgBox(problem)
            End If
            Return ""
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Vision keeps its database version under the 'DBVersion' key. SetUpVisionRibbonBar converts
    ''' this text to an integer.
    ''' </summary>
    Private Function GetVisionVersion(Optional ByVal VerboseErrors As Boolean = True, Optional ByRef problem As String = "") As String
        Dim oCommand As New SqlCommand
        Dim oConnection As New SqlConnection
        Try

            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.Connection = oConnection
            oCommand.CommandType = CommandType.Text
            oCommand.CommandText = "SELECT Value FROM [core].[SystemCore] WHERE [Key]='DBVersion'"

            Return oCommand.ExecuteScalar.ToString()

        Catch ex As Exception
            problem = "Error returning Vision version. " & vbCrLf & vbCrLf & "Error Details:" & vbCrLf & ex.Message.ToString()
            If VerboseErrors = True Then
                MsgBox(problem)
            End If
            Return ""
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same query as Vision, against the Visipay database. Only the error message differs.
    ''' </summary>
    Private Function GetVisipayVersion(Optional ByVal VerboseErrors As Boolean = True, Optional ByRef problem As String = "") As String
        Dim oCommand As New SqlCommand
        Dim oConnection As New SqlConnection
        Try

            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.Connection = oConnection
            oCommand.CommandType = CommandType.Text
            oCommand.CommandText = "SELECT Value FROM [core].[SystemCore] WHERE [Key]='DBVersion'"

            Return oCommand.ExecuteScalar.ToString()

        Catch ex As Exception
            problem = "Error returning Visipay version. " & ex.Message.ToString()
            If VerboseErrors = True Then
                MsgBox(problem)
            End If
            Return ""
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' TOP 1 without ORDER BY takes whichever COMPANY row SQL Server returns first.
    ''' </summary>
    Private Function GetABMVersion(Optional ByVal VerboseErrors As Boolean = True, Optional ByRef problem As String = "") As String
        Dim oCommand As New SqlCommand
        Dim oConnection As New SqlConnection
        Try

            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.Connection = oConnection
            oCommand.CommandType = CommandType.Text
            oCommand.CommandText = "SELECT TOP 1 VersionNumber FROM COMPANY"

            Return oCommand.ExecuteScalar.ToString()

        Catch ex As Exception
            problem = "Error returning ABM version. " & ex.Message.ToString()
            If VerboseErrors = True Then
                MsgBox(problem)
            End If
            Return ""
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The version reported is the program version of the 'GL' application entry.
    ''' </summary>
    Private Function GetAccpacVersion(Optional ByVal VerboseErrors As Boolean = True, Optional ByRef problem As String = "") As String
        Dim oCommand As New SqlCommand
        Dim oConnection As New SqlConnection
        Try

            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.Connection = oConnection
            oCommand.CommandType = CommandType.Text
            oCommand.CommandText = "SELECT TOP 1 PGMVER FROM CSAPP WHERE SELECTOR='GL'"

            Return oCommand.ExecuteScalar.ToString()

        Catch ex As Exception
            problem = "Error returning Accpac version. " & ex.Message.ToString()
            If VerboseErrors = True Then
                MsgBox(problem)
            End If
            Return ""
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Reads the first GENERAL_INFO row, again without ordering.
    ''' </summary>
    Private Function GetExoVersion(Optional ByVal VerboseErrors As Boolean = True, Optional ByRef problem As String = "") As String
        Dim oCommand As New SqlCommand
        Dim oConnection As New SqlConnection
        Try

            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.Connection = oConnection
            oCommand.CommandType = CommandType.Text
            oCommand.CommandText = "SELECT TOP 1 SOFTWARE_VERSION FROM GENERAL_INFO"

            Return oCommand.ExecuteScalar.ToString()

        Catch ex As Exception
            problem = "Error returning Exo version. " & ex.Message.ToString()
            If VerboseErrors = True Then
                MsgBox(problem)
            End If
            Return ""
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Reads the version column from the first ENPRISE_SECURITY row.
    ''' </summary>
    Private Function GetSAPB1Version(Optional ByVal VerboseErrors As Boolean = True, Optional ByRef problem As String = "") As String
        Dim oCommand As New SqlCommand
        Dim oConnection As New SqlConnection
        Try

            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.Connection = oConnection
            oCommand.CommandType = CommandType.Text
            oCommand.CommandText = "SELECT TOP 1 SBOVERSION FROM ENPRISE_SECURITY"

            Return oCommand.ExecuteScalar.ToString()

        Catch ex As Exception
            problem = "Error returning SAP B1 version. " & ex.Message.ToString()
            If VerboseErrors = True Then
                MsgBox(problem)
            End If
            Return ""
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Runs over Firebird, so ConnectionString supplies the reporting credentials that
    ''' CheckFirebirdLogin sets up.
    ''' </summary>
    Private Function GetOstendoVersion(Optional ByVal VerboseErrors As Boolean = True, Optional ByRef problem As String = "") As String
        Dim ovCommand As New FbCommand
        Dim ovConnection As New FbConnection
        Try

            ovConnection.ConnectionString = Me.ConnectionString
            ovConnection.Open()

            ovCommand.Connection = ovConnection
            ovCommand.CommandType = CommandType.Text
            ovCommand.CommandText = "select DBVersion from DATABASEINFO"

            Return ovCommand.ExecuteScalar.ToString()

        Catch ex As Exception
            problem = "Error returning Ostendo version. " & ex.Message.ToString()
            If VerboseErrors = True Then
                MsgBox(problem)
            End If
            Return ""
        Finally
            ovCommand.Dispose()
            ovConnection.Close()
            ovConnection.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Partner's version text is turned into a string of digits: each character becomes its
    ''' character code padded to three digits. For example, "A1" gives "065" &amp; "049" = "065049".
    ''' The commands are disposed only on success; this function has no Finally.
    ''' </summary>
    Private Function GetPartnerVersion(Optional ByVal VerboseErrors As Boolean = True, Optional ByRef problem As String = "") As String
        Try
            Dim c As Char
            Dim s As String
            Dim t As String = ""
            Dim osqlCommand As New PsqlCommand
            Dim osqlConnection As New PsqlConnection

            osqlConnection.ConnectionString = Me.ConnectionString
            osqlConnection.Open()

            osqlCommand.Connection = osqlConnection
            osqlCommand.CommandType = CommandType.Text
            osqlCommand.CommandText = "SELECT Version FROM SystemParameters WHERE ID=1"
            t = osqlCommand.ExecuteScalar.ToString()
            s = ""
            ' Format with "000" pads each code to exactly three digits, so the codes can be split
            ' apart again at every third digit.
            For Each c In t.ToCharArray()
                s = s & Format(Asc(c), "000")
            Next

            osqlCommand.Dispose()
            osqlCommand = Nothing

            osqlConnection.Close()
            osqlConnection.Dispose()
            osqlConnection = Nothing

            Return s

        Catch ex As Exception
            problem = "Error returning Partner version. " & ex.Message.ToString()
            If VerboseErrors = True Then
                MsgBox(problem)
            End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads Odoo's version from the module table, taking the module whose short description is
    ''' 'Base'.
    ''' </summary>
    Private Function GetOdooVersion(Optional ByVal VerboseErrors As Boolean = True, Optional ByRef problem As String = "") As String
        Dim oCommand As New NpgsqlCommand
        Dim oConnection As New NpgsqlConnection
        Try

            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.Connection = oConnection
            oCommand.CommandType = CommandType.Text
            oCommand.CommandText = "SELECT latest_version FROM public.ir_module_module where shortdesc = 'Base'"

            Return oCommand.ExecuteScalar.ToString()

        Catch ex As Exception
            problem = "Error returning Odoo version. " & ex.Message.ToString()
            If VerboseErrors = True Then
                MsgBox(problem)
            End If
            Return ""
        Finally
            oCommand.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Gives a display name for the business system. A value outside the enum gives "Unknown".
    ''' </summary>
    Function GetProductName() As String
        Select Case _BusinessSystem
            Case BusinessSystems.Evolution
                Return "Sage Pastel Evolution"
            Case BusinessSystems.Vision
                Return "Sybiz Vision"
            Case BusinessSystems.Ostendo
                Return "Ostendo"
            Case BusinessSystems.Partner
                Return "Sage Pastel Partner"
            Case BusinessSystems.Visipay
                Return "Sybiz Visipay"
            Case BusinessSystems.ABM
                Return "Advanced Business Manager"
            Case BusinessSystems.Accpac
                Return "Sage 300 ERP / Accpac"
            Case BusinessSystems.Exo
                Return "Exo"
            Case BusinessSystems.SAPB1
                Return "SAP B1"
            Case BusinessSystems.Odoo
                Return "Odoo"
            Case Else
                Return "Unknown"
        End Select
    End Function


    ''' <summary>
    ''' Handles a DevExpress dashboard's connection event by pointing its parameters at this
    ''' object's current settings. A custom string connection is matched by dashboard ID and
    ''' connection name and gets its stored string. Other connections are overwritten only when
    ''' their parameter type matches the engine DatabaseType selects; any other type is left as
    ''' designed.
    ''' </summary>
    Public Sub HandleDashboardConnection(ByRef conn As DevExpress.DashboardCommon.DashboardConfigureDataConnectionEventArgs, ByVal DashboardID As Integer, Optional ByVal Verbose As Boolean = True, Optional ByRef Problem As String = "")
        ' Need to manipulate the connection parameters object
        Logger.debug("Connection type name: " & conn.ConnectionParameters.GetType().Name.ToUpper())
        ' First see if it is a custom connection. If it is, then find the setting and use that.
        If conn.ConnectionParameters.GetType().Name.ToUpper() = "CUSTOMSTRINGCONNECTIONPARAMETERS" Then
            ' Custom connections are checked first because their stored string replaces the whole
            ' connection, so the database-specific branches do not apply to them.
            Dim customcon As New CustomConnections()
            Dim CustomConnectionID As Integer = customcon.GetCustomConnectionID(DashboardID, conn.ConnectionName)
            ' An ID of zero or less means no custom connection is stored for this dashboard and
            ' connection name.
            If CustomConnectionID > 0 Then
                Dim oParams As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = _
                   TryCast(conn.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters)
                Dim oConnection As New CustomConnection(CustomConnectionID)
                oParams.ConnectionString = oConnection.ConnectionString
                ' Returns here so the database-type checks below cannot touch a custom connection
                ' that has just been set.
                Return
            Else
                ' After a missed lookup, control falls through to the checks below. None of them
                ' match the custom parameter type, so the connection stays unchanged.
                If Verbose = True Then
                    PopupError("Custom connection string '" & conn.ConnectionName & "' not found for this dashboard. Please set it up as a custom connection.", "Custom connection not found")
                Else
                    Problem = "Custom connection string '" & conn.ConnectionName & "' not found for this dashboard. Please set it up as a custom connection."
                End If
            End If
        End If


        ' The match is on the runtime type name in upper case. A parameter object whose type name
        ' differs, such as a derived class, is left unchanged.
        If DatabaseType = DatabaseTypes.MSSQL Then
            If conn.ConnectionParameters.GetType().Name.ToUpper() = "MSSQLCONNECTIONPARAMETERS".ToUpper() Then
                Dim oParams As MsSqlConnectionParameters = TryCast(conn.ConnectionParameters, MsSqlConnectionParameters)
                oParams.ServerName = SQLDatabaseServer
                oParams.DatabaseName = SQLDatabaseName
                oParams.AuthorizationType = SQLDatabaseAuthType
                oParams.UserName = SQLDatabaseUsername
                oParams.Password = SQLDatabasePassword
            End If
        ElseIf DatabaseType = DatabaseTypes.Firebird Then
            If conn.ConnectionParameters.GetType().Name.ToUpper() = "FIREBIRDCONNECTIONPARAMETERS".ToUpper() Then
                Dim oParams As FireBirdConnectionParameters = TryCast(conn.ConnectionParameters, FireBirdConnectionParameters)
                oParams.ServerName = FBServer
                oParams.DatabaseName = FBDatabase
                oParams.UserName = FBUsername
                oParams.Password = FBPassword
                ' Local here is the DevExpress Firebird connection mode, chosen for every Firebird
                ' dashboard connection this code updates.
                oParams.ConnectionType = FireBirdConnectionType.Local
            End If
        ElseIf DatabaseType = DatabaseTypes.Pervasive Then
            If conn.ConnectionParameters.GetType().Name.ToUpper() = "PERVASIVESQLCONNECTIONPARAMETERS".ToUpper() Then
                Dim oParams As PervasiveSqlConnectionParameters = TryCast(conn.ConnectionParameters, PervasiveSqlConnectionParameters)
                oParams.ServerName = PSQLDatabaseServer
                oParams.DatabaseName = PSQLDatabaseName
                oParams.UserName = PSQLDatabaseUsername
                oParams.Password = PSQLDatabasePassword
            End If
        ElseIf DatabaseType = DatabaseTypes.Postgres Then
            If conn.ConnectionParameters.GetType().Name.ToUpper() = "POSTGRESQLCONNECTIONPARAMETERS".ToUpper() Then
                Dim oParams As PostgreSqlConnectionParameters = TryCast(conn.ConnectionParameters, PostgreSqlConnectionParameters)
                oParams.ServerName = PostgresDatabaseServerModified
                ' The port text from PostgresDatabasePortModified is converted implicitly to the
                ' numeric PortNumber property.
                oParams.PortNumber = PostgresDatabasePortModified
                oParams.DatabaseName = PostgresDatabaseName
                oParams.UserName = PostgresDatabaseUsername
                oParams.Password = PostgresDatabasePassword
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds or updates a Snapshot shortcut in the ribbon bar of a Vision database. The table layout
    ''' depends on Vision's database version, so this calls GetProductVersion, which may use a
    ''' cached value. The icon file is read from beside the executable and stored as bytes.
    ''' </summary>
    Public Sub SetUpVisionRibbonBar()
        If BusinessSystemType <> BusinessSystems.Vision Then
            PopupError("You can only set up the Vision ribbon bar shortcut when connected to a Vision database.", "Unable to create shortcut")
            Return
        End If

        ' Add record/update record into Vision's database to set up shortcut in ribbon bar
        Dim oCommand As SqlCommand
        Dim oConnection As SqlConnection
        Dim sSQL As String
        Try
            oCommand = New SqlCommand()
            oConnection = New SqlConnection
            oConnection.ConnectionString = Me.ConnectionString
            oConnection.Open()

            oCommand.Connection = oConnection
            oCommand.CommandType = CommandType.Text

            sSQL = ""
            ' The version text must be numeric: CInt throws on "" (for example, after a failed
            ' lookup), and the catch below reports that. For example, "136" or higher uses the
            ' newer layout keyed by group and title; "135" uses the older layout keyed by KeyCode.
            If CInt(Me.GetProductVersion()) >= 136 Then
                ' New management module version
                sSQL = sSQL & "IF EXISTS(SELECT * FROM [admin].[ExternalApplication] WHERE GroupName=@RibbonGroup AND Title=@ShortcutName) "
                sSQL = sSQL & " UPDATE [admin].[ExternalApplication] SET Path=@ApplicationPath, Groupname=@RibbonGroup, Title=@ShortcutName, ToolTip=@ToolTip, Icon=@Icon, SortOrder=0, IsActive=1 WHERE GroupName=@RibbonGroup AND Title=@ShortcutName"
                sSQL = sSQL & " ELSE"
                sSQL = sSQL & " INSERT INTO [admin].[ExternalApplication] ([Path],[GroupName],[Title],[Tooltip],[Parameters],[Icon],[SortOrder],[IsActive]) values (@ApplicationPath, @RibbonGroup, @ShortcutName, @ToolTip, '', @Icon, 0, 1)"
                oCommand.CommandText = sSQL
            Else
                ' Old management module version
                sSQL = sSQL & "IF EXISTS(SELECT * FROM [admin].[ExternalApplication] WHERE KeyCode=@KeyCode) "
                sSQL = sSQL & " UPDATE [admin].[ExternalApplication] SET Path=@ApplicationPath, Groupname=@RibbonGroup, Title=@ShortcutName, ToolTip=@ToolTip, Icon=@Icon WHERE KeyCode=@KeyCode"
                sSQL = sSQL & " ELSE"
                sSQL = sSQL & " INSERT INTO [admin].[ExternalApplication] ([KeyCode],[Path],[GroupName],[Title],[Tooltip],[Parameters],[Icon],[GroupOrder]) values (@KeyCode, @ApplicationPath, @RibbonGroup, @ShortcutName, @ToolTip, '', @Icon, 0)"
                oCommand.CommandText = sSQL
                ' KeyCode is added only in the older layout, because the newer SQL text does not
                ' reference it.
                oCommand.Parameters.AddWithValue("@KeyCode", "Snapshot")
            End If

            ' These four values are shared by both SQL variants. The path points at the running
            ' executable so that the shortcut starts this program.
            oCommand.Parameters.AddWithValue("@RibbonGroup", "AlroNix")
            oCommand.Parameters.AddWithValue("@ShortcutName", "Snapshot")
            oCommand.Parameters.AddWithValue("@Tooltip", "")
            oCommand.Parameters.AddWithValue("@ApplicationPath", AppInfo.ExeLocationIncludingFilename())
            Const image As String = "Snapshot.ico"
            ' Snapshot.ico must exist in the executable's folder. A missing file throws, and the
            ' shortcut is not written.
            Dim reader As New BinaryReader(File.OpenRead(AppInfo.ExeLocationDirectoryOnly() & "\" & image))
            ' Read the image to byte array
            Dim imageByte As Byte() = reader.ReadBytes(reader.BaseStream.Length)
            reader.Close()

            oCommand.Parameters.AddWithValue("@Icon", imageByte)

            ' A single batch decides between UPDATE and INSERT, so running this again refreshes
            ' the existing shortcut instead of adding a duplicate.
            oCommand.ExecuteNonQuery()
            PopupInfo("The shortcut to Snapshot has now been set up on the Vision ribbon bar.", "Shortcut Added to Vision")

            oConnection.Close()
            oConnection.Dispose()
            oCommand.Dispose()

        Catch ex As Exception
            ' Every failure, from the version check to the file read or the query, ends here with
            ' a popup. On those paths the connection and command are not closed by this method.
            PopupError("Unable to set up shortcut in the Vision ribbon bar. " & ex.Message.ToString(), "Unable to add shortcut to Vision")
        End Try
    End Sub

End Class
