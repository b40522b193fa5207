Imports System.Data.SqlClient
Imports DevExpress.DashboardCommon
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraGrid.Views.Grid

' Dashboard jobs, against a Vision business system: another database on the SQL Server stand-in,
' saved as BusSysDatabase.SaveSettings stores it.
<TestFixture, Timeout(120000)>
Public Class DashboardJobsTests
    ''' <summary>
    ''' Every test and helper shares this; the Business10 connection string is built once from the
    ''' same server, user and password that BusinessSystem stores, and both AddSale and each
    ''' dashboard's Extra connection reuse it.
    ''' </summary>
    Private Shared ReadOnly db As Database = Database.Instance
    Private Shared ReadOnly BusConnection As String = db.BuildConnectionString(TestServer.Server, "Business10", False, "sa", "x")
    ''' <summary>
    ''' n grows with each User call and goes into user and dashboard names; Customer is set once in
    ''' BusinessSystem and tied to every custom dashboard.
    ''' </summary>
    Private Shared n, Customer As Integer

    <OneTimeSetUp>
    Public Sub BusinessSystem()
        Using c As New SqlConnection(db.BuildConnectionString(TestServer.Server, "", False, "sa", "x"))
            c.Open()
            ' The statements run in this order on one connection that was opened with no database
            ' name, so USE has to follow CREATE DATABASE for the Sales table to be made inside
            ' Business10.
            For Each stmt As String In {"CREATE DATABASE Business10", "USE Business10", "CREATE TABLE Sales (Region varchar(20), Branch varchar(20))"}
                Using cmd As New SqlCommand(stmt, c) : cmd.ExecuteNonQuery() : End Using
            Next
        End Using
        Dim b = BusSysDatabase.Instance
        b.BusinessSystemType = BusSysDatabase.BusinessSystems.Vision
        b.SQLDatabaseServer = TestServer.Server : b.SQLDatabaseName = "Business10"
        b.UseSQLAuth() : b.SQLDatabaseUsername = "sa" : b.SQLDatabasePassword = "x"
        ' Saving and then loading makes the instance hold what was actually stored, so the
        ' dashboards read the business system as the saved settings give it.
        b.SaveSettings() : b.LoadSettings()
        ' SCOPE_IDENTITY in the same batch returns the new customer's key, and CInt turns it into
        ' the integer that NewDashboard gives custom dashboards.
        Customer = CInt(db.SQLExecuteScalar("INSERT INTO Customers (CustomerName) VALUES ('Customer 10') SELECT SCOPE_IDENTITY()"))
    End Sub

    <TearDown>
    Public Sub Reset()
        FendeVik.Licensing.License.Instance.SnapshotPartner = False
        CommandLineParameters.AutoRunDashboardID = 0 : CommandLineParameters.AutoRefreshDashboard = False
        ' ToList copies the open viewers first, since closing a form removes it from OpenForms
        ' while the loop walks it.
        For Each f In Application.OpenForms.OfType(Of frmDashboardViewer).ToList() : f.Close() : Next
    End Sub

    Private Shared Sub AddSale(region As String, branch As String)
        ' Sales rows go straight into Business10 with parameters rather than through the
        ' application, so a test can change business data and then check that a refresh shows it.
        Using c As New SqlConnection(BusConnection), cmd As New SqlCommand("INSERT INTO Sales VALUES (@r, @b)", c)
            c.Open()
            cmd.Parameters.AddWithValue("r", region) : cmd.Parameters.AddWithValue("b", branch)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Count(sql As String, ParamArray ps() As SqlParameter) As Integer
        ' This also returns new identities, since callers pass INSERT batches ending in SELECT
        ' SCOPE_IDENTITY(); the scalar is converted to Integer.
        Return CInt(db.SQLExecuteScalar(sql, ps))
    End Function

    ''' <summary>A user logged in through frmLogin with only the rights the database gives it.</summary>
    Private Shared Function User(admin As Boolean, Optional migrator As Boolean = True) As Integer
        n += 1
        ' The six GUID digits keep the name unique even where n repeats between separate runs
        ' against the same database.
        Dim name = "dash" & n & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim id = AddUser(name, admin)
        ' The new user's isDashMigrator column is set to 0 only when migrator is False;
        ' CustomDashboardPropertiesAndLayoutEdited relies on this.
        If Not migrator Then db.SQLExecuteNonQuery("UPDATE Users SET isDashMigrator=0 WHERE username=@u", {db.Parameter("u", name)})
        ' Every non-public Boolean instance property of ReportingApp.Instance is set to False
        ' before LogIn, so no flag left from an earlier user carries into this one.
        For Each p In GetType(ReportingApp).GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(x) x.PropertyType Is GetType(Boolean))
            p.SetValue(ReportingApp.Instance, False)
        Next
        LogIn(name)
        Return id
    End Function

    ''' <summary>A dashboard made with the stand-in's model: a Region parameter asked for, a hidden
    ''' Branch the user's custom parameter gives, Sales from the business system and Extra on a
    ''' custom connection; the branch has one sale in each region.</summary>
    Private Shared Function NewDashboard(name As String, custom As Boolean, userId As Integer, Optional category As Integer = 2) As Dashboard
        Dim layout As New DevExpress.DashboardCommon.Dashboard()
        layout.Title.Text = name
        ' Region defaults to South, so accepting the parameter form unchanged gives one Sales row;
        ' Branch starts empty and gets its value, B followed by the dashboard ID, only from the
        ' custom parameter saved below.
        layout.Parameters.Add(New DashboardParameter("Region", GetType(String), "South"))
        layout.Parameters.Add(New DashboardParameter("Branch", GetType(String), "") With {.Visible = False})
        ' The Default data source has no connection settings of its own, yet the tests expect its
        ' Sales rows to come from Business10.
        Dim sales As New DashboardSqlDataSource("Default", New MsSqlConnectionParameters()) With {.Name = "Sales"}
        sales.Queries.Add(New CustomSqlQuery("Sales", "SELECT Region FROM Sales WHERE Region = @Region AND Branch = @Branch"))
        ' The name Extra matches the CustomConnection saved for this dashboard below, which points
        ' it at Business10; its query ignores Region, so it returns both of the branch's rows.
        Dim extra As New DashboardSqlDataSource("Extra", New CustomStringConnectionParameters()) With {.Name = "Extra"}
        extra.Queries.Add(New CustomSqlQuery("Extra", "SELECT Region FROM Sales WHERE Branch = @Branch"))
        For Each s In {sales, extra}
            layout.DataSources.Add(s)
            ' Each grid item's component name equals its data source name, and that is how Rows
            ' later finds the Sales and Extra grids in a viewer.
            layout.Items.Add(New GridDashboardItem With {.ComponentName = s.Name, .DataSource = s, .DataMember = s.Name})
        Next
        Dim ms As New IO.MemoryStream()
        layout.SaveToXml(ms)
        ' Custom dashboards take the shared customer and all others take customer 0; category 2 is
        ' kept and category 1 dropped by the Sales filter in ListsRefreshFilterByCategoryAndGroup.
        Dim d As New Dashboard With {.Name = name, .Description = name, .Product = 0, .Category = category, .IsCustom = custom, .Customer = If(custom, Customer, 0), .LayoutMS = ms}
        d.SaveToDB()
        ' SaveToDB has to run first because the branch value and the custom connection need d.ID.
        ' For example, ID 42 gives branch B42 with one North and one South sale, so Sales shows 1
        ' row for either region and Extra shows 2.
        Call New CustomParameter With {.ParameterName = "Branch", .ParameterValue = "B" & d.ID, .UserID = userId}.SaveToDB()
        Call New CustomConnection With {.ConnectionName = "Extra", .ConnectionString = BusConnection, .DashboardID = d.ID}.SaveToDB()
        AddSale("North", "B" & d.ID) : AddSale("South", "B" & d.ID)
        Return d
    End Function

    ''' <summary>Opens the grid's page, expands its groups and clicks the dashboard's row.</summary>
    Private Shared Sub Pick(view As GridView, id As Integer)
        Dim page As Control = view.GridControl
        ' This walks up the parents to the enclosing tab page and selects it, so the grid is on
        ' screen before its row is focused.
        Do : page = page.Parent : Loop Until TypeOf page Is DevExpress.XtraTab.XtraTabPage
        CType(page.Parent, DevExpress.XtraTab.XtraTabControl).SelectedTabPage = page
        view.ExpandAllGroups()
        For i = 0 To view.RowCount - 1
            ' The loop stops at the first row with the ID; if none matches, the test fails and
            ' names the ID.
            If CType(view.GetRow(i), Dashboard).ID = id Then view.FocusedRowHandle = i : Return
        Next
        Assert.Fail(id & " not listed")
    End Sub

    Private Shared Function Listed(view As GridView, id As Integer) As Boolean
        ' Unlike Pick, this neither selects a tab nor expands groups; it only scans rows 0 to
        ' RowCount - 1.
        Return Enumerable.Range(0, view.RowCount).Any(Function(i) CType(view.GetRow(i), Dashboard).ID = id)
    End Function

    ''' <summary>Right-clicks the focused row; the dashboards menu opens.</summary>
    Private Shared Sub RightClick(view As GridView)
        ' The grid's first child is a DataGridView, and the right button goes up two pixels inside
        ' column 0 of its current row.
        Dim surface = DirectCast(view.GridControl.Controls(0), DataGridView)
        Dim cell = surface.GetCellDisplayRectangle(0, surface.CurrentCell.RowIndex, False)
        CallPrivate(surface, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, cell.X + 2, cell.Y + 2, 0))
        Assert.IsTrue(CType(view.GridControl.FindForm(), frmMain).contextMenuStripDashboards.Visible, "menu open")
    End Sub

    ''' <summary>The rows a viewer's grid shows for one dashboard item.</summary>
    Private Shared Function Rows(viewer As Control, item As String) As Integer
        ' Controls.Find searches all descendants for the item's component name; First throws if
        ' the item is missing or holds no grid.
        Dim box = viewer.Controls.Find(item, True).First()
        Return CType(box.Controls.OfType(Of DevExpress.XtraGrid.GridControl).First().MainView, GridView).RowCount
    End Function

    <Test>
    Public Sub ViewDashboardAsksParametersAndShowsBusinessRows()
        Dim userId = User(False)
        Dim d = NewDashboard("View " & n, False, userId)
        ' The user is not an admin, so viewing rests on this permission row, and deleting it later
        ' makes the same click refuse access.
        db.SQLExecuteNonQuery("INSERT INTO DashboardPermissions (FKDashboardID, UserID, Allowed) VALUES (@d, @u, 1)", db.Parameter("d", d.ID), db.Parameter("u", userId))
        Using main = OpenMain()
            Pick(main.gridViewDashboards, d.ID)
            ' Typing North into the Region editor narrows Sales to the branch's one North sale,
            ' while Extra, which ignores Region, still shows both sales.
            Ui.WhenShown(Of frmDashboardParameters)(Sub(f)
                f.PanelControl2.Controls("customRegion").Text = "North"
                f.cmdOK.PerformClick()
            End Sub)
            Dim viewer As frmDashboardViewer = Nothing
            Ui.WhenShown(Of frmDashboardViewer)(Sub(f) viewer = f)
            Ui.Run(Sub() main.bbiViewDashboard.PerformClick())
            Assert.AreEqual(1, Rows(viewer.DashboardViewer1, "Sales"), "North in the user's branch")
            Assert.AreEqual(2, Rows(viewer.DashboardViewer1, "Extra"), "custom connection")
            ' 2 minutes becomes 120000 ms; after a second North sale is added, the tick handler is
            ' called rather than waited for, so Sales must show 2 rows.
            viewer.txtRefreshTime.Text = "2"
            viewer.chkAutoRefresh.Checked = True
            Assert.AreEqual(120000, viewer.timerRefresh.Interval)
            AddSale("North", "B" & d.ID)
            CallPrivate(viewer, "timerRefresh_Tick", viewer.timerRefresh, EventArgs.Empty)
            Assert.AreEqual(2, Rows(viewer.DashboardViewer1, "Sales"), "auto refresh")
            viewer.Close()

            db.SQLExecuteNonQuery("DELETE FROM DashboardPermissions WHERE FKDashboardID=@d", db.Parameter("d", d.ID))
            Ui.AnswerMessage()
            Ui.Run(Sub() main.bbiViewDashboard.PerformClick())
            StringAssert.Contains("do not have access", Ui.Messages(0))
        End Using
    End Sub

    <Test>
    Public Sub ListsRefreshFilterByCategoryAndGroup()
        Dim userId = User(True)
        Using main = OpenMain()
            ' The dashboards are added after the main form opens, so they appear only once each
            ' list's refresh button is pressed.
            Dim sales = NewDashboard("Listed " & n, True, userId)
            Dim ledger = NewDashboard("Ledger " & n, True, userId, 1)
            Dim stock = NewDashboard("Stock " & n, False, userId)
            db.SQLExecuteNonQuery("INSERT INTO DashboardFavorites (FKUserID, FKDashboardID) VALUES (@u, @d)", db.Parameter("u", userId), db.Parameter("d", stock.ID))
            Assert.IsFalse(Listed(main.gridviewCustomDashboards, sales.ID))
            main.bbiCustomDashboardRefresh.PerformClick()
            main.bbiRefreshDashboards.PerformClick()
            main.bbiFavoriteDashboardsRefresh.PerformClick()
            Assert.IsTrue(Listed(main.gridviewCustomDashboards, sales.ID) And Listed(main.gridViewDashboards, stock.ID) And Listed(main.gvFavoriteDashboards, stock.ID))

            main.bbiCDSales.PerformClick()
            Assert.IsTrue(Listed(main.gridviewCustomDashboards, sales.ID))
            Assert.IsFalse(Listed(main.gridviewCustomDashboards, ledger.ID), "General Ledger filtered out")
            main.bbiCDALL.PerformClick()
            Assert.IsTrue(Listed(main.gridviewCustomDashboards, ledger.ID))
            ' This button is expected to switch to the favourites tab.
            main.BarButtonItem25.PerformClick()
            Assert.AreSame(main.tabpageFavoriteDashboards, main.XtraTabControl1.SelectedTabPage, "favourites")

            ' Collapsed, the DataGridView shows one row per group; expanded, it shows those plus
            ' each dashboard row. For example, 3 groups over 5 dashboards give 3 rows, then 8.
            Dim surface = DirectCast(main.gcCustomDashboards.Controls(0), DataGridView)
            Pick(main.gridviewCustomDashboards, sales.ID)
            RightClick(main.gridviewCustomDashboards)
            main.ContractAllGroupsToolStripMenuItem.PerformClick()
            Dim groups = surface.RowCount
            RightClick(main.gridviewCustomDashboards)
            main.ExpandAllGroupsToolStripMenuItem.PerformClick()
            Assert.AreEqual(groups + main.gridviewCustomDashboards.RowCount, surface.RowCount, "group rows and every dashboard")
            ' The second right-click left the menu open.
            main.contextMenuStripDashboards.Close()
        End Using
    End Sub

    <Test>
    Public Sub SearchOnHomeOpensThePickedDashboard()
        Dim d = NewDashboard("Needle" & n, False, User(True))
        Using main = OpenMain()
            main.PopupSearch.Text = d.Name
            ' A key-up only starts a timer, so the loop pumps messages for up to five seconds
            ' until the popup opens; the unique Needle name should match one dashboard.
            CallPrivate(main.PopupSearch, "OnKeyUp", New KeyEventArgs(Keys.E))
            Dim until = Now.AddSeconds(5)
            While Not main.PopupSearch.IsPopupOpen AndAlso Now < until
                Application.DoEvents()
            End While
            Assert.IsTrue(main.PopupSearch.IsPopupOpen, "the timer opens the list")
            Assert.AreEqual(1, main.GridViewDashboardHome.RowCount)
            Ui.WhenShown(Of frmDashboardParameters)(Sub(f) f.cmdOK.PerformClick())
            Ui.WhenShown(Of frmDashboardViewer)(Sub(f) Assert.AreEqual(1, Rows(f.DashboardViewer1, "Sales")))
            main.GridViewDashboardHome.FocusedRowHandle = 0
            ' A double-click on the home grid opens the focused dashboard with default parameters,
            ' giving one South row, and closes the popup.
            Ui.Run(Sub() CallPrivate(main.GridControlDashboardHome.Controls(0), "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)))
            Assert.IsFalse(main.PopupSearch.IsPopupOpen)
        End Using
    End Sub

    <Test>
    Public Sub HomeDashboardSetShownRefreshedAndCleared()
        Dim userId = User(True)
        Dim d = NewDashboard("Home " & n, False, userId)
        Using main = OpenMain()
            Pick(main.gridViewDashboards, d.ID)
            RightClick(main.gridViewDashboards)
            Ui.WhenShown(Of frmDashboardParameters)(Sub(f) f.cmdOK.PerformClick())
            ' Setting the home dashboard asks for parameters, loads the dashboard into the home
            ' viewer and selects the Home ribbon page.
            Ui.Run(Sub() main.SetHomeDashboardToolStripMenuItem.PerformClick())
            Assert.AreEqual(d.Name, main.HomeDashboardViewer.Dashboard.Title.Text)
            Assert.AreSame(main.rpHome, main.ribbonControl1.SelectedPage)
        End Using
        Dim home As frmMain = Nothing
        Ui.WhenShown(Of frmDashboardParameters)(Sub(f) f.cmdOK.PerformClick())
        ' A second main form opens the stored home dashboard at start, so the parameter form is
        ' answered before it opens.
        Ui.Run(Sub() home = OpenMain())
        Using home
            Assert.AreEqual(1, Rows(home.HomeDashboardViewer, "Sales"), "shown at start")
            AddSale("South", "B" & d.ID)
            home.bbiRefreshHomeDashboard.PerformClick()
            Assert.AreEqual(2, Rows(home.HomeDashboardViewer, "Sales"), "refresh")
            ' The bar editor's text is set through its Views list, in the second child of the
            ' first view; 3 minutes gives 180000 ms.
            CType(Field(home.txtRefreshTimeBar, "Views"), List(Of Control))(0).Controls(1).Text = "3"
            home.chkAutoRefreshBar.EditValue = True
            Assert.IsTrue(home.timerRefresh.Enabled)
            Assert.AreEqual(180000, home.timerRefresh.Interval)
            AddSale("South", "B" & d.ID)
            CallPrivate(home, "timerRefresh_Tick", home.timerRefresh, EventArgs.Empty)
            Assert.AreEqual(3, Rows(home.HomeDashboardViewer, "Sales"), "auto refresh")
            home.bbiClearHome.PerformClick()
            Assert.IsNull(home.HomeDashboardViewer.Dashboard)
            ' Clearing removes both the viewer's dashboard and the user's DefaultDashboard row.
            Assert.AreEqual(0, Count("SELECT COUNT(*) FROM DefaultDashboard WHERE UserId_Fk=@u", db.Parameter("u", userId)))
        End Using
    End Sub

    <Test>
    Public Sub FavouritesAddedRemovedAndViewedFromTheContextMenu()
        Dim d = NewDashboard("Favourite " & n, False, User(True))
        Using main = OpenMain()
            Pick(main.gridViewDashboards, d.ID)
            RightClick(main.gridViewDashboards)
            ' Adding and removing go through the right-click menu of each list, and removal must
            ' also delete the DashboardFavorites row.
            main.toolStripMenuItemDashboardFavorites.PerformClick()
            Assert.IsTrue(Listed(main.gvFavoriteDashboards, d.ID))
            Pick(main.gvFavoriteDashboards, d.ID)
            RightClick(main.gvFavoriteDashboards)
            main.toolStripMenuItemDashboardRemoveFavorite.PerformClick()
            Assert.IsFalse(Listed(main.gvFavoriteDashboards, d.ID))
            Assert.AreEqual(0, Count("SELECT COUNT(*) FROM DashboardFavorites WHERE FKDashboardID=@d", db.Parameter("d", d.ID)))
            Pick(main.gridViewDashboards, d.ID)
            RightClick(main.gridViewDashboards)
            Ui.WhenShown(Of frmDashboardParameters)(Sub(f) f.cmdOK.PerformClick())
            Ui.WhenShown(Of frmDashboardViewer)(Sub(f) Assert.AreEqual(1, Rows(f.DashboardViewer1, "Sales")))
            Ui.Run(Sub() main.ToolStripMenuItemViewDashboard.PerformClick())
            main.contextMenuStripDashboards.Close()
        End Using
    End Sub

    ''' <summary>Clicks the row whose column has the value, then the button that adds it.</summary>
    Private Shared Sub AddRow(view As GridView, column As String, value As Integer, add As Button)
        ' First throws if no row has the value, which fails the test.
        view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).First(Function(i) CInt(view.GetRowCellValue(i, column)) = value)
        add.PerformClick()
    End Sub

    ''' <summary>Answers the next file dialog with the path.</summary>
    Private Shared Sub SaveFileAs(path As String)
        ' This is called before the click that opens the dialog; the timer then polls every 100 ms
        ' for a visible form whose type is named DialogForm.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm")
                If f Is Nothing Then Return
                ' Disposing the timer on the first find stops it, so the path is typed and Save
                ' pressed only once.
                t.Dispose()
                Dim all = Descendants(f).ToList()
                ' The exact type check skips ComboBox subclasses, and the first plain ComboBox
                ' with an editable DropDown style takes the path.
                all.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                all.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
        End Sub
        t.Start()
    End Sub

    Private Shared Iterator Function Descendants(c As Control) As IEnumerable(Of Control)
        ' The walk is depth first, and each child is yielded before its own descendants.
        For Each child As Control In c.Controls
            Yield child
            For Each d In Descendants(child) : Yield d : Next
        Next
    End Function

    <Test>
    Public Sub NewCustomDashboardDesignedSavedAndListed()
        User(True)
        ' The partner licence flag turns on the designer items asserted below; Reset clears it
        ' after the test.
        FendeVik.Licensing.License.Instance.SnapshotPartner = True
        ' A view and a stored procedure are added so the save form has rows to require for this
        ' dashboard.
        Dim viewId = Count("INSERT INTO Views (ViewName, ProductID) VALUES (@v, 0) SELECT SCOPE_IDENTITY()", db.Parameter("v", "pssView" & n))
        Dim procId = Count("INSERT INTO StoredProcs (StoredProcName, ProductID) VALUES (@p, 0) SELECT SCOPE_IDENTITY()", db.Parameter("p", "pssProc" & n))
        Dim name = "Designed " & n
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "dashboard" & Guid.NewGuid().ToString("N") & ".xml")
        Using main = OpenMain()
            Ui.WhenShown(Of frmDashboardDesigner)(Sub(f)
                ' The designer's first data source gets the Sales query that both the saved layout
                ' and the Save As file must contain.
                CType(f.DashboardDesigner1.Dashboard.DataSources(0), DashboardSqlDataSource).Queries.Add(New CustomSqlQuery("Sales", "SELECT Region FROM Sales"))
                f.DashboardDesigner1.RefreshPreview()
                f.DashboardDesigner1.AddGridItem()
                ' Saving here opens the save form handled next; SaveFileAs is armed before Save As
                ' so the dialog gets the temp path.
                Ui.ClickOnScreen(f.FileSaveBarItem1)
                Assert.IsNotNull(Ui.OnScreen(f.FileOpenBarItem1), "a partner opens dashboards")
                Assert.AreEqual(1, f.RibbonControl.Controls.Find("tabDataSourceRibbonPage1", True).Length, "a partner's Data Source tab")
                SaveFileAs(file)
                Ui.ClickOnScreen(f.FileSaveAsBarItem1)
                f.Close()
            End Sub)
            Ui.WhenShown(Of frmDashboardSave)(Sub(f)
                f.txtName.Text = name : f.txtDescription.Text = name
                f.lueCategories.EditValue = 2 : f.lueCustomers.EditValue = Customer
                AddRow(f.gvAViews, "ViewID", viewId, f.SimpleButton1)
                AddRow(f.gvASP, "StoredProcID", procId, f.SimpleButtonAddStoredProc)
                f.btnOK.PerformClick()
            End Sub)
            Ui.AnswerMessage()
            Ui.Run(Sub() main.bbiNewCustomDashboard.PerformClick())
            Dim row = db.SQLExecuteDataTable("SELECT * FROM Dashboard WHERE DashboardName=@n", db.Parameter("n", name)).Rows(0)
            Dim id = CInt(row("DashboardID"))
            ' Both arrays are compared in order: category 2, the shared customer and the custom
            ' flag.
            Assert.AreEqual({2, Customer, True}, {row("CategoryID"), row("CustomerID"), row("isCustom")})
            Assert.AreEqual(1, Count("SELECT COUNT(*) FROM DashboardRequiredViews WHERE FKDashboardID=@d AND FKViewID=@v", db.Parameter("d", id), db.Parameter("v", viewId)))
            Assert.AreEqual(1, Count("SELECT COUNT(*) FROM DashboardRequiredStoredProcs WHERE FKDashboardID=@d AND FKStoredProcID=@p", db.Parameter("d", id), db.Parameter("p", procId)))
            StringAssert.Contains("SELECT Region FROM Sales", New Dashboard(id).LayoutXML)
            Assert.IsTrue(Listed(main.gridviewCustomDashboards, id))
            StringAssert.Contains("SELECT Region FROM Sales", IO.File.ReadAllText(file), "Save As")
        End Using
        IO.File.Delete(file)
    End Sub

    <Test>
    Public Sub CustomDashboardPropertiesAndLayoutEdited()
        ' This user is a non-migrator without the partner flag, so the designer must hide Save As,
        ' Open, New and the Data Source tab.
        Dim userId = User(True, migrator:=False)
        Dim d = NewDashboard("Edit " & n, True, userId)
        Using main = OpenMain()
            Pick(main.gridviewCustomDashboards, d.ID)
            Ui.WhenShown(Of frmDashboardSave)(Sub(f)
                Assert.AreEqual(d.Name, f.txtName.Text)
                f.txtName.Text = "Edited " & d.ID
                ' Both the renamed properties and the designer's retitled layout must reach the
                ' database, which is checked after the main form closes.
                f.cmdEditDashboard.PerformClick()
                f.btnOK.PerformClick()
            End Sub)
            Ui.WhenShown(Of frmDashboardDesigner)(Sub(g)
                g.DashboardDesigner1.Dashboard.Title.Text = "Retitled " & d.ID
                Ui.ClickOnScreen(g.FileSaveBarItem1)
                ' The nested If yields the first of the three that is on screen, so Nothing means
                ' none of them is.
                Assert.IsNull(If(Ui.OnScreen(g.FileSaveAsBarItem1), If(Ui.OnScreen(g.FileOpenBarItem1), Ui.OnScreen(g.FileNewBarItem1))), "no Save As, Open or New for a non-partner")
                Assert.IsEmpty(g.RibbonControl.Controls.Find("tabDataSourceRibbonPage1", True), "no Data Source tab for a non-partner")
                g.Close()
            End Sub)
            Ui.Run(Sub() main.bbiEditCustomDashboard.PerformClick())
        End Using
        Dim edited As New Dashboard(d.ID)
        Assert.AreEqual("Edited " & d.ID, edited.Name)
        StringAssert.Contains("Retitled " & d.ID, edited.LayoutXML)
    End Sub

    <Test>
    Public Sub CustomDashboardCopiedAndDeletedByPermittedUsers()
        ' The custom parameter is saved for user 0, not for either user below.
        Dim d = NewDashboard("Copied " & n, True, 0)
        Dim userId = User(False)
        db.SQLExecuteNonQuery("INSERT INTO DashboardPermissions (FKDashboardID, UserID, Allowed) VALUES (@d, @u, 1)", db.Parameter("d", d.ID), db.Parameter("u", userId))
        ' The loop runs first as the permitted non-admin, whose copy and delete are both refused,
        ' then logs in a new admin, whose copy and delete succeed.
        For Each admin In {False, True}
            If admin Then User(True)
            Using main = OpenMain()
                Pick(main.gridviewCustomDashboards, d.ID)
                Ui.AnswerMessage()
                Ui.Run(Sub() main.BarButtonItemCustomDashboardCopy.PerformClick())
                StringAssert.Contains(If(admin, "has been copied", "permissions to add"), Ui.Messages(0))
                Pick(main.gridviewCustomDashboards, d.ID)
                Ui.AnswerMessage(DialogResult.Yes)
                Ui.Run(Sub() main.BarButtonItemDeleteCustomDashboard.PerformClick())
                If Not admin Then StringAssert.Contains("permissions to delete", Ui.Messages(0))
                Assert.AreEqual(admin, Not Listed(main.gridviewCustomDashboards, d.ID))
            End Using
        Next
        ' Only the admin's copy exists, named after the original with the Copy as at suffix, and
        ' the original is gone.
        Dim copies = db.SQLExecuteDataTable("SELECT DashboardID FROM Dashboard WHERE DashboardName LIKE @n AND isCustom=1", db.Parameter("n", d.Name & " - Copy as at %"))
        Assert.AreEqual(1, copies.Rows.Count)
        Assert.AreEqual(0, Count("SELECT COUNT(*) FROM Dashboard WHERE DashboardID=@d", db.Parameter("d", d.ID)))
    End Sub

    <Test>
    Public Sub CommandLineRunsTheDashboardWithAutoRefresh()
        Dim d = NewDashboard("Auto " & n, False, User(True))
        ' The auto-run settings must be set before the main form opens; the viewer then appears
        ' without a parameter form, and the main form is disposed straight after.
        CommandLineParameters.AutoRunDashboardID = d.ID
        CommandLineParameters.AutoRefreshDashboard = True
        CommandLineParameters.AutoRefreshDashboardTime = 3
        Dim viewer As frmDashboardViewer = Nothing
        Ui.WhenShown(Of frmDashboardViewer)(Sub(f) viewer = f)
        Ui.Run(Sub() OpenMain().Dispose())
        Assert.AreEqual(1, Rows(viewer.DashboardViewer1, "Sales"), "no parameters asked")
        Assert.IsTrue(viewer.chkAutoRefresh.Checked)
        Assert.AreEqual(180000, viewer.timerRefresh.Interval)
        ' The run leaves the auto-run ID at 0.
        Assert.AreEqual(0, CommandLineParameters.AutoRunDashboardID)
    End Sub

End Class
