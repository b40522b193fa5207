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
