Imports FendeVik.Licensing
Imports DevExpress.XtraGrid.Views.Grid

' The jobs on the reporting web service (stubs/ReportingService, started here on a free port with
' its own data folder) behind the licence check: web update, migrate, delete, copy and request.
<TestFixture, Timeout(180000)>
Public Class WebServiceJobsTests
    ''' <summary>
    ''' The customer name and serial are the pair every service job is called with. The ID is what
    ''' the custom items are saved under. All three must agree with the service's Customers file,
    ''' the licence row and the in-memory licence set below.
    ''' </summary>
    Private Const Customer As String = "Webb Seven Ltd", Serial As String = "WS-77", CustomerID As Integer = 77
    Private Proc As Process
    ''' <summary>
    ''' Data is the per-port temp folder of service XML files that tests write and read directly.
    ''' Url is kept so OpenAs can point the shared proxy back here.
    ''' </summary>
    Private Data, Url As String
    ''' <summary>
    ''' The business-system type, server and database name as they were before setup, restored in
    ''' that order at teardown.
    ''' </summary>
    Private Before As Object()

    ''' <summary>
    ''' Steps run in order: start the host, point the proxy and saved setting at it, wait for it to
    ''' answer, then configure the business database and licence.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub StartService()
        ' Climbs four levels from the test output directory to reach the folder that holds stubs.
        Dim root = IO.Path.GetFullPath(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", ".."))
        Dim svc = IO.Path.Combine(root, "stubs", "ReportingService")
        Dim port As Integer
        ' The lambda receives the port, creates that port's data folder and writes the Customers
        ' file before returning the command line, so the customer row exists when the host starts.
        ' The port variable is read back after the call to build the URL.
        Proc = TestServer.StartStandIn("mono", Function(p)
                                                   Data = IO.Path.Combine(IO.Path.GetTempPath(), "reporting-" & p)
                                                   IO.Directory.CreateDirectory(Data)
                                                   Write("Customers", Rec("Customer", "CustomerID", CustomerID, "CustomerName", Customer, "SerialNumber", Serial))
                                                   ' Quotes the host executable, service folder and
                                                   ' data folder so paths with spaces survive; the port
                                                   ' goes unquoted between them.
                                                   Return """" & IO.Path.Combine(svc, "bin", "StandInHost.exe") & """ " & p & " """ & svc & """ """ & Data & """"
                                               End Function, port)
        Url = "http://127.0.0.1:" & port & "/ReportingAppWebService.asmx"
        frmMain.remoteWebService.Url = Url
        ' The settings class is looked up by name in the application's assembly and read through
        ' its shared Default property.
        Dim settings = CType(GetType(frmMain).Assembly.GetType("FendeVik.Settings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        settings("Reporting_Application_ReportingAppWebSVC_ReportingAppWebService") = Url
        ' Gives the host up to 150 tries, sleeping 200 ms after each WebException, so about 30
        ' seconds to start listening. A reply other than "OK" retries at once without sleeping.
        For i = 1 To 150
            Try
                If frmMain.remoteWebService.CheckConnection() = "OK" Then Exit For
            Catch ex As Net.WebException
                Threading.Thread.Sleep(200)
            End Try
        Next

        ' The business system: an Exo database on the same SQL Server stand-in, saved as the settings form does.
        Using c As New SqlClient.SqlConnection(Database.Instance.BuildConnectionString(TestServer.Server, "master", False, "sa", "x"))
            c.Open()
            Call New SqlClient.SqlCommand("CREATE DATABASE WebBiz7", c).ExecuteNonQuery()
            c.ChangeDatabase("WebBiz7")
            Call New SqlClient.SqlCommand("CREATE TABLE GENERAL_INFO (SOFTWARE_VERSION varchar(20)) INSERT INTO GENERAL_INFO VALUES ('7.7')", c).ExecuteNonQuery()
        End Using
        Dim bus = BusSysDatabase.Instance
        ' Captured before the lines below overwrite these settings; teardown restores only these
        ' three values.
        Before = {bus.BusinessSystemType, bus.SQLDatabaseServer, bus.SQLDatabaseName}
        bus.BusinessSystemType = BusSysDatabase.BusinessSystems.Exo
        bus.SQLDatabaseServer = TestServer.Server
        bus.SQLDatabaseName = "WebBiz7"
        bus.UseSQLAuth()
        bus.SQLDatabaseUsername = "sa"
        bus.SQLDatabasePassword = "x"
        ' Saving and then loading leaves the instance holding what was persisted rather than only
        ' what was assigned.
        bus.SaveSettings()
        bus.LoadSettings()
        ' Clears the cached version so the next read comes from WebBiz7 and yields 7.7.
        ResetVersion()
        ' What the licence check leaves behind: the licence row's customer and serial.
        Database.Instance.SQLExecuteNonQuery("UPDATE licence SET CustomerName=@c, SerialNumber=@s WHERE ProductName='Snapshot'", Database.Instance.Parameter("c", Customer), Database.Instance.Parameter("s", Serial))
        ' The in-memory licence is set to the same values written to the licence row just above.
        License.Instance.CustomerName = Customer
        License.Instance.SerialNumber = Serial
    End Sub

    ''' <summary>The business-system version is read once and kept; other fixtures use other systems.</summary>
    Private Shared Sub ResetVersion()
        ' Sets the private cached field to Nothing through reflection, so the version is read
        ' again from whichever business database is configured at that point.
        GetType(BusSysDatabase).GetField("_ProductVersion", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(BusSysDatabase.Instance, Nothing)
    End Sub

    <OneTimeTearDown>
    Public Sub StopService()
        ' Runs once after all tests. The SQL login settings from setup are not restored, only the
        ' captured type, server and name.
        Dim bus = BusSysDatabase.Instance
        If Before IsNot Nothing Then
            bus.BusinessSystemType = Before(0) : bus.SQLDatabaseServer = Before(1) : bus.SQLDatabaseName = Before(2)
        End If
        ResetVersion()
        License.Instance.SnapshotPartner = False
        ' WaitForExit follows Kill so the data folder below is deleted only after the host has
        ' stopped.
        If Proc IsNot Nothing AndAlso Not Proc.HasExited Then Proc.Kill() : Proc.WaitForExit()
        If Data IsNot Nothing AndAlso IO.Directory.Exists(Data) Then IO.Directory.Delete(Data, True)
    End Sub

    ''' <summary>A data file of the service: a root holding these rows.</summary>
    Private Sub Write(name As String, ParamArray rows As Object())
        ' Overwrites the whole file each call. A row argument may be a single XElement or a
        ' sequence, which LINQ to XML flattens, so Mirror output and Rec rows can be mixed.
        Call New XElement("Rows", rows).Save(IO.Path.Combine(Data, name & ".xml"))
    End Sub

    ''' <summary>One row: element tag with columns given as name, value, name, value...</summary>
    Private Shared Function Rec(tag As String, ParamArray cells As Object()) As XElement
        ' Pairs cells two at a time; integer division drops an unpaired last value. Example:
        ' Rec("View", "ViewID", 1, "ViewName", "WebSales") gives a View element with children
        ' ViewID = 1 and ViewName = WebSales.
        Return New XElement(tag, Enumerable.Range(0, cells.Length \ 2).Select(Function(i) New XElement(CStr(cells(2 * i)), cells(2 * i + 1))))
    End Function

    ''' <summary>The rows the Snapshot database holds now, so that an update keeps them.</summary>
    Private Shared Function Mirror(tag As String, sql As String) As IEnumerable(Of XElement)
        ' One element per result row, with one child per column named after the column.
        Return Database.Instance.SQLExecuteDataTable(sql).Rows.Cast(Of DataRow).Select(Function(r) New XElement(tag, r.Table.Columns.Cast(Of DataColumn).Select(Function(c) New XElement(c.ColumnName, r(c)))))
    End Function

    Private Function Rows(name As String) As IEnumerable(Of XElement)
        ' Returns the root's child elements, so an empty Rows root yields an empty sequence.
        Return XElement.Load(IO.Path.Combine(Data, name & ".xml")).Elements()
    End Function

    Private Function OpenAs(user As String) As frmMain
        frmMain.remoteWebService.Url = Url ' the proxy is shared with other fixtures' stand-ins
        AddUser(user)
        LogIn(user)
        Return OpenMain()
    End Function

    <Test>
    Public Sub WebUpdateBringsDashboardsViewsAndProcedures()
        Dim db = Database.Instance
        ' The service's common lists: those the database has now (other tests keep theirs) and Exo's.
        Write("Products", Mirror("Product", "SELECT * FROM Product WHERE ProductID<>7"), Rec("Product", "ProductID", 7, "ProductName", "Exo Web"))
        Write("ProductVersions", Mirror("ProductVersion", "SELECT * FROM ProductVersions"), Rec("ProductVersion", "ProductVersionID", 7701, "ProductID", 7, "VersionString", "7.7"))
        Write("Categories", Mirror("Category", "SELECT * FROM Category"), Rec("Category", "CategoryID", 7701, "CategoryName", "Web Sales", "ProductID", 7))
        ' The layout is bytes, so its encrypted form is stored in the XML as Base64.
        Dim layout = Encryption.Encrypt_Data(Text.Encoding.UTF8.GetBytes("<Dashboard />"))
        Write("Dashboards", Rec("Dashboard", "DashboardID", 7701, "UniqueID", "wd-1", "DashboardName", "Web Dash", "Layout", Convert.ToBase64String(layout), "ProductID", 7, "CategoryID", 7701))
        Write("Views", Rec("View", "ViewID", 1, "UniqueID", "wv-1", "ViewName", "WebSales", "ProductID", 7))
        Write("ViewData", Rec("ViewData", "ViewUniqueID", "wv-1", "SQL", Encryption.Encrypt_Data("SELECT 7 AS Seven"), "FKProductVersionID", 7701))
        ' Only wp-1 gets StoredProcData for version 7701 below, but the dashboard requires both,
        ' and the assertion expects both linked.
        Write("StoredProcs", Rec("StoredProc", "StoredProcID", 1, "UniqueID", "wp-1", "StoredProcName", "WebTotals", "ProductID", 7), Rec("StoredProc", "StoredProcID", 2, "UniqueID", "wp-2", "StoredProcName", "WebLater", "ProductID", 7))
        Write("StoredProcData", Rec("StoredProcData", "StoredProcUniqueID", "wp-1", "SQL", Encryption.Encrypt_Data("AS SELECT 7 AS Seven"), "FKProductVersionID", 7701))
        Write("DashboardRequiredViews", Rec("DashboardRequiredView", "DashboardUniqueID", "wd-1", "ViewUniqueID", "wv-1"))
        Write("DashboardRequiredStoredProcs", Rec("DashboardRequiredStoredProc", "DashboardUniqueID", "wd-1", "StoredProcUniqueID", "wp-1"), Rec("DashboardRequiredStoredProc", "DashboardUniqueID", "wd-1", "StoredProcUniqueID", "wp-2"))
        Call New Dashboard With {.Name = "Shown Seven", .Description = "", .Product = 7, .Category = 1, .Layout = Text.Encoding.UTF8.GetBytes("<Dashboard />")}.SaveToDB() ' on screen from the start
        Using main = OpenAs("ws7wendy")
            ' The answer is queued before the click so the completion box is closed. Exactly one
            ' message may appear.
            Ui.AnswerMessage()
            Ui.Run(Sub() main.bbiWebUpdateDashboards.PerformClick())
            Assert.AreEqual({"Update Complete: Update Complete."}, Ui.Messages.Select(Function(m) m.Trim()).ToArray())
        End Using
        Assert.AreEqual("Exo Web", Trim(db.SQLExecuteScalar("SELECT ProductName FROM Product WHERE ProductID=7")))
        Assert.AreEqual("7.7", Trim(db.SQLExecuteScalar("SELECT VersionString FROM ProductVersions WHERE ProductVersionID=7701")))
        Assert.AreEqual("Web Sales", Trim(db.SQLExecuteScalar("SELECT CategoryName FROM Category WHERE CategoryID=7701")))
        ' The update wrote to the database behind the cache, so the list is refreshed before
        ' reading.
        Dashboards.Instance.RefreshDashboards()
        Dim dash = Dashboards.Instance.GetDashboards(False).Single(Function(d) d.UniqueID = "wd-1")
        Assert.AreEqual({"WebSales"}, dash.Views.Select(Function(v) v.Name).ToArray())
        ' Sorted because the order of the linked procedures is not fixed.
        Assert.AreEqual({"WebLater", "WebTotals"}, dash.StoredProcs.Select(Function(p) p.Name).OrderBy(Function(n) n).ToArray(), "WebLater has no SQL for this version")
        ' The view and procedure are created in the business database: the view under the pssSNAP
        ' prefix, the procedure under pssSNAPSP. Only WebTotals is checked there.
        Using c As New SqlClient.SqlConnection(BusSysDatabase.Instance.ConnectionString())
            c.Open()
            Assert.AreEqual(7, New SqlClient.SqlCommand("SELECT Seven FROM pssSNAPWebSales", c).ExecuteScalar())
            Assert.AreEqual(1, New SqlClient.SqlCommand("SELECT COUNT(*) FROM sysobjects WHERE type='P' AND name='pssSNAPSPWebTotals'", c).ExecuteScalar())
        End Using
    End Sub

    ''' <summary>Focuses and selects the row the user clicks on.</summary>
    Private Shared Sub Pick(view As GridView, name As String)
        ' Scans row handles in order. Name is read late-bound, so any grid whose row objects have
        ' a Name property works.
        For h = 0 To view.RowCount - 1
            If CStr(CallByName(view.GetRow(h), "Name", CallType.Get)) = name Then
                view.FocusedRowHandle = h
                ' Clearing first leaves only the picked row selected, so the following action
                ' applies to that one row.
                view.ClearSelection()
                view.SelectRow(h)
                Return
            End If
        Next
        ' Reached only when no row matches, failing the test rather than acting on the previously
        ' focused row.
        Assert.Fail(name & " is not listed")
    End Sub

    ' A partner admin's custom view, stored procedure and dashboard using both, as the editors save them.
    Private Function NewCustomItems(prefix As String, uniqueID As String) As Dashboard
        ' Each call adds a new 7.0 version row for product 7, reading its ID in the same batch.
        ' The cache is then reloaded so that ID is known when the items are saved.
        Dim pv = CInt(Database.Instance.SQLExecuteScalar("INSERT INTO ProductVersions (ProductID, VersionString) VALUES (7, '7.0') SELECT SCOPE_IDENTITY()"))
        ProductVersions.Instance.GetProductVersions()
        ' The view, procedure and dashboard all share the given uniqueID.
        Dim v As New View With {.Name = prefix & "View", .Product = 7, .IsCustom = True, .Customer = CustomerID, .UniqueID = uniqueID}
        v.AddViewData(New ViewData With {.SQL = "SELECT 72", .ProductVersionID = pv})
        v.SaveToDB()
        Dim p As New StoredProc With {.Name = prefix & "Proc", .Product = 7, .IsCustom = True, .Customer = CustomerID, .UniqueID = uniqueID}
        p.AddStoredProcData(New StoredProcData With {.SQL = "AS SELECT 72", .ProductVersionID = pv})
        p.SaveToDB()
        Dim d As New Dashboard With {.Name = prefix & "Dash", .Description = "", .Product = 7, .Category = 1, .IsCustom = True, .Customer = CustomerID, .UniqueID = uniqueID}
        d.Layout = Text.Encoding.UTF8.GetBytes("<Dashboard />")
        ' The view and procedure are attached before SaveToDB so they are saved along with the
        ' dashboard.
        d.Views = {v}.ToList()
        d.StoredProcs = {p}.ToList()
        d.SaveToDB()
        Return d
    End Function

    Private Function OpenPartner(user As String) As frmMain
        ' Set before the form opens; the TearDown below clears it after each test.
        License.Instance.SnapshotPartner = True
        Return OpenAs(user)
    End Function

    ''' <summary>
    ''' Runs after every test, passing or failing, so partner mode never carries into the next test.
    ''' </summary>
    <TearDown>
    Public Sub NoPartner()
        License.Instance.SnapshotPartner = False
    End Sub

    <Test>
    Public Sub MigratedItemsAreOnTheService()
        ' Created with an empty uniqueID; the test reads back the UniqueID that the service
        ' reports.
        NewCustomItems("Mig", "")
        Using main = OpenPartner("ws7mia")
            Pick(main.gridviewViews, "MigView")
            ' The view and procedure are migrated before the dashboard that requires them.
            Ui.Run(Sub() main.BarButtonItemMigrateView.PerformClick())
            Pick(main.gvStoredProcs, "MigProc")
            Ui.Run(Sub() main.bbiStoredProcMigrate.PerformClick())
            Pick(main.gridviewCustomDashboards, "MigDash")
            Ui.Run(Sub() main.BarButtonItem18.PerformClick())
        End Using
        Dim ws = frmMain.remoteWebService
        ' Read back through the same proxy calls the application makes, for this customer, serial
        ' and product 7.
        Dim view = ws.GetViewsv2(Customer, Serial, 7, "").Rows.Cast(Of DataRow).Single(Function(r) CStr(r("ViewName")) = "MigView")
        Assert.AreEqual("SELECT 72", Encryption.Decrypt_Data(CStr(ws.GetViewData(Customer, Serial, 7, CStr(view("UniqueID"))).Rows(0)("SQL"))))
        Dim proc = ws.GetStoredProcsv2(Customer, Serial, 7, "").Rows.Cast(Of DataRow).Single(Function(r) CStr(r("StoredProcName")) = "MigProc")
        Assert.AreEqual("AS SELECT 72", Encryption.Decrypt_Data(CStr(ws.GetStoredProcData(Customer, Serial, 7, CStr(proc("UniqueID"))).Rows(0)("SQL"))))
        Dim dash = ws.GetDashboards(Customer, Serial, 7, "").Rows.Cast(Of DataRow).Single(Function(r) CStr(r("DashboardName")) = "MigDash")
        ' The service's required-view row for the migrated dashboard must point at the migrated
        ' view's UniqueID.
        Assert.AreEqual(view("UniqueID"), ws.GetDashboardRequiredViews(Customer, Serial, 7).Rows.Cast(Of DataRow).Single(Function(r) r("DashboardUniqueID").Equals(dash("UniqueID")))("ViewUniqueID"))
        ' After migration, no local MigDash row may still have Migrate set.
        Assert.AreEqual(0, Database.Instance.SQLExecuteScalar("SELECT COUNT(*) FROM Dashboard WHERE DashboardName='MigDash' AND Migrate=1"))
    End Sub

    <Test>
    Public Sub DeletedItemsAreGoneHereAndOnTheService()
        NewCustomItems("Del", "del-1")
        For Each kind In {"Dashboard", "View", "StoredProc"}
            ' Rewrites each service file with one row under del-1, the same UniqueID as the local
            ' items. File, ID and name columns are built from the kind, for example Views, ViewID
            ' and ViewName.
            Write(kind & "s", Rec(kind, kind & "ID", 1, "UniqueID", "del-1", kind & "Name", "Del" & kind, "ProductID", 7, "isCustom", True, "CustomerID", CustomerID))
        Next
        Using main = OpenPartner("ws7dora")
            Pick(main.gridviewCustomDashboards, "DelDash")
            ' A Yes answer is queued before each delete click to answer its confirmation.
            Ui.AnswerMessage(DialogResult.Yes)
            Ui.Run(Sub() main.BarButtonItemDeleteCustomDashboard.PerformClick())
            Pick(main.gridviewViews, "DelView")
            Ui.AnswerMessage(DialogResult.Yes)
            Ui.Run(Sub() main.BarButtonItem8.PerformClick())
            Pick(main.gvStoredProcs, "DelProc")
            Ui.AnswerMessage(DialogResult.Yes)
            Ui.Run(Sub() main.bbiStoredProcDelete.PerformClick())
        End Using
        For Each file In {"Dashboards", "Views", "StoredProcs"}
            ' Each service file must have no rows left; the file name is the failure message.
            Assert.IsEmpty(Rows(file), file)
        Next
        ' Sums the del-1 counts from all three tables, so any one leftover row fails the test.
        Assert.AreEqual(0, Database.Instance.SQLExecuteScalar("SELECT (SELECT COUNT(*) FROM Dashboard WHERE UniqueID='del-1') + (SELECT COUNT(*) FROM Views WHERE UniqueID='del-1') + (SELECT COUNT(*) FROM StoredProcs WHERE UniqueID='del-1')"))
    End Sub

    <Test>
    Public Sub CopiedStockDashboardBelongsToTheCustomer()
        ' A stock dashboard, saved without IsCustom or a customer.
        Dim d As New Dashboard With {.Name = "Stock Seven", .Description = "", .Product = 7, .Category = 1}
        d.Layout = Text.Encoding.UTF8.GetBytes("<Dashboard />")
        d.SaveToDB()
        Using main = OpenPartner("ws7cody")
            Pick(main.gridViewDashboards, "Stock Seven")
            Ui.AnswerMessage()
            Ui.Run(Sub() main.BarButtonItem17.PerformClick())
        End Using
        StringAssert.Contains("copied to the Custom Dashboard tab", Ui.Messages.Single())
        ' The copy is found by its name pattern and must be custom and carry the licence
        ' customer's ID.
        Assert.AreEqual(CustomerID, Database.Instance.SQLExecuteScalar("SELECT CustomerID FROM Dashboard WHERE isCustom=1 AND DashboardName LIKE 'Stock Seven - Copy as at %'"))
    End Sub

    <Test>
    Public Sub DashboardRequestIsRecorded()
        Using main = OpenAs("ws7rita")
            ' The handler fills the request form when it appears. The send click is posted with
            ' BeginInvoke so it runs after the handler returns.
            Ui.WhenShown(Of frmRequestDashboard)(Sub(f)
                                                     f.txtContactName.Text = "Rita"
                                                     f.txtContactEmail.Text = "rita@example.com"
                                                     f.txtDashboardDescription.Text = "Overdue orders"
                                                     f.BeginInvoke(New Action(Sub() f.cmdSendRequest.PerformClick()))
                                                 End Sub)
            ' Queued for the confirmation box that follows sending.
            Ui.AnswerMessage()
            Ui.Run(Sub() main.bbiRequestDashboard.PerformClick())
        End Using
        StringAssert.Contains("Request has been sent.", Ui.Messages.Single())
        Dim request = Rows("DashboardRequests").Single()
        ' The service's single request row must hold the licence customer and serial plus the
        ' three typed fields, compared in this fixed order.
        Assert.AreEqual({Customer, Serial, "Overdue orders", "Rita", "rita@example.com"}, {"CustomerName", "SerialNumber", "DashboardDescription", "ContactName", "ContactEmail"}.Select(Function(c) request.Element(c).Value).ToArray())
    End Sub

End Class
