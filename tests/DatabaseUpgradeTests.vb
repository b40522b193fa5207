Imports System.Data.SqlClient

' Part 001: a new Snapshot database, and the version rules the upgrade rests on.
<TestFixture, Timeout(120000)>
Public Class DatabaseUpgradeTests

    Private Shared Function Open(dbName As String) As SqlConnection
        Dim con As New SqlConnection(Database.Instance.BuildConnectionString(TestServer.Server, dbName, False, "sa", "x"))
        con.Open()
        Return con
    End Function

    Private Shared Function Scalar(con As SqlConnection, sql As String) As Object
        Using cmd As New SqlCommand(sql, con)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    <Test>
    Public Sub CreateDBMakesAWholeSnapshotDatabaseOnce()
        Dim server = Database.Instance.BuildConnectionString(TestServer.Server, "", False, "sa", "x")
        Assert.IsTrue(DatabaseUpgrade.CreateDB(server, "UpgradeNew"))
        Using con = Open("UpgradeNew")
            Assert.AreEqual(DatabaseUpgrade.appDBVer, DatabaseUpgrade.GetDBVersion(con))
            Assert.AreEqual("SNAPSHOT", Scalar(con, "SELECT value FROM System WHERE name='DBTYPENAME'"))
            Assert.AreEqual(1, CInt(Scalar(con, "SELECT id FROM Users WHERE username='admin'")))
            Dim categories = CInt(Scalar(con, "SELECT COUNT(*) FROM Category"))
            Assert.Greater(categories, 0)
            Dim highest = CInt(Scalar(con, "SELECT MAX(CategoryID) FROM Category"))
            Assert.AreEqual(highest + 1, CInt(Scalar(con, "INSERT INTO Category (CategoryName, ProductID) VALUES ('Added', 0) SELECT SCOPE_IDENTITY()")))
        End Using
        Ui.AnswerMessage()
        Ui.Run(Sub() Assert.IsFalse(DatabaseUpgrade.CreateDB(server, "UpgradeNew")))
        Assert.That(Ui.Messages(0), Does.Contain("UpgradeNew"))
    End Sub

    <Test>
    Public Sub VersionIsMinusOneWithoutSystemTableAndIsInsertedThenUpdated()
        Using con = Open("")
            Using cmd As New SqlCommand("CREATE DATABASE [UpgradeBare]", con)
                cmd.ExecuteNonQuery()
            End Using
            Assert.IsTrue(DatabaseUpgrade.ChangeDB(con, "UpgradeBare"))
            Assert.AreEqual("UpgradeBare", con.Database)
            Assert.AreEqual(-1, DatabaseUpgrade.GetDBVersion(con))
            Using cmd As New SqlCommand("CREATE TABLE System (name varchar(50), value varchar(50))", con)
                cmd.ExecuteNonQuery()
            End Using
            Assert.AreEqual(0, DatabaseUpgrade.GetDBVersion(con), "no DBVER row")
            DatabaseUpgrade.UpdateDBVer(con, 7)
            DatabaseUpgrade.UpdateDBVer(con, 8)
            Assert.AreEqual(8, DatabaseUpgrade.GetDBVersion(con))
            Assert.AreEqual(1, CInt(Scalar(con, "SELECT COUNT(*) FROM System WHERE name='DBVER'")))
            Assert.IsFalse(DatabaseUpgrade.ChangeDB(con, "NoSuchDatabase"))
        End Using
    End Sub

End Class
