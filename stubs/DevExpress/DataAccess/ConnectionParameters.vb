' Stand-in for DevExpress.DataAccess connection parameters, SQL connections and data sources.
' The parameter class names are kept: the program switches on GetType().Name.
Imports System.Data.Common

Namespace DevExpress.DataAccess.ConnectionParameters

    Public Enum MsSqlAuthorizationType
        Windows = 0
        SqlServer = 1
    End Enum

    Public Enum FireBirdConnectionType
        Local = 0
        Embedded = 1
    End Enum

    ''' <summary>Base of the connection parameters: each kind builds an ADO.NET connection string.</summary>
    Public MustInherit Class DataConnectionParametersBase
        ''' <summary>The provider name written in "XpoProvider=..." connection strings.</summary>
        Friend MustOverride ReadOnly Property ProviderKey As String
        ''' <summary>The ADO.NET connection string for the provider.</summary>
        Friend MustOverride Function BuildConnectionString() As String
        ''' <summary>Blanks the user name and password.</summary>
        Friend Overridable Sub Blackout()
        End Sub
    End Class

    Public MustInherit Class ServerConnectionParameters
        Inherits DataConnectionParametersBase

        Public Property ServerName As String = ""
        Public Property DatabaseName As String = ""
        Public Property UserName As String = ""
        Public Property Password As String = ""

        Friend Overrides Sub Blackout()
            UserName = ""
            Password = ""
        End Sub
    End Class

    Public Class MsSqlConnectionParameters
        Inherits ServerConnectionParameters

        Public Sub New()
        End Sub

        Public Sub New(serverName As String, databaseName As String, userName As String, password As String, authorizationType As MsSqlAuthorizationType)
            Me.ServerName = serverName
            Me.DatabaseName = databaseName
            Me.UserName = userName
            Me.Password = password
            Me.AuthorizationType = authorizationType
        End Sub

        Public Property AuthorizationType As MsSqlAuthorizationType

        Friend Overrides ReadOnly Property ProviderKey As String = "MSSqlServer"

        Friend Overrides Function BuildConnectionString() As String
            Dim b As New System.Data.SqlClient.SqlConnectionStringBuilder With {.DataSource = ServerName, .InitialCatalog = DatabaseName}
            If AuthorizationType = MsSqlAuthorizationType.Windows Then
                b.IntegratedSecurity = True
            Else
                b.UserID = UserName
                b.Password = Password
            End If
            Return b.ConnectionString
        End Function
    End Class

    ''' <summary>
    ''' Only the parameterless constructor exists in this stub, unlike DevExpress, whose
    ''' PostgreSqlConnectionParameters also has constructors taking the server, port, database, user
    ''' name and password.
    ''' </summary>
    Public Class PostgreSqlConnectionParameters
        Inherits ServerConnectionParameters

        Public Property PortNumber As Integer = 5432

        Friend Overrides ReadOnly Property ProviderKey As String = "Postgres"

        Friend Overrides Function BuildConnectionString() As String
            Dim b As New DbConnectionStringBuilder()
            b("Host") = ServerName
            b("Port") = PortNumber
            b("Database") = DatabaseName
            b("Username") = UserName
            b("Password") = Password
            Return b.ConnectionString
        End Function
    End Class

    Public Class FireBirdConnectionParameters
        Inherits ServerConnectionParameters

        Public Property ConnectionType As FireBirdConnectionType

        Friend Overrides ReadOnly Property ProviderKey As String = "Firebird"

        Friend Overrides Function BuildConnectionString() As String
            Dim b As New DbConnectionStringBuilder()
            If ConnectionType = FireBirdConnectionType.Local Then b("DataSource") = ServerName
            b("Database") = DatabaseName
            b("User") = UserName
            b("Password") = Password
            b("ServerType") = If(ConnectionType = FireBirdConnectionType.Embedded, 1, 0)
            Return b.ConnectionString
        End Function
    End Class

    Public Class PervasiveSqlConnectionParameters
        Inherits ServerConnectionParameters

        Friend Overrides ReadOnly Property ProviderKey As String = "Pervasive"

        Friend Overrides Function BuildConnectionString() As String
            Dim b As New DbConnectionStringBuilder()
            b("Server Name") = ServerName
            b("Database Name") = DatabaseName
            b("User ID") = UserName
            b("Password") = Password
            Return b.ConnectionString
        End Function
    End Class

    ''' <summary>A whole connection string, optionally starting with "XpoProvider=name;".</summary>
    Public Class CustomStringConnectionParameters
        Inherits DataConnectionParametersBase

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String = ""

        Friend Overrides ReadOnly Property ProviderKey As String
            Get
                Return SplitProvider(ConnectionString).Item1
            End Get
        End Property

        Friend Overrides Function BuildConnectionString() As String
            Return SplitProvider(ConnectionString).Item2
        End Function

        Friend Overrides Sub Blackout()
            ConnectionString = BlackoutString(ConnectionString)
        End Sub

        ''' <summary>Splits "XpoProvider=X;rest" into (X, rest); the provider defaults to MSSqlServer.</summary>
        Friend Shared Function SplitProvider(cs As String) As Tuple(Of String, String)
            Dim b As New DbConnectionStringBuilder()
            Try
                b.ConnectionString = If(cs, "")
            Catch ex As ArgumentException
                Return Tuple.Create("MSSqlServer", If(cs, ""))
            End Try
            Dim provider = "MSSqlServer"
            If b.ContainsKey("XpoProvider") Then
                provider = CStr(b("XpoProvider"))
                b.Remove("XpoProvider")
            End If
            Return Tuple.Create(provider, b.ConnectionString)
        End Function

        ''' <summary>The connection string without user names and passwords.</summary>
        Friend Shared Function BlackoutString(cs As String) As String
            Dim b As New DbConnectionStringBuilder()
            Try
                b.ConnectionString = If(cs, "")
            Catch ex As ArgumentException
                Return cs
            End Try
            For Each key In {"User ID", "UID", "User", "Username", "User Name", "Password", "PWD"}
                If b.ContainsKey(key) Then b.Remove(key)
            Next
            Return b.ConnectionString
        End Function
    End Class

End Namespace
