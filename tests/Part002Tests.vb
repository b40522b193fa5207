' Rules of part 002 (business objects) checked through its own code against the SQL Server stand-in.
Namespace Part002

    <TestFixture, Timeout(120000)>
    Public Class Part002DatabaseTests
        Private ReadOnly db As FendeVik.Database = FendeVik.Database.Instance

        <Test>
        Public Sub ConnectUpgradesADatabaseMadeAtAnOlderStep()
            Using con As New SqlClient.SqlConnection(db.BuildConnectionString(TestServer.Server, "", False, "sa", "x"))
                con.Open()
                Using cmd As New SqlClient.SqlCommand("CREATE DATABASE [Part002Old]", con)
                    cmd.ExecuteNonQuery()
                End Using
                DatabaseUpgrade.ChangeDB(con, "Part002Old")
                For v = 1 To 90
                    DatabaseUpgrade.UpdateDB(con, v)
                Next
            End Using
            Try
                TestServer.Connect("Part002Old")
                Assert.AreEqual(DatabaseUpgrade.appDBVer, DatabaseUpgrade.GetDBVersion(db.DatabaseConnection))
                Assert.AreEqual(0, CInt(db.SQLExecuteScalar("SELECT COUNT(*) FROM DefaultDashboard")), "step 98")
                Assert.AreEqual("Odoo", db.SQLExecuteScalar("SELECT ProductName FROM Product WHERE ProductID=9").ToString.Trim, "step 101")
            Finally
                TestServer.Connect(TestServer.DbName)
            End Try
        End Sub

        <Test>
        Public Sub ConnectingAgainKeepsTheOpenConnection()
            Dim first = db.DatabaseConnection
            Assert.IsTrue(db.ConnectToDatabase(False))
            Assert.AreSame(first, db.DatabaseConnection)
            Assert.AreEqual(ConnectionState.Open, db.DatabaseConnection.State)
        End Sub

        <Test>
        Public Sub FailedStatementGivesFalseOutsideATransactionAndThrowsInsideOne()
            Assert.IsFalse(db.SQLExecuteNonQuery("INSERT INTO NoSuchTable VALUES (@v)", db.Parameter("v", 1)))
            StringAssert.Contains("NoSuchTable", db.LastError)
            Dim trn = db.DatabaseConnection.BeginTransaction()
            Assert.Catch(Sub() db.SQLExecuteNonQuery(trn, "INSERT INTO NoSuchTable VALUES (1)"))
            trn.Rollback()
            Assert.Catch(Sub() db.SQLExecuteDataTable("SELECT * FROM NoSuchTable"))
        End Sub

        <Test>
        Public Sub SystemSettingsAreUpserted()
            Assert.AreEqual("", db.GetSystemSetting("LASTPRODUCTNAME"))
            db.SetSystemSetting("LASTPRODUCTNAME", "Vision")
            db.SetSystemSetting("LASTPRODUCTNAME", "Evolution")
            Assert.AreEqual("Evolution", db.GetSystemSetting("LASTPRODUCTNAME"))
            Assert.AreEqual(1, CInt(db.SQLExecuteScalar("SELECT COUNT(*) FROM System WHERE name='LASTPRODUCTNAME'")))
        End Sub
    End Class

    <TestFixture, Timeout(120000)>
    Public Class Part002LoginTests

        <Test>
        Public Sub LoginAcceptsThePasswordStoredWithTheLoginEncryption()
            Dim id = TestServer.AddUser("ann", "Secret1")
            Dim problem As String = ""
            Assert.IsTrue(ReportingApp.Instance.Login("ANN", "Secret1", problem), problem)
            Assert.AreEqual(id, ReportingApp.Instance.UserID)
            Assert.AreEqual("ANN", ReportingApp.Instance.Username)
        End Sub

        <Test>
        Public Sub LoginRefusesAWrongPassword()
            TestServer.AddUser("carl", "Right1")
            Dim problem As String = ""
            Assert.IsFalse(ReportingApp.Instance.Login("carl", "Wrong1", problem))
            Assert.AreEqual("Username or password was invalid.", problem)
        End Sub

        <Test>
        Public Sub PermissionsJoinTheRoleFlagsWithTheUserFlags()
            Dim db = FendeVik.Database.Instance
            Dim roleId = CInt(db.SQLExecuteScalar("INSERT INTO Roles (rolename, isadmin, isDashEditor) VALUES ('Editors', 0, 1) SELECT SCOPE_IDENTITY()"))
            TestServer.AddUser("dora", "pw", roleId, creator:=True)
            Dim app = ReportingApp.Instance
            Assert.IsTrue(app.Login("dora", "pw"))
            app.GetRolePermissions()
            app.GetExtraPermissions()
            Assert.AreEqual(roleId, app.RoleID)
            Assert.IsTrue(app.IsDashCreator, "user flag")
            Assert.IsTrue(app.IsDashEditor, "role flag")
            Assert.IsFalse(app.IsDashDeletor)
            Assert.IsFalse(app.IsAdmin)
        End Sub
    End Class

    <TestFixture, Timeout(120000)>
    Public Class Part002DashboardTests
        Private ReadOnly db As FendeVik.Database = FendeVik.Database.Instance

        <Test>
        Public Sub DashboardSavesLoadsAndDeletesWithItsRequiredViewsAndStoredProcs()
            Dim v As New View With {.Name = "pssSNAPSales", .Product = 0}
            v.SaveToDB()
            Dim sp As New StoredProc With {.Name = "pssSNAPTotals", .Product = 0}
            sp.SaveToDB()
            Views.Instance.GetViews()
            StoredProcs.Instance.GetStoredProcs()
            Dim d As New Dashboard With {.Name = "Sales", .Description = "Sales figures", .Product = 0, .Category = 1}
            d.Layout = Text.Encoding.UTF8.GetBytes("<Dashboard><Title Text=""Sales"" /></Dashboard>")
            d.Views.Add(v)
            d.StoredProcs.Add(sp)
            d.SaveToDB()

            Dashboards.Instance.RefreshDashboards()
            Dim loaded = Dashboards.Instance.GetDashboards().Single(Function(x) x.ID = d.ID)
            Assert.AreEqual("Sales", loaded.Name)
            StringAssert.Contains("Sales", loaded.LayoutXML)
            Assert.AreEqual(db.SQLExecuteScalar("SELECT CategoryName FROM Category WHERE CategoryID=1").ToString.Trim, loaded.CategoryName)
            Assert.AreEqual({v.ID}, loaded.Views.Select(Function(x) x.ID).ToArray())
            Assert.AreEqual({sp.ID}, loaded.StoredProcs.Select(Function(x) x.ID).ToArray())
            Assert.IsTrue(loaded.Migrate, "every save flags the dashboard for migration")

            Assert.IsTrue(db.SQLExecuteNonQuery("DELETE FROM Dashboard WHERE DashboardID=@DashboardID DELETE FROM DashboardRequiredViews WHERE FKDashboardID=@DashboardID", db.Parameter("DashboardID", d.ID)))
            Assert.IsFalse(Dashboards.Instance.DashboardExists(d.ID))
        End Sub

        <Test>
        Public Sub FavouritesAreKeptPerUser()
            Dim d = TestServer.NewDashboard("Stock")
            TestServer.LogIn("fay")
            DashboardFavorites.Instance.AddAsMyFavorite(d.ID)
            DashboardFavorites.Instance.RefreshFavorites()
            Assert.IsTrue(DashboardFavorites.Instance.GetMyFavoriteStatusByDashboardID(d.ID))
            TestServer.LogIn("gus")
            Assert.IsFalse(DashboardFavorites.Instance.GetMyFavoriteStatusByDashboardID(d.ID))
            TestServer.LogIn("fay2")
            DashboardFavorites.Instance.AddAsMyFavorite(d.ID)
            DashboardFavorites.Instance.RemoveAsMyFavorite(d.ID)
            DashboardFavorites.Instance.RefreshFavorites()
            Assert.IsFalse(DashboardFavorites.Instance.GetMyFavoriteStatusByDashboardID(d.ID))
        End Sub

        <Test>
        Public Sub AUserHasOneHomeDashboard()
            Dim first = TestServer.NewDashboard("Home one")
            Dim second = TestServer.NewDashboard("Home two")
            Dim userId = TestServer.LogIn("hal")
            DefaultDashboards.Instance.AddAsMyDefault(first.ID)
            DefaultDashboards.Instance.AddAsMyDefault(second.ID)
            DefaultDashboards.Instance.RefreshDefaults()
            Assert.AreEqual(second.ID, DefaultDashboards.Instance.MyDefault)
            Assert.AreEqual(1, DefaultDashboards.Instance.GetDefaultsByUserID(userId).Count)
        End Sub
    End Class

    <TestFixture, Timeout(120000)>
    Public Class Part002ViewAndStoredProcTests

        <Test>
        Public Sub ViewKeepsOneQueryPerProductVersion()
            Dim v7 = TestServer.NewProductVersion("7.00")
            Dim v8 = TestServer.NewProductVersion("8.00")
            Dim v As New View With {.Name = "pssSNAPDebtors", .Product = 0}
            v.AddViewData(New ViewData With {.SQL = "SELECT 8", .ProductVersionID = v8})
            v.AddViewData(New ViewData With {.SQL = "SELECT 7", .ProductVersionID = v7})
            v.SaveToDB()

            Dim loaded = Views.Instance.LoadViews(True).Single(Function(x) x.ID = v.ID)
            Assert.AreEqual("7.00, 8.00", loaded.VersionListCSV)
            Assert.AreEqual("SELECT 7", loaded.ViewData.Single(Function(x) x.ProductVersionID = v7).SQL)

            loaded.Name = "pssSNAPDebtors2"
            loaded.DeleteViewData(loaded.ViewData.Single(Function(x) x.ProductVersionID = v8))
            loaded.SaveToDB()
            Dim reloaded = Views.Instance.LoadViews(True).Single(Function(x) x.ID = v.ID)
            Assert.AreEqual("pssSNAPDebtors2", reloaded.Name)
            Assert.AreEqual("7.00", reloaded.VersionListCSV)
        End Sub

        <Test>
        Public Sub StoredProcKeepsOneQueryPerProductVersion()
            Dim v9 = TestServer.NewProductVersion("9.00")
            Dim sp As New StoredProc With {.Name = "pssSNAPAgeing", .Product = 0}
            sp.AddStoredProcData(New StoredProcData With {.SQL = "AS SELECT 9", .ProductVersionID = v9})
            sp.SaveToDB()
            Assert.IsTrue(StoredProcs.Instance.StoredProcExists(sp.ID))

            Dim loaded = StoredProcs.Instance.LoadStoredProcs(True).Single(Function(x) x.ID = sp.ID)
            Assert.AreEqual("pssSNAPAgeing", loaded.Name)
            Assert.AreEqual("9.00", loaded.VersionListCSV)
            Assert.AreEqual("AS SELECT 9", loaded.StoredProcData.Single().SQL)
        End Sub
    End Class

    <TestFixture, Timeout(120000)>
    Public Class Part002CustomTests

        <Test>
        Public Sub CustomConnectionIsStoredPerDashboardAndName()
            Dim d = TestServer.NewDashboard("Margins")
            Dim c As New CustomConnection With {.ConnectionName = "Ledger", .ConnectionString = "Data Source=a", .DashboardID = d.ID}
            c.SaveToDB()
            Dim id = CustomConnections.Instance.GetCustomConnectionID(d.ID, "Ledger")
            Dim loaded As New CustomConnection(id)
            Assert.AreEqual("Data Source=a", loaded.ConnectionString)
            loaded.ConnectionString = "Data Source=b"
            loaded.SaveToDB()
            Assert.AreEqual("Data Source=b", New CustomConnection(id).ConnectionString)
            Dim row = CustomConnections.Instance.LoadCustomConnectionsList().Select("ID=" & id).Single()
            Assert.AreEqual("Margins", row("DashboardName"))
        End Sub

        <Test>
        Public Sub CustomParameterBelongsToItsUser()
            Dim userId = TestServer.LogIn("ida")
            Dim p As New CustomParameter With {.ParameterName = "Region", .ParameterValue = "North", .UserID = userId}
            p.SaveToDB()
            Dim id = CustomParameters.Instance.GetCustomParameterID(userId, "Region")
            Assert.AreEqual("North", New CustomParameter(id).ParameterValue)
            CustomParameters.Instance.RemoveCustomParameter(id, userId + 1000)
            Assert.AreEqual(1, CustomParameters.Instance.LoadCustomParameterList(userId).Rows.Count, "another user's remove leaves it")
            CustomParameters.Instance.RemoveCustomParameter(id, userId)
            Assert.AreEqual(0, CustomParameters.Instance.LoadCustomParameterList(userId).Rows.Count)
        End Sub
    End Class

End Namespace
