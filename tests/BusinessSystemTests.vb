Imports FendeVik.BusSysDatabase
Imports FirebirdSql.Data.FirebirdClient

' The business-system databases: minimal ones made here on the SQL Server stand-in (all SQL Server
' kinds share one), on Firebird and PostgreSQL (tests/servers.sh) and for the Pervasive stand-in.
<TestFixture, NonParallelizable, Timeout(120000)>
Public Class BusinessSystemTests
    ''' <summary>
    ''' The process id keeps each run's names apart: this prefix names the Firebird file, the SQLite
    ''' file, the PostgreSQL database, the admin users of SetUp and the small exe of the shortcut
    ''' test.
    ''' </summary>
    Private Shared ReadOnly Tag As String = "bs8_" & Process.GetCurrentProcess().Id
    ''' <summary>
    ''' A fixed name, unlike Tag; setup creates it, and the SQL Server kinds of FillIn all connect
    ''' to it.
    ''' </summary>
    Private Shared ReadOnly SqlDb As String = "BusSys8"
    Private Shared ReadOnly FbFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Tag & ".fdb")
    Private Shared ReadOnly PsqlFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Tag & ".psql")
    ''' <summary>
    ''' Each string ends in "Database=", so a file path or database name is appended to it; with
    ''' pooling off, a closed connection does not linger on the server.
    ''' </summary>
    Private Const FbAdmin As String = "User=SYSDBA;Password=masterkey;DataSource=localhost;Port=3050;Charset=NONE;Pooling=false;Database="
    Private Const PgAdmin As String = "Server=127.0.0.1;Port=5432;UserName=snapshot;Password=snapshot;Pooling=false;Database="
    ''' <summary>
    ''' The program's one shared instance, which every test drives; Restart resets its fields in
    ''' place rather than replacing it.
    ''' </summary>
    Private ReadOnly Bus As BusSysDatabase = BusSysDatabase.Instance

    <OneTimeSetUp>
    Public Sub MakeBusinessDatabases()
        ' The connection names no database, so CREATE DATABASE runs first and USE then moves this
        ' same connection into it.
        Using con As New SqlClient.SqlConnection(Database.Instance.BuildConnectionString(TestServer.Server, "", False, "sa", "x"))
            con.Open()
            Run(con, "CREATE DATABASE [" & SqlDb & "]", "USE [" & SqlDb & "]",
                "CREATE TABLE _etblSystem (cIdentity varchar(50), cValue varchar(50))", "INSERT INTO _etblSystem VALUES ('Ver_App', '7.20.0.5')",
                "CREATE TABLE [core].[SystemCore] ([Key] varchar(50), Value varchar(50))", "INSERT INTO [core].[SystemCore] VALUES ('DBVersion', '140')",
                "CREATE TABLE COMPANY (VersionNumber varchar(20))", "INSERT INTO COMPANY VALUES ('3.1')",
                "CREATE TABLE CSAPP (SELECTOR varchar(2), PGMVER varchar(10))", "INSERT INTO CSAPP VALUES ('GL', '67A')",
                "CREATE TABLE GENERAL_INFO (SOFTWARE_VERSION varchar(20))", "INSERT INTO GENERAL_INFO VALUES ('2024.1')",
                "CREATE TABLE ENPRISE_SECURITY (SBOVERSION varchar(20))", "INSERT INTO ENPRISE_SECURITY VALUES ('10.0')",
                "CREATE TABLE [admin].[ExternalApplication] (Path varchar(400), GroupName varchar(50), Title varchar(50), Tooltip varchar(200), Parameters varchar(200), Icon varbinary(max), SortOrder int, IsActive bit)",
                "CREATE TABLE Sales (Item varchar(20), Amount int)", "INSERT INTO Sales VALUES ('tea', 3)")
        End Using
        ' Page size 4096 with forced writes, and overwrite set, so a file left by a run with the
        ' same Tag is replaced.
        FbConnection.CreateDatabase(FbAdmin & FbFile, 4096, True, True)
        Using con As New FbConnection(FbAdmin & FbFile)
            con.Open()
            ' The tables are created by one Run and filled by the next; DATABASEINFO's 2.5 is the
            ' version expected for the Firebird kind.
            Run(con, "CREATE TABLE DATABASEINFO (DBVersion VARCHAR(20))", "CREATE TABLE SALES (ITEM VARCHAR(20), AMOUNT INTEGER)")
            Run(con, "INSERT INTO DATABASEINFO VALUES ('2.5')", "INSERT INTO SALES VALUES ('tea', 3)")
        End Using
        ' A database is created from a connection to another one, here the server's postgres
        ' database; the next connection then opens the new one by Tag.
        Using con As New Npgsql.NpgsqlConnection(PgAdmin & "postgres")
            con.Open()
            Run(con, "CREATE DATABASE " & Tag)
        End Using
        Using con As New Npgsql.NpgsqlConnection(PgAdmin & Tag)
            con.Open()
            Run(con, "CREATE TABLE ir_module_module (shortdesc varchar(50), latest_version varchar(20))", "INSERT INTO ir_module_module VALUES ('Base', '16.0.1.3')",
                "CREATE TABLE sales (item varchar(20), amount int)", "INSERT INTO sales VALUES ('tea', 3)")
        End Using
        ' A plain SQLite file holds SystemParameters for the kind whose FillIn fields take this
        ' file path as the database name.
        Data.SQLite.SQLiteConnection.CreateFile(PsqlFile)
        Using con As New Data.SQLite.SQLiteConnection("Data Source=" & PsqlFile)
            con.Open()
            Run(con, "CREATE TABLE SystemParameters (ID int, Version varchar(10))", "INSERT INTO SystemParameters VALUES (1, '7A')")
        End Using
    End Sub

    <OneTimeTearDown>
    Public Sub DropBusinessDatabases()
        ' Settings saved by the tests are deleted and Bus is reset and reloaded, so it no longer
        ' holds the connections made here.
        Database.Instance.SQLExecuteNonQuery("DELETE FROM Settings")
        Restart()
        ProductVersions.Instance.GetProductVersions()
        ' The admins logged in here are logged out again (ReportingApp only ever sets its flags).
        For Each fi In GetType(ReportingApp).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(Boolean))
            fi.SetValue(ReportingApp.Instance, False)
        Next
        ' Pooled client connections are closed first, since Firebird will not drop a database that
        ' still has attachments.
        FbConnection.ClearAllPools()
        Try
            FbConnection.DropDatabase(FbAdmin & FbFile)
        Catch ex As FbException
            ' The program's version reads leave their connections open: the file goes instead.
            IO.File.Delete(FbFile)
        End Try
        Npgsql.NpgsqlConnection.ClearAllPools()
        Using con As New Npgsql.NpgsqlConnection(PgAdmin & "postgres")
            con.Open()
            ' IF EXISTS avoids an error when setup failed before creating it, and FORCE ends
            ' connections the program left open.
            Run(con, "DROP DATABASE IF EXISTS " & Tag & " WITH (FORCE)")
        End Using
        IO.File.Delete(PsqlFile)
    End Sub

    ''' <summary>
    ''' Runs each statement as its own command, in order; the first failure throws and the rest are
    ''' not run.
    ''' </summary>
    Private Shared Sub Run(con As Data.Common.DbConnection, ParamArray sql() As String)
        For Each s In sql
            Using cmd = con.CreateCommand()
                cmd.CommandText = s
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    ''' <summary>A new start: a fresh business-system object (no cached version) that loads the saved settings.</summary>
    Private Sub Restart()
        ' Every private instance field goes back to its default (zero, False or Nothing), cached
        ' version included, except fields of type Database, so LoadSettings reads from the same
        ' program database.
        For Each fi In GetType(BusSysDatabase).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If fi.FieldType IsNot GetType(FendeVik.Database) Then fi.SetValue(Bus, If(fi.FieldType.IsValueType, Activator.CreateInstance(fi.FieldType), Nothing))
        Next
        Bus.LoadSettings()
    End Sub

    ''' <summary>Types the connection of a kind into the settings form as a user would.</summary>
    Private Sub FillIn(f As frmSettings, kind As BusinessSystems)
        ' The lookup is set with the kind's Short value.
        f.LookUpEditBusinessSystem.EditValue = CShort(kind)
        Select Case kind
            Case BusinessSystems.Ostendo
                f.txtFBServerAddress.Text = "localhost"
                f.txtFBDatabasePath.Text = FbFile
            Case BusinessSystems.Partner
                f.txtPSQLServerAddress.Text = "localhost"
                ' This kind's database name is the SQLite file made in setup, not a server
                ' database.
                f.txtPSQLDatabaseName.Text = PsqlFile
                f.txtPSQLUsername.Text = "Master"
                f.txtPSQLPassword.Text = "pw"
            Case BusinessSystems.Odoo
                f.txtPostgresServerAddress.Text = "127.0.0.1:5432"
                f.txtPostgresDatabaseName.Text = Tag
                f.txtPostgresUsername.Text = "snapshot"
                f.txtPostgresPassword.Text = "snapshot"
            ' Every other kind goes through SQL Server, and all of them share SqlDb, which is why
            ' several TestCases expect the same version, such as 140.
            Case Else
                f.cbeSQLServerAddress.Text = TestServer.Server
                f.cbeSQLDatabaseName.Text = SqlDb
                f.rgSQLAuth.EditValue = CShort(1)
                f.txtSQLUsername.Text = "sa"
                f.txtSQLPassword.Text = "x"
        End Select
    End Sub

    ''' <summary>The admin saves the connection in frmSettings, answers "will now restart", and the program starts again.</summary>
    Private Sub SetUp(kind As BusinessSystems)
        ' Kind and Tag make the admin name unique, so each SetUp adds and logs in its own user.
        Dim admin = Tag & "_" & kind.ToString()
        AddUser(admin)
        LogIn(admin)
        Using main = OpenMain()
            Dim restarted = False
            ' The form handler and the message answer are arranged before the click that opens
            ' them.
            Ui.WhenShown(Of frmSettings)(
                Sub(f)
                    FillIn(f, kind)
                    ' Clicked from the form's own loop, so the message box it opens can be answered.
                    f.BeginInvoke(Sub()
                                      Try
                                          f.btnSaveAndClose.PerformClick()
                                      Catch ex As NotSupportedException
                                          ' Application.Restart is not supported inside the test host: the restart ends the program here.
                                          restarted = True
                                          f.Close()
                                      End Try
                                  End Sub)
                End Sub)
            Ui.AnswerMessage()
            Ui.Run(Sub() main.bbiUpdateBusSysDB.PerformClick())
            StringAssert.Contains("will now restart", Ui.Messages(0))
            ' Set only when the save reached Application.Restart, so this proves the save ran to
            ' its end.
            Assert.IsTrue(restarted)
        End Using
        ' The restart is acted out here: Bus is reset and reloads the saved settings, then the
        ' start's calls are replayed; an empty problem means the version read worked.
        Restart()
        Assert.AreEqual("", StartSteps())
    End Sub

    ''' <summary>The start's Firebird check and version read, in the order frmMain_Load makes them (read from its
    ''' code, since the tests start behind its licence check); returns the version read's problem.</summary>
    Private Function StartSteps() As String
        ' frmMain_Load itself cannot run here, so its IL is scanned for the BusSysDatabase calls
        ' it makes and those calls are made in the same order.
        Dim load = GetType(frmMain).GetMethod("frmMain_Load", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim il = load.GetMethodBody().GetILAsByteArray()
        Dim problem = ""
        ' Stopping at Length - 5 keeps the four bytes read from i + 1 inside the array: with 20
        ' bytes, the last i is 15, which reads bytes 16 to 19.
        For i = 0 To il.Length - 5
            Dim called As Reflection.MethodBase = Nothing
            Try
                ' Where a byte is &H6F, the next four bytes are tried as a method token; a byte
                ' that only happens to match gives an ArgumentException, which is skipped.
                If il(i) = &H6F Then called = load.Module.ResolveMethod(BitConverter.ToInt32(il, i + 1))
            Catch ex As ArgumentException
            End Try
            If called Is Nothing OrElse called.DeclaringType IsNot GetType(BusSysDatabase) Then Continue For
            ' The login check is replayed only when the saved connection is a Firebird one, and
            ' the version read's problem text is what this function returns.
            If called.Name = "CheckFirebirdLogin" AndAlso Bus.DatabaseType = DatabaseTypes.Firebird Then Bus.CheckFirebirdLogin()
            If called.Name = "GetProductVersion" Then Bus.GetProductVersion(False, problem)
        Next
        Return problem
    End Function

    <TestCase(BusinessSystems.Vision, "Sybiz Vision", "140")>
    <TestCase(BusinessSystems.Evolution, "Sage Pastel Evolution", "7.20.0.5")>
    <TestCase(BusinessSystems.Ostendo, "Ostendo", "2.5")>
    <TestCase(BusinessSystems.Partner, "Sage Pastel Partner", "055065")>
    <TestCase(BusinessSystems.Visipay, "Sybiz Visipay", "140")>
    <TestCase(BusinessSystems.ABM, "Advanced Business Manager", "3.1")>
    <TestCase(BusinessSystems.Accpac, "Sage 300 ERP / Accpac", "67A")>
    <TestCase(BusinessSystems.Exo, "Exo", "2024.1")>
    <TestCase(BusinessSystems.SAPB1, "SAP B1", "10.0")>
    <TestCase(BusinessSystems.Odoo, "Odoo", "16.0.1.3")>
    Public Sub SettingsFormConnectsTheBusinessSystem(kind As BusinessSystems, name As String, version As String)
        SetUp(kind)
        Assert.IsTrue(Bus.DBSettingsExist)
        Assert.AreEqual(kind, Bus.BusinessSystemType)
        ' These are the values stored in setup: the database for each kind holds the version its
        ' TestCase expects.
        Assert.AreEqual(version, Bus.GetProductVersion())
        Assert.AreEqual(name, Bus.GetProductName())
    End Sub

    ''' <summary>Focuses and selects the grid row whose item has the given name.</summary>
    Private Sub Pick(view As DevExpress.XtraGrid.Views.Grid.GridView, name As String)
        For h = 0 To view.RowCount - 1
            ' The row's type is not known here, so Name is read late-bound.
            If CallByName(view.GetRow(h), "Name", CallType.Get) = name Then
                view.FocusedRowHandle = h
                view.SelectRow(h)
                Return
            End If
        Next
        Assert.Fail(name & " not listed")
    End Sub

    ''' <summary>The business database as the program connects to it.</summary>
    Private Function BusConnection() As Data.Common.DbConnection
        ' Any type other than Firebird and Postgres is reached through SqlClient.
        Select Case Bus.DatabaseType
            Case DatabaseTypes.Firebird : Return New FbConnection(Bus.ConnectionString())
            Case DatabaseTypes.Postgres : Return New Npgsql.NpgsqlConnection(Bus.ConnectionString())
            Case Else : Return New SqlClient.SqlConnection(Bus.ConnectionString())
        End Select
    End Function

    Private Shared Function Query(con As Data.Common.DbConnection, sql As String) As DataTable
        ' The connection passed in is disposed here, so each call needs a new one, as the two
        ' calls of BusConnection give.
        Using con
            con.Open()
            Dim cmd = con.CreateCommand()
            cmd.CommandText = sql
            Dim t As New DataTable
            t.Load(cmd.ExecuteReader())
            Return t
        End Using
    End Function

    <TestCase(BusinessSystems.Evolution, "7.00.0.0", "SELECT Item, Amount FROM Sales", "AS SELECT Item, Amount FROM Sales", "EXEC pssSNAPSP{0}")>
    <TestCase(BusinessSystems.Ostendo, "2.0", "SELECT ITEM, AMOUNT FROM SALES", "RETURNS (ITEM VARCHAR(20), AMOUNT INTEGER) AS BEGIN FOR SELECT ITEM, AMOUNT FROM SALES INTO :ITEM, :AMOUNT DO SUSPEND; END", "SELECT * FROM pssSNAPSP{0}")>
    <TestCase(BusinessSystems.Odoo, "16.0.0.0", "SELECT item, amount FROM sales", "(INOUT i varchar DEFAULT NULL, INOUT a int DEFAULT NULL) LANGUAGE sql AS $$ SELECT item, amount FROM sales $$", "CALL pssSNAPSP{0}()")>
    Public Sub ViewAndStoredProcAreAddedToTheBusinessDatabase(kind As BusinessSystems, minVersion As String, viewSql As String, procSql As String, runProc As String)
        SetUp(kind)
        Dim db = Database.Instance
        Dim pv = CInt(db.SQLExecuteScalar("INSERT INTO ProductVersions (ProductID, VersionString) VALUES (@p, @v) SELECT SCOPE_IDENTITY()", db.Parameter("p", CInt(kind)), db.Parameter("v", minVersion)))
        ' Reloaded so the cached product versions include the row just added.
        ProductVersions.Instance.GetProductVersions()
        Dim name = "Tea" & kind.ToString()
        Dim v As New View With {.Name = name, .Product = kind, .IsCustom = True}
        v.AddViewData(New ViewData With {.MinVersion = pv, .SQL = viewSql})
        v.SaveToDB()
        Dim p As New StoredProc With {.Name = name, .Product = kind, .IsCustom = True}
        p.AddStoredProcData(New StoredProcData With {.MinVersion = pv, .SQL = procSql})
        p.SaveToDB()
        Using main = OpenMain()
            Pick(main.gridviewViews, name)
            Ui.AnswerMessage()
            Ui.Run(Sub() main.BarButtonItem11.PerformClick())
            StringAssert.Contains("View 'pssSNAP" & name & "' has now been added", Ui.Messages(0))
            Pick(main.gvStoredProcs, name)
            Ui.AnswerMessage()
            Ui.Run(Sub() main.bbiStoredProcAddToDB.PerformClick())
            StringAssert.Contains("'pssSNAPSP" & name & "' has now been added", Ui.Messages(0))
        End Using
        ' Column 1 of the first row is Amount, the 3 inserted into Sales in setup; runProc gets
        ' the name through {0}, for example CALL pssSNAPSP plus the name.
        Assert.AreEqual(3, Query(BusConnection(), "SELECT * FROM pssSNAP" & name).Rows(0)(1))
        Assert.AreEqual(3, Query(BusConnection(), String.Format(runProc, name)).Rows(0)(1))
    End Sub

    <Test>
    Public Sub FirebirdSetupGivesTheReportingUserItsRights()
        ' A database of its own, so the rights granted do not touch the shared Firebird file.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Tag & "_setup.fdb")
        FbConnection.CreateDatabase(FbAdmin & file, 4096, True, True)
        Try
            Using con As New FbConnection(FbAdmin & file)
                con.Open()
                Run(con, "CREATE TABLE STOCK (ITEM VARCHAR(20))", "CREATE PROCEDURE STOCKCOUNT RETURNS (N INTEGER) AS BEGIN SELECT COUNT(*) FROM STOCK INTO :N; SUSPEND; END")
            End Using
            Bus.BusinessSystemType = BusinessSystems.Ostendo
            Bus.FBServer = "localhost"
            Bus.FBDatabase = file
            ' Bus is set in code rather than through the form, and the check runs directly on this
            ' new file.
            Bus.CheckFirebirdLogin()
            Dim rights = Query(New FbConnection(FbAdmin & file), "SELECT TRIM(RDB$RELATION_NAME) || ':' || TRIM(RDB$PRIVILEGE) FROM RDB$USER_PRIVILEGES WHERE RDB$USER='REPORTING'").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)))
            ' IsSubsetOf lets the user hold more rights than these four.
            CollectionAssert.IsSubsetOf({"RDB$ADMIN:M", "STOCK:S", "STOCK:I", "STOCKCOUNT:X"}, rights)
        Finally
            FbConnection.ClearAllPools()
            ' Pools are cleared first, and the drop runs in Finally so the file goes even when the
            ' test fails.
            FbConnection.DropDatabase(FbAdmin & file)
        End Try
    End Sub

    <Test>
    Public Sub AddToVisionPutsTheShortcutOnTheVisionRibbon()
        SetUp(BusinessSystems.Vision)
        ' Started as an exe, the program has an entry assembly (its path is the shortcut's); the test
        ' host has none, so the start runs in a domain entered through a small exe.
        Dim exe = IO.Path.Combine(IO.Path.GetTempPath(), Tag & ".exe")
        ' An exe whose Main only returns is built and saved beside the temp folder's other files,
        ' so that a path exists for the shortcut.
        Dim ab = AppDomain.CurrentDomain.DefineDynamicAssembly(New Reflection.AssemblyName(Tag), Reflection.Emit.AssemblyBuilderAccess.Save, IO.Path.GetTempPath())
        Dim tb = ab.DefineDynamicModule(Tag, Tag & ".exe").DefineType("Host", Reflection.TypeAttributes.Public)
        Dim main = tb.DefineMethod("Main", Reflection.MethodAttributes.Public Or Reflection.MethodAttributes.Static, Nothing, Type.EmptyTypes)
        main.GetILGenerator().Emit(Reflection.Emit.OpCodes.Ret)
        tb.CreateType()
        ab.SetEntryPoint(main)
        ab.Save(Tag & ".exe")
        ' The new domain gets the current setup information, so it loads the same program
        ' assemblies.
        Dim domain = AppDomain.CreateDomain(Tag, Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            ' Running the exe makes it the entry assembly of that domain; VisionStart, a
            ' MarshalByRefObject, is then made there and called across the domain boundary.
            domain.ExecuteAssembly(exe)
            Dim start = CType(domain.CreateInstanceAndUnwrap(GetType(VisionStart).Assembly.FullName, GetType(VisionStart).FullName), VisionStart)
            StringAssert.Contains("shortcut to Snapshot has now been set up", start.AddToVision(TestServer.Server))
        Finally
            ' The domain has the exe loaded, so it is unloaded before the file is deleted.
            AppDomain.Unload(domain)
            IO.File.Delete(exe)
        End Try
        Dim row = Query(BusConnection(), "SELECT Path, Icon FROM [admin].[ExternalApplication] WHERE GroupName='AlroNix' AND Title='Snapshot'").Rows(0)
        ' The shortcut's path is the exe the domain ran, and its icon is the .ico file beside the
        ' program.
        Assert.AreEqual(exe, row("Path"))
        CollectionAssert.AreEqual(IO.File.ReadAllBytes(IO.Path.Combine(AppInfo.ExeLocationDirectoryOnly(), "Snapshot.ico")), row("Icon"))
    End Sub

End Class

''' <summary>A start of the program in its own domain that clicks Settings › Add to Vision.</summary>
Public Class VisionStart
    Inherits MarshalByRefObject

    ''' <summary>
    ''' Runs inside the new domain, where shared state starts empty: the server, the connection, the
    ''' settings and the version are set up again before the click, and the first message shown is
    ''' returned.
    ''' </summary>
    Public Function AddToVision(server As String) As String
        TestServer.Server = server
        TestServer.Connect(TestServer.DbName)
        BusSysDatabase.Instance.LoadSettings()
        BusSysDatabase.Instance.GetProductVersion(False)
        Using main = OpenMain()
            Ui.AnswerMessage()
            Ui.Run(Sub() main.bbiAddToVision.PerformClick())
        End Using
        Return Ui.Messages(0)
    End Function
End Class
