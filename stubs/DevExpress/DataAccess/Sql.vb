' Stand-in for DevExpress.DataAccess.Sql: a connection over ADO.NET providers and a data source of SQL queries.
Imports System.Data.Common
Imports System.Reflection
Imports DevExpress.DataAccess.ConnectionParameters

Namespace DevExpress.DataAccess.Sql

    ''' <summary>
    ''' A named connection. ConnectionString is either set directly ("XpoProvider=...;..." or plain SqlClient)
    ''' or built from ConnectionParameters. Providers other than SqlClient are loaded by name.
    ''' </summary>
    Public Class SqlDataConnection
        Implements IDisposable

        Private _connectionString As String
        Private _db As DbConnection
        Private _owner As Object

        Public Sub New()
        End Sub

        Public Sub New(name As String, parameters As DataConnectionParametersBase)
            Me.Name = name
            ConnectionParameters = parameters
        End Sub

        Public Property Name As String = ""
        Public Property ConnectionParameters As DataConnectionParametersBase

        ''' <summary>The string set, or the one built from the parameters (with its XpoProvider prefix).</summary>
        Public Property ConnectionString As String
            Get
                If _connectionString IsNot Nothing Then Return _connectionString
                If ConnectionParameters Is Nothing Then Return Nothing
                If TypeOf ConnectionParameters Is CustomStringConnectionParameters Then
                    Return DirectCast(ConnectionParameters, CustomStringConnectionParameters).ConnectionString
                End If
                Return "XpoProvider=" & ConnectionParameters.ProviderKey & ";" & ConnectionParameters.BuildConnectionString()
            End Get
            Set(value As String)
                _connectionString = value
            End Set
        End Property

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return _db IsNot Nothing AndAlso _db.State = ConnectionState.Open
            End Get
        End Property

        ''' <summary>Removes user names and passwords from the parameters and the connection string.</summary>
        Public Sub BlackoutCredentials()
            If ConnectionParameters IsNot Nothing Then ConnectionParameters.Blackout()
            If _connectionString IsNot Nothing Then _connectionString = CustomStringConnectionParameters.BlackoutString(_connectionString)
        End Sub

        Public Sub Open()
            If IsConnected Then Return
            Close()
            _db = CreateDbConnection(_owner)
            _db.Open()
        End Sub

        Public Sub Close()
            If _db IsNot Nothing Then
                _db.Dispose()
                _db = Nothing
                _owner = Nothing
            End If
        End Sub

        ''' <summary>The open ADO.NET connection (opened on first use).</summary>
        Friend Function GetOpenConnection() As DbConnection
            Open()
            Return _db
        End Function

        ''' <summary>Creates the provider connection from the current string or parameters.</summary>
        Private Function CreateDbConnection(ByRef owner As Object) As DbConnection
            Dim provider As String
            Dim cs As String
            If _connectionString IsNot Nothing OrElse TypeOf ConnectionParameters Is CustomStringConnectionParameters OrElse ConnectionParameters Is Nothing Then
                Dim parts = CustomStringConnectionParameters.SplitProvider(ConnectionString)
                provider = parts.Item1
                cs = parts.Item2
            Else
                provider = ConnectionParameters.ProviderKey
                cs = ConnectionParameters.BuildConnectionString()
            End If
            Select Case provider.ToLowerInvariant()
                Case "postgres", "postgresql", "npgsql"
                    Return DirectCast(CreateByName("Npgsql.NpgsqlConnection, Npgsql", cs), DbConnection)
                Case "firebird"
                    Return DirectCast(CreateByName("FirebirdSql.Data.FirebirdClient.FbConnection, FirebirdSql.Data.FirebirdClient", cs), DbConnection)
                Case "pervasive"
                    Return New PervasiveConnection(CreateByName("Pervasive.Data.SqlClient.PsqlConnection, Pervasive.Data.SqlClient", cs))
                ' In this stub, any provider name other than the three above opens a SqlClient
                ' connection with the rest of the string, while DevExpress also supports providers
                ' such as MySQL, Oracle and SQLite.
                Case Else
                    Return New System.Data.SqlClient.SqlConnection(cs)
            End Select
        End Function

        Private Shared Function CreateByName(typeName As String, connectionString As String) As Object
            Dim t = Type.GetType(typeName, False)
            If t Is Nothing Then Throw New InvalidOperationException("The database client " & typeName.Split(","c)(1).Trim() & " is not installed.")
            Dim c = Activator.CreateInstance(t)
            t.GetProperty("ConnectionString").SetValue(c, connectionString, Nothing)
            Return c
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    ''' <summary>
    ''' Wraps a client whose connection is not a DbConnection: it is opened by reflection and the
    ''' DbConnection it keeps inside is used for the commands.
    ''' </summary>
    Friend Class PervasiveConnection
        Inherits DbConnection

        Private ReadOnly _client As Object
        Private _inner As DbConnection

        Public Sub New(client As Object)
            _client = client
        End Sub

        Private Function Inner() As DbConnection
            If _inner Is Nothing Then
                If TypeOf _client Is DbConnection Then Return DirectCast(_client, DbConnection)
                For Each f In _client.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    If GetType(DbConnection).IsAssignableFrom(f.FieldType) Then _inner = DirectCast(f.GetValue(_client), DbConnection)
                Next
                If _inner Is Nothing Then Throw New InvalidOperationException("The Pervasive client gave no connection.")
            End If
            Return _inner
        End Function

        Public Overrides Property ConnectionString As String
            Get
                Return CStr(_client.GetType().GetProperty("ConnectionString").GetValue(_client, Nothing))
            End Get
            Set(value As String)
                _client.GetType().GetProperty("ConnectionString").SetValue(_client, value, Nothing)
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return Inner().Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Inner().DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Inner().ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If _inner Is Nothing AndAlso Not TypeOf _client Is DbConnection Then Return ConnectionState.Closed
                Return Inner().State
            End Get
        End Property

        Public Overrides Sub Open()
            _client.GetType().GetMethod("Open", Type.EmptyTypes).Invoke(_client, Nothing)
        End Sub

        Public Overrides Sub Close()
            _client.GetType().GetMethod("Close", Type.EmptyTypes).Invoke(_client, Nothing)
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Inner().ChangeDatabase(databaseName)
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return Inner().BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return Inner().CreateCommand()
        End Function
    End Class

    Public Class SqlDataSourceConnectionOptions
        Public Property CommandTimeout As Integer?
        Public Property CloseConnection As Boolean = True
    End Class

    ''' <summary>A query of a data source: its name and SQL text.</summary>
    Public Class CustomSqlQuery
        Public Sub New()
        End Sub

        Public Sub New(name As String, sql As String)
            Me.Name = name
            Me.Sql = sql
        End Sub

        ''' <summary>
        ''' This stub's query has no Parameters collection, unlike the DevExpress CustomSqlQuery.
        ''' Values reach the SQL only through the dictionary given to RunQuery.
        ''' </summary>
        Public Property Name As String = ""
        Public Property Sql As String = ""
    End Class

    ''' <summary>A named set of SQL queries run on one connection.</summary>
    Public Class SqlDataSource
        Inherits System.ComponentModel.Component

        Public Sub New()
            Me.New("", DirectCast(Nothing, DataConnectionParametersBase))
        End Sub

        Public Sub New(connectionName As String, parameters As DataConnectionParametersBase)
            Connection = New SqlDataConnection(connectionName, parameters)
            ConnectionOptions = New SqlDataSourceConnectionOptions()
            Queries = New List(Of CustomSqlQuery)()
        End Sub

        Public Property Name As String = ""
        Public ReadOnly Property Connection As SqlDataConnection
        Public ReadOnly Property ConnectionOptions As SqlDataSourceConnectionOptions
        ''' <summary>
        ''' A plain list here, where DevExpress uses a SqlQueryCollection.
        ''' </summary>
        Public ReadOnly Property Queries As List(Of CustomSqlQuery)

        ''' <summary>
        ''' Read-only in this stub, whereas in DevExpress ConnectionName can also be set.
        ''' </summary>
        Public ReadOnly Property ConnectionName As String
            Get
                Return Connection.Name
            End Get
        End Property

        Public Property ConnectionParameters As DataConnectionParametersBase
            Get
                Return Connection.ConnectionParameters
            End Get
            Set(value As DataConnectionParametersBase)
                Connection.ConnectionParameters = value
            End Set
        End Property

        ''' <summary>Runs one query with the given parameter values ("@Name" in the SQL; arrays expand to lists).</summary>
        Friend Function RunQuery(query As CustomSqlQuery, parameterValues As IDictionary(Of String, Object)) As DataTable
            ' This stub has no Fill. DevExpress fills every query of the data source, but here
            ' only the one query given is run, into a new DataTable named after it. Values are
            ' bound by finding their "@Name" in the SQL text rather than through query parameters.
            Dim db = Connection.GetOpenConnection()
            Using cmd = db.CreateCommand()
                Dim sql = query.Sql
                If ConnectionOptions.CommandTimeout.HasValue Then cmd.CommandTimeout = ConnectionOptions.CommandTimeout.Value
                If parameterValues IsNot Nothing Then
                    For Each kv In parameterValues.OrderByDescending(Function(p) p.Key.Length)
                        Dim marker = "@" & kv.Key
                        If sql.IndexOf(marker, StringComparison.OrdinalIgnoreCase) < 0 Then Continue For
                        Dim arr = TryCast(kv.Value, Array)
                        If arr IsNot Nothing AndAlso Not TypeOf kv.Value Is Byte() Then
                            Dim names As New List(Of String)
                            For i = 0 To arr.Length - 1
                                names.Add(marker & "_" & i)
                                AddParameter(cmd, kv.Key & "_" & i, arr.GetValue(i))
                            Next
                            If names.Count = 0 Then names.Add("NULL")
                            sql = Text.RegularExpressions.Regex.Replace(sql, Text.RegularExpressions.Regex.Escape(marker) & "\b", String.Join(", ", names), Text.RegularExpressions.RegexOptions.IgnoreCase)
                        Else
                            AddParameter(cmd, kv.Key, kv.Value)
                        End If
                    Next
                End If
                cmd.CommandText = sql
                Dim table As New DataTable(query.Name)
                Using reader = cmd.ExecuteReader()
                    table.Load(reader)
                End Using
                Return table
            End Using
        End Function

        Private Shared Sub AddParameter(cmd As DbCommand, name As String, value As Object)
            Dim p = cmd.CreateParameter()
            p.ParameterName = "@" & name
            p.Value = If(value, DBNull.Value)
            cmd.Parameters.Add(p)
        End Sub
    End Class

End Namespace

Namespace DevExpress.DataAccess.Wizard.Services

    ''' <summary>Supplies named connections to a designer.</summary>
    Public Interface IConnectionProviderService
        Function LoadConnection(connectionName As String) As DevExpress.DataAccess.Sql.SqlDataConnection
    End Interface

    ''' <summary>Stores named connections.</summary>
    Public Interface IConnectionStorageService
    End Interface

End Namespace

Namespace DevExpress.DataAccess

    ''' <summary>Raised when a dashboard item filters its data; carries the filter text.</summary>
    Public Class CustomFilterExpressionEventArgs
        Inherits EventArgs

        Public Property DataSourceName As String = ""
        Public Property QueryName As String = ""
        Public Property FilterExpression As String = ""
    End Class

End Namespace

Namespace DevExpress.DataAccess.UI.Wizard

    Public Class SqlWizardSettings
        Public Property EnableCustomSql As Boolean
    End Class

End Namespace
