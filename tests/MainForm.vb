''' <summary>
''' What the start leaves behind, for the jobs behind the licence check: the Snapshot database
''' connected, a user logged in through frmLogin, and frmMain open with the lists and buttons that
''' frmMain_Load sets after its licence check. The program keeps that check; the tests start
''' behind it, so frmMain_Load itself is not run here.
''' </summary>
Public Module MainForm

    ''' <summary>A user as frmLoginAdd stores one; returns its id.</summary>
    Public Function AddUser(name As String, Optional isAdmin As Boolean = True) As Integer
        Dim db = Database.Instance
        Return CInt(db.SQLExecuteScalar("INSERT INTO Users (username, password, isadmin, isDashCreator, isDashEditor, isDashDeletor, isDashMigrator, displayname) VALUES (@u, @p, @a, @a, @a, @a, @a, @u) SELECT SCOPE_IDENTITY()",
                                        db.Parameter("u", name), db.Parameter("p", Encrypt_Login("pw-" & name)), db.Parameter("a", isAdmin)))
    End Function

    ''' <summary>Logs in through frmLogin as the user would, with the password AddUser gave.</summary>
    Public Sub LogIn(name As String)
        Using login As New frmLogin
            login.Show()
            login.txtUsername.Text = name
            login.txtPassword.Text = "pw-" & name
            login.cmdLogin.PerformClick()
            Assert.AreEqual(DialogResult.OK, login.DialogResult, "login of " & name)
        End Using
    End Sub

    ''' <summary>frmMain as its Load leaves it once the licence check has passed.</summary>
    Public Function OpenMain() As frmMain
        Dim main As New frmMain()
        RemoveHandler main.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), main, "frmMain_Load"), EventHandler)
        Dim searchTimer As New Timers.Timer()
        main.GetType().GetField("_timer", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(main, searchTimer)
        AddHandler searchTimer.Elapsed, DirectCast([Delegate].CreateDelegate(GetType(Timers.ElapsedEventHandler), main, "OnTimedEvent"), Timers.ElapsedEventHandler)
        main.XtraTabControl1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        main.Show()
        For Each stepName In {"RefreshDashboards", "RefreshCustomDashboards", "RefreshFavoriteDashboards", "RefreshHomeDashboards", "LoadViewsList", "LoadStoredProcsList", "LoadProductVersionsList"}
            CallPrivate(main, stepName)
        Next
        CallPrivate(main, "LoadHomeDasboard", False)
        Dim oReportingApp = ReportingApp.Instance
        For Each item In {main.bbiManageLogins, main.bbiManagePermissions, main.bbiManageRolePermissions, main.bbiWebUpdateDashboards, main.bbiWebUpdateReports, main.bbiUpdateBusSysDB, main.bbiUpdateSnapshotDB}
            item.Enabled = oReportingApp.IsAdmin
        Next
        CallPrivate(main, "CheckLicensePartnerStatus")
        Return main
    End Function

End Module
