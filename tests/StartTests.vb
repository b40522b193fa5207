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
    ''' With settings naming a database that doesn't exist, the start says why it can't connect and
    ''' opens frmDBSettings, which creates it and saves the settings; then only a successful login
    ''' lets frmMain start.
    ''' </summary>
    <Test>
    Public Sub StartCreatesTheDatabaseThenLogsIn()
        SetSetting("SQLDatabase", "StartNew")
        Ui.AnswerMessage()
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
        Assert.That(Ui.Messages(0), Does.Contain("Unable to connect to the Snapshot database"))
        Assert.That(Ui.Messages(1), Does.Contain("doesnt exist"))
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
    ''' own), against the update site stand-in (stubs/UpdateSite) served by a plain static server
    ''' where FendeVik_UpdateURL points: the same version leaves Update off; a newer one shows the
    ''' notice, and Update checks again, downloads the setup named in update.xml and starts it.
    ''' </summary>
    <Test>
    Public Sub ANewerVersionAtLoginIsDownloadedAndStarted()
        Dim root = IO.Path.GetFullPath(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", ".."))
        Dim site = IO.Path.Combine(IO.Path.GetTempPath(), "update-site-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(IO.Path.Combine(site, "bin"))
        IO.File.Copy(IO.Path.Combine(root, "stubs/UpdateSite/bin/SnapshotSetup.exe"), IO.Path.Combine(site, "bin/SnapshotSetup.exe"))
        Dim xml = IO.File.ReadAllText(IO.Path.Combine(root, "stubs/UpdateSite/update.xml"))
        Dim requests As New Concurrent.ConcurrentQueue(Of String)
        Dim server = Process.Start(New ProcessStartInfo("python3", "-m http.server 8093 --bind 127.0.0.1 --directory " & site) With {.UseShellExecute = False, .RedirectStandardError = True})
        AddHandler server.ErrorDataReceived, Sub(s, e) requests.Enqueue(e.Data & "")
        server.BeginErrorReadLine()
        ' Mono reads a user-scoped setting from the user's own settings file only (not from
        ' FendeVik.exe.config), so the update address is put there, as the user's saved setting.
        Dim exe = IO.Path.Combine(root, "003_FendeVik/src/bin/Debug/net48/FendeVik.exe")
        Dim hash = String.Concat(Security.Cryptography.SHA1.Create().ComputeHash(Text.Encoding.UTF8.GetBytes("file://" & exe)).Select(Function(b) b.ToString("x2")))
        Dim userConfig = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "FendeVik", "FendeVik.exe_Url_" & hash)
        IO.Directory.CreateDirectory(userConfig)
        IO.File.WriteAllText(IO.Path.Combine(userConfig, "user.config"), "<configuration><userSettings><FendeVik.Settings><setting name=""FendeVik_UpdateURL"" serializeAs=""String""><value>http://127.0.0.1:8093/update.xml</value></setting></FendeVik.Settings></userSettings></configuration>")
        Try
            For Each newer In {False, True}
                IO.File.WriteAllText(IO.Path.Combine(site, "update.xml"), If(newer, xml, xml.Replace("<Minor>1</Minor>", "<Minor>0</Minor>")))
                While requests.TryDequeue(Nothing)
                End While
                Dim program = Process.Start(New ProcessStartInfo("mono", "003_FendeVik/src/bin/Debug/net48/FendeVik.exe") With {.WorkingDirectory = root, .UseShellExecute = False})
                Try
                    For i = 1 To 60
                        If requests.Any(Function(r) r.Contains("GET /update.xml")) Then Exit For
                        Threading.Thread.Sleep(250)
                    Next
                    Dim notice = WaitForWindow("There is a new version", 8)
                    Assert.AreEqual(newer, notice <> "", "update notice")
                    Assert.AreNotEqual("", WaitForWindow("^v" & GetType(frmMain).Assembly.GetName().Version.ToString(3) & "$", 1), "the plain version")
                    If newer Then
                        XDo("mousemove --window " & WaitForWindow("^&Update$", 10) & " 10 10 click 1")
                        XDo("mousemove --window " & WaitForWindow("^Yes$", 10) & " 10 10 click 1")
                        Assert.AreNotEqual("", WaitForWindow("^Snapshot Setup$", 30), "the downloaded setup is started")
                        XDo("mousemove --window " & WaitForWindow("^OK$", 10) & " 10 10 click 1")
                    End If
                Finally
                    If Not program.HasExited Then program.Kill()
                End Try
            Next
        Finally
            server.Kill()
            IO.Directory.Delete(site, True)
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
