Imports Microsoft.VisualBasic.ApplicationServices

' The start, the Snapshot database settings and the login.
<TestFixture, Timeout(120000)>
Public Class StartTests

    ''' <summary>The program's own startup (My.MyApplication's Startup handler).</summary>
    Private Shared Sub Start(e As StartupEventArgs)
        Dim app = Activator.CreateInstance(GetType(frmMain).Assembly.GetType("FendeVik.My.MyApplication"), True)
        CallPrivate(app, "MyApplication_Startup", Nothing, e)
    End Sub

    <TearDown>
    Public Sub BackToTheTestDatabase()
        TestServer.Connect(TestServer.DbName)
    End Sub

    ''' <summary>
    ''' With settings naming a database that doesn't exist, the start opens frmDBSettings, which
    ''' creates it and saves the settings; then only a successful login lets frmMain start.
    ''' </summary>
    <Test>
    Public Sub StartCreatesTheDatabaseThenLogsIn()
        SetSetting("SQLDatabase", "StartNew")
        Ui.WhenShown(Of frmDBSettings)(
            Sub(f)
                Assert.AreEqual("StartNew", f.cbeSQLDatabaseName.Text)
                Ui.AnswerMessage(DialogResult.Yes)
                Ui.AnswerMessage()
                ' The failed start keeps its connection error pooled for a few seconds; a user
                ' takes longer than that to fill in the form.
                SqlClient.SqlConnection.ClearAllPools()
                f.btnSaveAndClose.PerformClick()
            End Sub)
        Ui.WhenShown(Of frmLogin)(
            Sub(f)
                AddUser("starter")
                f.txtUsername.Text = "starter"
                f.txtPassword.Text = "pw-starter"
                f.cmdLogin.PerformClick()
            End Sub)
        Dim e As New StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({}))
        Ui.Run(Sub() Start(e))
        Assert.IsFalse(e.Cancel, "a successful login goes on to frmMain")
        Assert.That(Ui.Messages(0), Does.Contain("doesnt exist"))
        Database.Instance.LoadSettings()
        Assert.AreEqual("StartNew", Database.Instance.DatabaseName)
        Assert.AreEqual("SNAPSHOT", Database.Instance.GetSystemSetting("DBTYPENAME"))
    End Sub

    <Test>
    Public Sub CancelledLoginEndsTheStart()
        Ui.WhenShown(Of frmLogin)(Sub(f) f.Close())
        Dim e As New StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({}))
        Ui.Run(Sub() Start(e))
        Assert.IsTrue(e.Cancel)
    End Sub

    <Test>
    Public Sub WrongPasswordIsRefusedAndASavedPasswordIsRestored()
        AddUser("saver")
        Using login As New frmLogin
            login.Show()
            login.txtUsername.Text = "saver"
            login.txtPassword.Text = "wrong"
            Ui.AnswerMessage()
            Ui.Run(Sub() login.cmdLogin.PerformClick())
            Assert.That(Ui.Messages(0), Does.Contain("invalid"))
            Assert.AreNotEqual(DialogResult.OK, login.DialogResult)
            login.txtPassword.Text = "pw-saver"
            login.checkeditSavePassword.Checked = True
            login.cmdLogin.PerformClick()
            Assert.AreEqual(DialogResult.OK, login.DialogResult)
        End Using
        Using again As New frmLogin
            again.Show()
            Assert.AreEqual("saver", again.txtUsername.Text)
            Assert.AreEqual("pw-saver", again.txtPassword.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The program itself, started with /AUTOLOGIN and a saved login, reaches frmMain_Load, whose
    ''' licence check (refused by the licensing stand-in) holds it at the trial form. It runs as a
    ''' process of its own because a refused check ends the process.
    ''' </summary>
    <Test>
    Public Sub TheLicenceCheckHoldsTheStartAtTheTrialForm()
        AddUser("licensee")
        Using login As New frmLogin
            login.Show()
            login.txtUsername.Text = "licensee"
            login.txtPassword.Text = "pw-licensee"
            login.checkeditSavePassword.Checked = True
            login.cmdLogin.PerformClick()
        End Using
        Dim root = IO.Path.GetFullPath(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", ".."))
        Dim service = Process.Start(New ProcessStartInfo("mono", "stubs/LicensingService/bin/StandInHost.exe 8091 stubs/LicensingService stubs/LicensingService/data") With {.WorkingDirectory = root, .UseShellExecute = False})
        Dim program = Process.Start(New ProcessStartInfo("mono", "003_FendeVik/src/bin/Debug/net48/FendeVik.exe /AUTOLOGIN:1") With {.WorkingDirectory = root, .UseShellExecute = False})
        Try
            Dim shown = False
            For i = 1 To 120
                Using windows = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    shown = windows.StandardOutput.ReadToEnd().Contains("Activate your free 14 day trial")
                End Using
                If shown OrElse program.HasExited Then Exit For
                Threading.Thread.Sleep(500)
            Next
            Assert.IsTrue(shown, "the trial form shows")
            Assert.IsFalse(program.HasExited, "the start waits in the licence check")
        Finally
            If Not program.HasExited Then program.Kill()
            If Not service.HasExited Then service.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' The update check at login (its own process: the version it compares is the program's
    ''' own): the same version leaves Update off; a newer one shows the notice, and Update
    ''' downloads the file named in update.xml. Both are served here, where FendeVik_UpdateURL points.
    ''' </summary>
    <Test>
    Public Sub ANewerVersionAtLoginIsDownloaded()
        Dim root = IO.Path.GetFullPath(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", ".."))
        Dim requests As New Concurrent.ConcurrentQueue(Of String)
        Dim major = 1
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:8093/")
        listener.Start()
        Dim server As New Threading.Thread(
            Sub()
                While listener.IsListening
                    Try
                        Dim ctx = listener.GetContext()
                        requests.Enqueue(ctx.Request.Url.AbsolutePath)
                        Dim body = If(ctx.Request.Url.AbsolutePath = "/update.xml",
                            Text.Encoding.UTF8.GetBytes("<PlusSoftware><Snapshot><Version><Major>" & major & "</Major><Minor>0</Minor><Build>0</Build><Revision>0</Revision><File>http://127.0.0.1:8093/SnapshotSetup.exe</File></Version></Snapshot></PlusSoftware>"),
                            IO.File.ReadAllBytes(IO.Path.Combine(root, "stubs/LicensingService/bin/StandInHost.exe")))
                        ctx.Response.OutputStream.Write(body, 0, body.Length)
                        ctx.Response.Close()
                    Catch
                    End Try
                End While
            End Sub) With {.IsBackground = True}
        server.Start()
        ' Mono reads a user-scoped setting from the user's own settings file only (not from
        ' FendeVik.exe.config), so the update address is put there, as the user's saved setting.
        Dim exe = IO.Path.Combine(root, "003_FendeVik/src/bin/Debug/net48/FendeVik.exe")
        Dim hash = String.Concat(Security.Cryptography.SHA1.Create().ComputeHash(Text.Encoding.UTF8.GetBytes("file://" & exe)).Select(Function(b) b.ToString("x2")))
        Dim userConfig = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "FendeVik", "FendeVik.exe_Url_" & hash)
        IO.Directory.CreateDirectory(userConfig)
        IO.File.WriteAllText(IO.Path.Combine(userConfig, "user.config"), "<configuration><userSettings><FendeVik.Settings><setting name=""FendeVik_UpdateURL"" serializeAs=""String""><value>http://127.0.0.1:8093/update.xml</value></setting></FendeVik.Settings></userSettings></configuration>")
        Try
            For Each version In {1, 99}
                major = version
                Dim program = Process.Start(New ProcessStartInfo("mono", "003_FendeVik/src/bin/Debug/net48/FendeVik.exe") With {.WorkingDirectory = root, .UseShellExecute = False})
                Try
                    While requests.TryDequeue(Nothing)
                    End While
                    For i = 1 To 60
                        If requests.Contains("/update.xml") Then Exit For
                        Threading.Thread.Sleep(250)
                    Next
                    Dim notice = WaitForWindow("There is a new version", 8)
                    Assert.AreEqual(version > 1, notice <> "", "update notice for version " & version)
                    If notice <> "" Then
                        XDo("mousemove --window " & WaitForWindow("^&Update$", 10) & " 10 10 click 1")
                        XDo("mousemove --window " & WaitForWindow("^Yes$", 10) & " 10 10 click 1")
                        For i = 1 To 100
                            If requests.Contains("/SnapshotSetup.exe") Then Exit For
                            Threading.Thread.Sleep(200)
                        Next
                        Assert.That(requests, Does.Contain("/SnapshotSetup.exe"))
                    End If
                Finally
                    If Not program.HasExited Then program.Kill()
                End Try
            Next
        Finally
            listener.Stop()
        End Try
    End Sub

    ''' <summary>The id of a shown window whose title matches, or "" when none shows in time.</summary>
    Private Shared Function WaitForWindow(title As String, seconds As Integer) As String
        For i = 1 To seconds * 4
            Dim id = XDo("search --onlyvisible --name """ & title & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault()
            If id <> "" Then Return id
            Threading.Thread.Sleep(250)
        Next
        Return ""
    End Function

    Private Shared Function XDo(args As String) As String
        Using p = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    <Test>
    Public Sub AdminOpensLoginManagement()
        AddUser("anna")
        LogIn("anna")
        Using main = OpenMain()
            Ui.WhenShown(Of frmLoginManagement)(Sub(f) f.cmdExit.PerformClick())
            Ui.Run(Sub() main.bbiManageLogins.PerformClick())
        End Using
    End Sub

End Class
