' Settings and Customers jobs behind the licence check: logins and their custom parameters, user
' and role dashboard permissions, roles, custom connections and the partner's customer list.
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Each test may take at most 120000 ms, which is two minutes.
''' </summary>
<TestFixture, Timeout(120000)>
Public Class UserMaintenanceTests
    ''' <summary>
    ''' This is the same instance that TestServer.Connect loaded and connected.
    ''' </summary>
    Private ReadOnly db As Database = Database.Instance

    ''' <summary>Clears the signed-in user: ReportingApp only ever sets its flags.</summary>
    <OneTimeTearDown>
    Public Sub LogOut()
        ' Each non-public instance property is reset by its type: Boolean to False, Integer to 0,
        ' and any other type to "".
        For Each p In GetType(ReportingApp).GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            p.SetValue(ReportingApp.Instance, If(p.PropertyType Is GetType(Boolean), CObj(False), If(p.PropertyType Is GetType(Integer), CObj(0), "")))
        Next
    End Sub

    Private Sub LogInAs(name As String)
        ' Clearing first keeps flags such as IsAdmin from an earlier admin from carrying over to
        ' the next user who logs in.
        LogOut()
        LogIn(name)
    End Sub

    ''' <summary>Focuses the grid row whose field holds the value, as a click on it does.</summary>
    Private Shared Sub Pick(view As GridView, field As String, value As Object)
        ' This scans the row handles 0 to RowCount-1; Object.Equals compares boxed values, so the
        ' value must have the same type as the cell, such as an Integer user id against an Integer
        ' id column.
        For h = 0 To view.RowCount - 1
            If Object.Equals(view.GetRowCellValue(h, field), value) Then view.FocusedRowHandle = h : Return
        Next
        ' This is reached only when no row matched.
        Assert.Fail(value & " not listed")
    End Sub

    ''' <summary>Types a parameter into the grid, appending a row with the navigator; Nothing removes it.</summary>
    Private Shared Sub SetParam(f As frmLoginAdd, name As String, value As String)
        Dim nav = f.ControlNavigator1.Controls.Cast(Of Button)()
        Dim v = f.gvParameters
        ' This focuses the first row whose ParameterName equals name, or -1 when none does,
        ' because DefaultIfEmpty(-1).First() gives -1 on an empty sequence.
        v.FocusedRowHandle = Enumerable.Range(0, v.RowCount).Where(Function(h) name.Equals(v.GetRowCellValue(h, "ParameterName"))).DefaultIfEmpty(-1).First()
        ' For a new name, "+" appends a row, which is then taken as the focused row, and the name
        ' is written into its DataRow.
        If v.FocusedRowHandle < 0 Then nav.First(Function(b) b.Text = "+").PerformClick() : v.GetFocusedDataRow()("ParameterName") = name
        ' "-" removes the focused row, which is either the existing row or the row just appended;
        ' for example, SetParam(f, "Region", Nothing) deletes Region's row.
        If value Is Nothing Then nav.First(Function(b) b.Text = "-").PerformClick() Else v.GetFocusedDataRow()("ParameterValue") = value
    End Sub

    ''' <summary>The user's value for a dashboard's hidden parameter, looked up as the viewer does.</summary>
    Private Shared Function Param(userId As Integer, name As String) As String
        ' An id of 0 or less means the user has no such parameter, and this gives Nothing, which
        ' is what a removed parameter is expected to show.
        Dim id = CustomParameters.Instance.GetCustomParameterID(userId, name)
        Return If(id > 0, New CustomParameter(id).ParameterValue, Nothing)
    End Function

    ''' <summary>Ticks Allowed for the dashboard in the permissions dialog and saves.</summary>
    Private Shared Sub Allow(d As Dashboard, allowed As Boolean)
        ' This only registers the expectation; it fires when the caller then clicks
        ' cmdDashboardPermissions, so Allow has to come before that click.
        Ui.WhenShown(Of frmPermissions)(
            Sub(f)
                ' The first row for the dashboard is changed in the grid's DataTable; if the
                ' dashboard is not listed, indexing (0) throws.
                DirectCast(f.gcPermissions.DataSource, DataTable).Select("FKDashboardID=" & d.ID)(0)("Allowed") = allowed
                f.cmdOK.PerformClick()
            End Sub)
    End Sub

    <Test>
    Public Sub AdminAddsEditsAndDeletesALoginWithCustomParameters()
        ' Each WhenShown is registered before the click that opens its form, because that click
        ' waits modally until the form closes.
        AddUser("lm-admin") : LogInAs("lm-admin")
        ' The role is inserted directly, and its id becomes the EditValue of the role dropdown.
        Dim roleId = CInt(db.SQLExecuteScalar("INSERT INTO Roles (rolename, isadmin) VALUES ('lm-role', 0) SELECT SCOPE_IDENTITY()"))
        Using main = OpenMain()
            Ui.WhenShown(Of frmLoginManagement)(
                Sub(m)
                    Ui.WhenShown(Of frmLoginAdd)(
                        Sub(f)
                            f.txtUsername.Text = "lm-bea" : f.txtDisplayName.Text = "Bea"
                            f.txtPassword.Text = "pw-lm-bea" : f.txtPasswordConfirmation.Text = "pw-lm-bea"
                            f.CheckEditDashEditor.Checked = True : f.txtRoleDD.EditValue = roleId
                            SetParam(f, "Branch", "1") : SetParam(f, "Region", "North")
                            f.cmdOK.PerformClick()
                        End Sub)
                    m.cmdAdd.PerformClick()
                    ' The row is focused before Edit so that the edit form loads lm-bea.
                    Pick(m.gvLogins, "username", "lm-bea")
                    Ui.WhenShown(Of frmLoginAdd)(
                        Sub(f)
                            Assert.IsTrue(f.CheckEditDashEditor.Checked)
                            f.txtDisplayName.Text = "Bea B"
                            ' On edit, Branch changes from 1 to 2, Region is deleted and Area is
                            ' appended, which gives {"2", Nothing, "A"} once the dialogs close.
                            SetParam(f, "Branch", "2") : SetParam(f, "Region", Nothing)
                            SetParam(f, "Area", "A")
                            f.cmdOK.PerformClick()
                        End Sub)
                    m.cmdEdit.PerformClick()
                    Ui.WhenShown(Of frmLoginAdd)(
                        Sub(f)
                            ' The third login clears its role, and it is saved with roleid 0.
                            f.txtUsername.Text = "lm-norole" : f.txtDisplayName.Text = "No role" : f.txtRoleDD.EditValue = Nothing
                            f.txtPassword.Text = "pw-lm" : f.txtPasswordConfirmation.Text = "pw-lm"
                            f.cmdOK.PerformClick()
                        End Sub)
                    m.cmdAdd.PerformClick()
                    m.cmdExit.PerformClick()
                End Sub)
            Ui.Run(Sub() main.bbiManageLogins.PerformClick())
        End Using
        Assert.AreEqual(0, db.SQLExecuteScalar("SELECT roleid FROM Users WHERE username='lm-norole'"), "a login whose role was cleared")
        Dim id = CInt(db.SQLExecuteScalar("SELECT id FROM Users WHERE username='lm-bea'"))
        ' The ItemArray of the saved row is compared as a whole with {"Bea B", roleId}.
        Assert.AreEqual({"Bea B", roleId}, db.SQLExecuteDataTable("SELECT displayname, roleid FROM Users WHERE id=@id", db.Parameter("id", id)).Rows(0).ItemArray)
        Assert.AreEqual({"2", Nothing, "A"}, {Param(id, "Branch"), Param(id, "Region"), Param(id, "Area")})
        ' Logging in as lm-bea proves the password was saved, and its flags show the editor tick
        ' without admin rights.
        LogInAs("lm-bea")
        Assert.AreEqual(id, ReportingApp.Instance.UserID)
        Assert.IsTrue(ReportingApp.Instance.IsDashEditor And Not ReportingApp.Instance.IsAdmin)

        LogInAs("lm-admin")
        Using main = OpenMain()
            Ui.WhenShown(Of frmLoginManagement)(
                Sub(m)
                    Pick(m.gvLogins, "username", "lm-bea")
                    ' The Yes answer is registered before Delete so that the confirmation box is
                    ' answered.
                    Ui.AnswerMessage(DialogResult.Yes)
                    m.cmdDelete.PerformClick()
                    m.cmdExit.PerformClick()
                End Sub)
            Ui.Run(Sub() main.bbiManageLogins.PerformClick())
        End Using
        Assert.AreEqual(0, CInt(db.SQLExecuteScalar("SELECT COUNT(*) FROM Users WHERE username='lm-bea'")))
    End Sub

    <Test>
    Public Sub DuplicateNamesAndNonAdminsAreRefused()
        ' dup-taken already exists and dup-role is inserted directly, so each add in the forms
        ' hits a duplicate.
        AddUser("dup-admin") : AddUser("dup-taken", False) : LogInAs("dup-admin")
        db.SQLExecuteNonQuery("INSERT INTO Roles (rolename, isadmin) VALUES ('dup-role', 0)")
        Using main = OpenMain()
            Ui.WhenShown(Of frmLoginManagement)(
                Sub(m)
                    Ui.WhenShown(Of frmLoginAdd)(
                        Sub(f)
                            f.txtUsername.Text = "dup-taken" : f.txtDisplayName.Text = "Other"
                            f.txtPassword.Text = "secret" : f.txtPasswordConfirmation.Text = "secret"
                            ' The failed OK shows a message box and leaves the form open, which is
                            ' why cmdExit follows.
                            Ui.AnswerMessage()
                            f.cmdOK.PerformClick()
                            f.cmdExit.PerformClick()
                        End Sub)
                    m.cmdAdd.PerformClick()
                    m.cmdExit.PerformClick()
                End Sub)
            Ui.Run(Sub() main.bbiManageLogins.PerformClick())
            ' Each entry in Messages begins with the box's caption, and Single requires that
            ' exactly one box was shown during this Run.
            StringAssert.StartsWith("User already exists", Ui.Messages.Single())

            Ui.WhenShown(Of frmRolesPermissionManagement)(
                Sub(m)
                    Ui.WhenShown(Of frmRoleAdd)(
                        Sub(f)
                            f.txtRole.Text = "dup-role"
                            Ui.AnswerMessage()
                            f.cmdOK.PerformClick()
                            f.cmdExit.PerformClick()
                        End Sub)
                    m.cmdAddNewRole.PerformClick()
                    m.cmdExit.PerformClick()
                End Sub)
            Ui.Run(Sub() main.bbiManageRolePermissions.PerformClick())
            StringAssert.StartsWith("Role already exists", Ui.Messages.Single())
        End Using
        ' The counts staying at 1 show that nothing was saved twice.
        Assert.AreEqual(1, CInt(db.SQLExecuteScalar("SELECT COUNT(*) FROM Users WHERE username='dup-taken'")))
        Assert.AreEqual(1, CInt(db.SQLExecuteScalar("SELECT COUNT(*) FROM Roles WHERE rolename='dup-role'")))

        LogInAs("dup-taken")
        Using main = OpenMain()
            ' Run clears Messages, so each non-admin click must show exactly one refusal, and
            ' item.Name identifies which item failed.
            For Each item In {main.bbiManageLogins, main.bbiManagePermissions, main.bbiManageRolePermissions, main.bbiCustomConnectionStrings}
                Ui.AnswerMessage()
                Ui.Run(Sub() item.PerformClick())
                StringAssert.StartsWith("Permission Denied", Ui.Messages.Single(), item.Name)
            Next
        End Using
    End Sub

    <Test>
    Public Sub UserDashboardPermissionDecidesWhetherItRuns()
        AddUser("perm-admin") : Dim userId = AddUser("perm-user", False)
        Dim d = TestServer.NewDashboard("perm-dash")
        Dim other = TestServer.NewDashboard("perm-other-product").ID
        ' The second dashboard is moved to ProductID 1 with an allowed row for perm-user, set
        ' directly, to show that saving the dialog leaves it untouched.
        db.SQLExecuteNonQuery("UPDATE Dashboard SET ProductID=1 WHERE DashboardID=@d; INSERT INTO DashboardPermissions (FKDashboardID, UserID, Allowed) VALUES (@d, @u, 1)", db.Parameter("d", other), db.Parameter("u", userId))
        ' The first pass grants the permission, and the second revokes the row the first pass
        ' saved.
        For Each allowed In {True, False}
            LogInAs("perm-admin")
            Using main = OpenMain()
                Ui.WhenShown(Of frmPermissionManagement)(
                    Sub(m)
                        Pick(m.gvLogins, "id", userId)
                        Allow(d, allowed)
                        m.cmdDashboardPermissions.PerformClick()
                        m.cmdExit.PerformClick()
                    End Sub)
                Ui.Run(Sub() main.bbiManagePermissions.PerformClick())
            End Using
            LogInAs("perm-user")
            ' This is checked after logging in again as perm-user, so the permission is read from
            ' the database.
            Assert.AreEqual(allowed, ReportingApp.Instance.AllowedToRunDashboard(d.ID))
        Next
        ' perm-user is still logged in from the last pass.
        Assert.IsTrue(ReportingApp.Instance.AllowedToRunDashboard(other), "another product's permission is kept")
    End Sub

    <Test>
    Public Sub RoleIsAddedEditedGrantedAndDeleted()
        AddUser("role-admin") : LogInAs("role-admin")
        Dim d = TestServer.NewDashboard("role-dash")
        Dim roleId As Integer
        Using main = OpenMain()
            Ui.WhenShown(Of frmRolesPermissionManagement)(
                Sub(m)
                    Ui.WhenShown(Of frmRoleAdd)(
                        Sub(f)
                            f.txtRole.Text = "role-clerk" : f.CheckEditDashCreator.Checked = True
                            f.cmdOK.PerformClick()
                            ' f.id is read after OK, when it holds the new role's id, which is
                            ' used later for role-user.
                            roleId = f.id
                        End Sub)
                    m.cmdAddNewRole.PerformClick()
                    Pick(m.gvRoles, "rolename", "role-clerk")
                    Ui.WhenShown(Of frmRoleAdd)(
                        Sub(f)
                            Assert.IsTrue(f.CheckEditDashCreator.Checked)
                            f.txtRole.Text = "role-clerks" : f.CheckEditDashMigrator.Checked = True
                            f.cmdOK.PerformClick()
                        End Sub)
                    m.cmdEditRole.PerformClick()
                    Pick(m.gvRoles, "rolename", "role-clerks")
                    ' The permission dialog is expected on the clerks role focused just above.
                    Allow(d, True)
                    m.cmdDashboardPermissions.PerformClick()
                    m.cmdExit.PerformClick()
                End Sub)
            Ui.Run(Sub() main.bbiManageRolePermissions.PerformClick())
        End Using
        ' This inserts role-user with the role directly, because the login form is not used here.
        TestServer.AddUser("role-user", "pw-role-user", roleId)
        LogInAs("role-user")
        Dim app = ReportingApp.Instance
        ' The flags come from the role: the creator and migrator ticks are set, while editor and
        ' admin are not.
        Assert.AreEqual({roleId, True, True, False, False}, {app.RoleID, app.IsDashCreator, app.IsDashMigrator, app.IsDashEditor, app.IsAdmin})
        Assert.IsTrue(app.AllowedToRunDashboard(d.ID))

        LogInAs("role-admin")
        Using main = OpenMain()
            Ui.WhenShown(Of frmRolesPermissionManagement)(
                Sub(m)
                    Pick(m.gvRoles, "rolename", "role-clerks")
                    Ui.AnswerMessage(DialogResult.Yes)
                    m.cmdDeleteRole.PerformClick()
                    m.cmdExit.PerformClick()
                End Sub)
            Ui.Run(Sub() main.bbiManageRolePermissions.PerformClick())
        End Using
        Assert.AreEqual(0, CInt(db.SQLExecuteScalar("SELECT COUNT(*) FROM Roles WHERE id=@r", db.Parameter("r", roleId))))
        ' Deleting the role leaves the user's roleid NULL, unlike a role cleared in the login
        ' form, which is stored as 0.
        Assert.IsTrue(IsDBNull(db.SQLExecuteScalar("SELECT roleid FROM Users WHERE username='role-user'")))
    End Sub

    <Test>
    Public Sub CustomConnectionIsAddedEditedAndDeleted()
        AddUser("cc-admin") : LogInAs("cc-admin")
        Dim d = TestServer.NewDashboard("cc-dash")
        d.IsCustom = True : d.SaveToDB()
        ' This is a lambda so that each call rereads the connection by dashboard id and name after
        ' a dialog has closed.
        Dim stored = Function() New CustomConnection(CustomConnections.Instance.GetCustomConnectionID(d.ID, "cc-sales")).ConnectionString
        Using main = OpenMain()
            Ui.WhenShown(Of frmCustomConnections)(
                Sub(m)
                    Ui.WhenShown(Of frmCustomConnectionsAdd)(
                        Sub(f)
                            f.txtConnectionName.Text = "cc-sales" : f.memoConnectionString.Text = "Server=one"
                            f.lueDashboards.EditValue = d.ID
                            f.cmdOK.PerformClick()
                        End Sub)
                    m.cmdAdd.PerformClick()
                    ' This is checked inside the action, with the management form still open,
                    ' right after Add returns.
                    Assert.AreEqual("Server=one", stored())
                    Pick(m.gvCustomConnections, "ConnectionName", "cc-sales")
                    Ui.WhenShown(Of frmCustomConnectionsAdd)(
                        Sub(f)
                            Assert.AreEqual(d.ID, f.lueDashboards.EditValue)
                            f.memoConnectionString.Text = "Server=two"
                            f.cmdOK.PerformClick()
                        End Sub)
                    m.cmdEdit.PerformClick()
                    Assert.AreEqual("Server=two", stored())
                    Pick(m.gvCustomConnections, "ConnectionName", "cc-sales")
                    Ui.AnswerMessage(DialogResult.Yes)
                    m.cmdDelete.PerformClick()
                    m.cmdExit.PerformClick()
                End Sub)
            Ui.Run(Sub() main.bbiCustomConnectionStrings.PerformClick())
        End Using
        ' An id of 0 means no connection with that name is left for the dashboard.
        Assert.AreEqual(0, CustomConnections.Instance.GetCustomConnectionID(d.ID, "cc-sales"))
    End Sub

    <Test>
    Public Sub PartnerRefreshListsCustomersStoredSinceTheLastRefresh()
        AddUser("cust-admin") : LogInAs("cust-admin")
        ' Partner mode makes rpCustomers visible; the Finally resets it so later tests run as a
        ' non-partner.
        FendeVik.Licensing.License.Instance.SnapshotPartner = True
        Try
            Using main = OpenMain()
                Assert.IsTrue(main.rpCustomers.Visible)
                main.BarButtonItem16.PerformClick()
                db.SQLExecuteNonQuery("INSERT INTO Customers (CustomerName, SerialNumber, ServerAndInstanceName) VALUES ('cust-later', 'SN-8', 'SRV\TWO')")
                ' The row is inserted between two refreshes, so the second refresh must list it
                ' and the grid row count must match the table's count.
                main.BarButtonItem16.PerformClick()
                Assert.AreEqual(CInt(db.SQLExecuteScalar("SELECT COUNT(*) FROM Customers")), main.gvCustomers.RowCount)
                Pick(main.gvCustomers, "SerialNumber", "SN-8")
                Assert.AreEqual("SRV\TWO", main.gvCustomers.GetRowCellValue(main.gvCustomers.FocusedRowHandle, "ServerAndInstanceName"))
            End Using
        Finally
            FendeVik.Licensing.License.Instance.SnapshotPartner = False
        End Try
    End Sub

End Class
