' Every test runs against the SQL Server stand-in (stubs/SqlServer): started once here, with a
' Snapshot database made by DatabaseUpgrade.CreateDB and reached through Database.

<SetUpFixture>
Public Class TestServer
    ''' <summary>
    ''' The database every test works in; the TearDown in StartTests reconnects to it after a test
    ''' has switched the settings to another database.
    ''' </summary>
    Friend Const DbName As String = "Snapshot"
    Friend Shared Server As String
    ''' <summary>
    ''' Proc and Folder are kept so StopServer can end the server process and delete its data
    ''' folder.
    ''' </summary>
    Private Shared Proc As Process
    Private Shared Folder As String

    <OneTimeSetUp>
    Public Sub StartServer()
        Dim root = IO.Path.GetFullPath(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", ".."))
        Dim dll = IO.Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServerStandIn.dll")
        ' The server is built only when its dll is missing, and Run waits for the build to exit
        ' before the process is started.
        If Not IO.File.Exists(dll) Then Run("dotnet", "build """ & IO.Path.Combine(root, "stubs", "SqlServer", "SqlServer.vbproj") & """ -nologo -v q")
        Dim port As Integer
        ' The lambda gets the chosen port and uses it both as the listening port and in the data
        ' folder name; for example, port 50123 gives part002-50123 under the temp folder.
        Proc = StartStandIn("dotnet", Function(p) """" & dll & """ " & p & " """ & IO.Path.Combine(IO.Path.GetTempPath(), "part002-" & p) & """", port)
        ' This is the same path the lambda built, recomputed so that StopServer can delete it.
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), "part002-" & port)
        Server = "127.0.0.1," & port
        ' The database must exist before Connect, because Connect asserts that ConnectToDatabase
        ' succeeds against it.
        Assert.IsTrue(DatabaseUpgrade.CreateDB(Database.Instance.BuildConnectionString(Server, "", False, "sa", "x"), DbName))
        Connect(DbName)
    End Sub

    ''' <summary>Starts a stand-in on a free port of 127.0.0.1 and waits until it listens.</summary>
    Friend Shared Function StartStandIn(file As String, args As Func(Of Integer, String), ByRef port As Integer) As Process
        ' Binding port 0 lets the system pick a free port, and the listener is stopped at once so
        ' the new process can bind that port.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        port = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim started = Process.Start(New ProcessStartInfo(file, args(port)) With {.UseShellExecute = False})
        ' This polls up to 150 times at 200 ms, about 30 seconds; if the server never listens, the
        ' process is still returned and the first connection is what fails.
        For i = 1 To 150
            Try
                ' Opening and at once closing a connection is enough to show that the port accepts
                ' connections.
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(200)
            End Try
        Next
        Return started
    End Function

    Private Shared Sub Run(file As String, args As String)
        Using p = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
    End Sub

    ''' <summary>Saves the connection settings as the settings form does, then loads and connects.</summary>
    Friend Shared Sub Connect(database As String)
        ' The settings are written before LoadSettings, which reads them back; the password goes
        ' through Encrypt_Settings in the form LoadSettings reads.
        SetSetting("SQLServer", Server)
        SetSetting("SQLDatabase", database)
        SetSetting("SQLIntegratedSecurity", "False")
        SetSetting("SQLUsername", "sa")
        SetSetting("SQLPassword", Encrypt_Settings("x"))
        FendeVik.Database.Instance.LoadSettings()
        Dim problem As String = ""
        ' problem is used as the assertion message, so whatever text ConnectToDatabase leaves in
        ' it is shown when the connect fails.
        Assert.IsTrue(FendeVik.Database.Instance.ConnectToDatabase(False, problem), problem)
    End Sub

    ''' <summary>A user row with its password stored through the login encryption; returns its id.</summary>
    Friend Shared Function AddUser(name As String, password As String, Optional roleId As Object = Nothing, Optional creator As Boolean = False) As Integer
        Dim db = FendeVik.Database.Instance
        ' The INSERT and SELECT SCOPE_IDENTITY() run as one batch, so the scalar is the new row's
        ' identity; isadmin is always 0 and displayname repeats the username.
        Return CInt(db.SQLExecuteScalar("INSERT INTO Users (username, password, isadmin, displayname, roleid, isDashCreator) VALUES (@u, @p, 0, @u, @r, @c) SELECT SCOPE_IDENTITY()",
                                        db.Parameter("u", name), db.Parameter("p", Encrypt_Login(password)), db.Parameter("r", roleId), db.Parameter("c", creator)))
    End Function

    ''' <summary>Logs a new user in through ReportingApp; returns the user id.</summary>
    Friend Shared Function LogIn(name As String) As Integer
        ' Every password follows the "pw-" & name pattern; for example, "anna" logs in with
        ' "pw-anna".
        AddUser(name, "pw-" & name)
        Assert.IsTrue(ReportingApp.Instance.Login(name, "pw-" & name))
        Return ReportingApp.Instance.UserID
    End Function

    ''' <summary>A saved dashboard with a one-title layout.</summary>
    Friend Shared Function NewDashboard(name As String) As Dashboard
        Dim d As New Dashboard With {.Name = name, .Description = name & " figures", .Product = 0, .Category = 1}
        d.Layout = Text.Encoding.UTF8.GetBytes("<Dashboard><Title Text=""" & name & """ /></Dashboard>")
        ' Callers read d.ID after this returns, so they rely on SaveToDB to give the dashboard its
        ' id.
        d.SaveToDB()
        Return d
    End Function

    Friend Shared Function NewProductVersion(version As String) As Integer
        Dim id = CInt(FendeVik.Database.Instance.SQLExecuteScalar("INSERT INTO ProductVersions (ProductID, VersionString) VALUES (0, @v) SELECT SCOPE_IDENTITY()", FendeVik.Database.Instance.Parameter("v", version)))
        ' The ProductVersions list is reloaded so the new row shows to code that reads the
        ' versions afterwards.
        ProductVersions.Instance.GetProductVersions()
        Return id
    End Function

    <OneTimeTearDown>
    Public Sub StopServer()
        ' The connection is closed first and the process is waited out after Kill, so its folder
        ' is no longer in use when it is deleted.
        If FendeVik.Database.Instance.DatabaseConnection IsNot Nothing Then FendeVik.Database.Instance.DatabaseConnection.Close()
        If Proc IsNot Nothing AndAlso Not Proc.HasExited Then Proc.Kill() : Proc.WaitForExit()
        If Folder IsNot Nothing AndAlso IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
    End Sub
End Class
