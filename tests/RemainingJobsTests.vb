Imports FendeVik.Licensing
Imports DevExpress.XtraGrid.Views.Grid

' Views and stored procedures, the licence screens, purchase, program updates and skins.
<TestFixture, Timeout(120000)>
Public Class RemainingJobsTests

    ' What the start leaves behind for an admin under a partner licence: the partner flag the
    ' licence check would have read. The licence itself stays refused.
    Private Function OpenPartnerMain(user As String) As frmMain
        AddUser(user)
        LogIn(user)
        License.Instance.SnapshotPartner = True
        Return OpenMain()
    End Function

    <TearDown>
    Public Sub NoPartner()
        License.Instance.SnapshotPartner = False
        License.Instance.LicenseXML = ""
    End Sub

    ''' <summary>Focuses and selects the row the user clicks on; returns its item.</summary>
    Private Function Pick(view As GridView, name As String) As Object
        For h = 0 To view.RowCount - 1
            If CStr(CallByName(view.GetRow(h), "Name", CallType.Get)) = name Then
                view.FocusedRowHandle = h
                view.ClearSelection()
                view.SelectRow(h)
                Return view.GetRow(h)
            End If
        Next
        Assert.Fail(name & " is not listed")
        Return Nothing
    End Function

    Private Function Names(view As GridView) As String()
        Return Enumerable.Range(0, view.RowCount).Select(Function(h) CStr(CallByName(view.GetRow(h), "Name", CallType.Get))).Where(Function(n) n.StartsWith("vwVic") OrElse n.StartsWith("spSam")).OrderBy(Function(n) n).ToArray()
    End Function

    <Test>
    Public Sub PartnerAdminManagesViews()
        Dim pv = TestServer.NewProductVersion("31.0")
        Dim customer = CInt(Database.Instance.SQLExecuteScalar("INSERT INTO Customers (CustomerName) VALUES ('Vic Ltd') SELECT SCOPE_IDENTITY()"))
        Using main = OpenPartnerMain("vic")
            Ui.WhenShown(Of frmViews)(Sub(f)
                                          f.txtName.Text = "vwVic"
                                          f.chkCommonView.Checked = True
                                          f.lueCustomers.EditValue = customer
                                          f.LookUpEditAvailableVersions.EditValue = pv
                                          f.SimpleButtonAddSelectedVersion.PerformClick()
                                          Assert.IsTrue(f.MemoEdit1.Enabled And f.lueCustomers.Visible, "the new version's SQL can be typed")
                                          f.MemoEdit1.Text = "SELECT 31 AS Año"
                                          f.btnOK.PerformClick()
                                      End Sub)
            Ui.Run(Sub() main.BarButtonItem6.PerformClick())
            Pick(main.gridviewViews, "vwVic")
            Ui.WhenShown(Of frmViews)(Sub(f)
                                          f.txtName.Text = "vwVic2"
                                          f.btnOK.PerformClick()
                                      End Sub)
            Ui.Run(Sub() main.BarButtonItem7.PerformClick())
            Pick(main.gridviewViews, "vwVic2")
            Ui.AnswerMessage()
            Ui.Run(Sub() main.BarButtonItemViewsCopy.PerformClick())
            Dim copy = Names(main.gridviewViews).Single(Function(n) n.Contains("Copy"))
            Pick(main.gridviewViews, copy)
            Ui.AnswerMessage(DialogResult.Yes)
            Ui.Run(Sub() main.BarButtonItem8.PerformClick())
            main.BarButtonItemViewsRefresh.PerformClick()
            Assert.AreEqual({"vwVic2"}, Names(main.gridviewViews))
            Dim v = New View(CType(Pick(main.gridviewViews, "vwVic2"), View).ID)
            Assert.AreEqual("SELECT 31 AS Año", v.ViewData.Single().SQL)
            Assert.IsTrue(v.IsCommon And v.IsCustom)
            Assert.AreEqual(customer, v.Customer)
        End Using
    End Sub

    <Test>
    Public Sub PartnerAdminManagesStoredProcedures()
        Dim pv = TestServer.NewProductVersion("32.0")
        Using main = OpenPartnerMain("sam")
            Ui.WhenShown(Of frmStoredProcs)(Sub(f)
                                                f.txtName.Text = "spSam"
                                                f.LookUpEditAvailableVersions.EditValue = pv
                                                f.SimpleButtonAddSelectedVersion.PerformClick()
                                                Assert.IsTrue(f.MemoEdit1.Enabled, "the new version's SQL can be typed")
                                                f.MemoEdit1.Text = "AS SELECT 32"
                                                f.btnOK.PerformClick()
                                            End Sub)
            Ui.Run(Sub() main.bbiStoredProcNew.PerformClick())
            Pick(main.gvStoredProcs, "spSam")
            Ui.WhenShown(Of frmStoredProcs)(Sub(f)
                                                f.txtName.Text = "spSam2"
                                                f.chkCommonStoredProc.Checked = True
                                                f.btnOK.PerformClick()
                                            End Sub)
            Ui.Run(Sub() main.bbiStoredProcEdit.PerformClick())
            Pick(main.gvStoredProcs, "spSam2")
            Ui.AnswerMessage()
            Ui.Run(Sub() main.bbiStoredProcCopy.PerformClick())
            frmMain.remoteWebService.Url = Service("ReportingService", "ReportingAppWebService.asmx")
            Pick(main.gvStoredProcs, Names(main.gvStoredProcs).Single(Function(n) n.Contains("Copy")))
            Ui.AnswerMessage(DialogResult.Yes)
            Ui.Run(Sub() main.bbiStoredProcDelete.PerformClick())
            main.bbiStoredProcRefresh.PerformClick()
            Assert.AreEqual({"spSam2"}, Names(main.gvStoredProcs))
            Dim sp = New StoredProc(CType(Pick(main.gvStoredProcs, "spSam2"), StoredProc).ID)
            Assert.AreEqual("AS SELECT 32", sp.StoredProcData.Single().SQL)
            Assert.IsTrue(sp.IsCommon)
        End Using
    End Sub

    ' The web-service stand-ins (stubs/LicensingService, stubs/ReportingService), started once.
    Private Shared ReadOnly Services As New Dictionary(Of String, Process)

    Private Shared Function Service(name As String, asmx As String) As String
        Dim root = IO.Path.GetFullPath(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", "..", "stubs", name))
        If Not Services.ContainsKey(name) Then
            Dim port As Integer
            Services(name) = TestServer.StartStandIn("mono", Function(p) """" & IO.Path.Combine(root, "bin", "StandInHost.exe") & """ " & p & " """ & root & """ """ &
                If(name = "LicensingService", IO.Path.Combine(root, "data"), IO.Path.Combine(IO.Path.GetTempPath(), name & "-" & p)) & """", port)
            Services(name).StartInfo.Arguments = "http://127.0.0.1:" & port & "/" & asmx
        End If
        Return Services(name).StartInfo.Arguments
    End Function

    <OneTimeTearDown>
    Public Sub StopServices()
        For Each p In Services.Values
            If Not p.HasExited Then p.Kill() : p.WaitForExit()
        Next
        Services.Clear()
    End Sub

    ''' <summary>The licence part of frmMain_Load: the stored licence read into the licence object.</summary>
    Private Sub LoadLicence(xml As String)
        Dim db = Database.Instance, oLicense = License.Instance
        oLicense.ApplicationProductName = frmMain.ApplicationLicenseName
        oLicense.LicensePublicKey = frmMain.LicensePublicKey
        db.SQLExecuteNonQuery("IF NOT EXISTS(SELECT * FROM licence WHERE ProductName=@p) INSERT INTO licence (ProductName) VALUES (@p)", db.Parameter("p", "Snapshot"))
        db.SQLExecuteNonQuery("UPDATE licence SET License=@l WHERE ProductName=@p", db.Parameter("l", xml), db.Parameter("p", "Snapshot"))
        oLicense.LicenseXML = db.SQLExecuteScalar("SELECT License FROM licence WHERE ProductName=@p", db.Parameter("p", "Snapshot")).ToString
        oLicense.URL = Service("LicensingService", "Licensing.asmx")
    End Sub

    ' The licence screens. The ribbon's Load/View License opens frmShowLicense through
    ' License.showLicense and then re-runs the check; with a refused licence that check can only
    ' end the process (or ask again forever), so the tests open the screens as the licence code
    ' does and ask the check itself without its dialogs.
    <Test>
    Public Sub LicenceScreenShowsStoredLicenceAndWebUnlockIsRefused()
        LoadLicence("<License><Name>Lena Ltd</Name></License>")
        Dim status = ""
        Ui.WhenShown(Of frmShowLicense)(Sub(f)
                                            status = f.LicenseStatusText.Text
                                            f.BeginInvoke(Sub()
                                                              f.SimpleButton1.PerformClick()
                                                              f.btnOK.PerformClick()
                                                          End Sub)
                                        End Sub)
        Ui.WhenShown(Of Licensing.frmWebUnlock)(Sub(f)
                                                    f.txtCustomerName.Text = "Lena Ltd"
                                                    f.txtSerialNumber.Text = "L-1"
                                                    f.BeginInvoke(Sub()
                                                                      f.cmdUnlock.PerformClick()
                                                                      f.cmdCancel.PerformClick()
                                                                  End Sub)
                                                End Sub)
        Ui.AnswerMessage()
        Ui.Run(Sub() License.Instance.showLicense())
        Assert.AreEqual("The License has become corrupt or contained invalid data.", status)
        StringAssert.Contains("Unable to process web unlock", Ui.Messages.Single())
        Dim problem = ""
        Assert.IsFalse(License.Instance.CheckLicense(False, problem))
        Assert.AreEqual("Your license could not be found, or is now invalid/inactive.", problem)
    End Sub

    <Test>
    Public Sub TrialFormListsCountriesAndPartnersAndTrialIsRefused()
        LoadLicence("")
        Dim trial As New frmActivateTrial
        Ui.WhenShown(Of frmActivateTrial)(Sub(f)
                                              f.txtCustomerName.Text = "Tia Ltd"
                                              f.txtContactName.Text = "Tia"
                                              f.txtEmailAddress.Text = "tia@tia.example"
                                              f.lueCountry.EditValue = CType(f.lueCountry.Properties.DataSource, DataTable).Rows(0)("CountryName")
                                              f.lueCustomers.EditValue = CType(f.lueCustomers.Properties.DataSource, DataTable).Rows(0)("CustomerID")
                                              f.cmdRequestTrial.PerformClick()
                                          End Sub)
        Ui.Run(Sub() Assert.AreEqual(DialogResult.OK, trial.ShowDialog()))
        ' What LicenseLoop does with the form's answer: the stand-in refuses the trial.
        With License.Instance
            .CustomerName = trial.txtCustomerName.Text
            .ContactName = trial.txtContactName.Text
            .EmailAddress = trial.txtEmailAddress.Text
            .Country = trial.lueCountry.EditValue
            .PartnerID = trial.lueCustomers.EditValue
            Assert.IsFalse(CallPrivate(License.Instance, "ActivateTrial"))
            Assert.AreEqual(License.LicenseStatus.MissingLicenseFile, .GetLicenseStatusEnum())
        End With
        trial.Dispose()
    End Sub

    <Test>
    Public Sub OldLicenceScreenOpensAndItsWebUnlockIsRefused()
        frmMain.remoteWebService.Url = Service("ReportingService", "ReportingAppWebService.asmx")
        Dim status = ""
        Ui.WhenShown(Of FendeVik.frmShowLicence)(Sub(f)
                                                     status = f.LicenceStatusText.Text
                                                     f.BeginInvoke(Sub()
                                                                       f.SimpleButton1.PerformClick()
                                                                       f.btnOK.PerformClick()
                                                                   End Sub)
                                                 End Sub)
        Ui.WhenShown(Of FendeVik.frmWebUnlock)(Sub(f)
                                                   f.txtCustomerName.Text = "Otto Ltd"
                                                   f.txtSerialNumber.Text = "O-1"
                                                   f.BeginInvoke(Sub()
                                                                     f.cmdUnlock.PerformClick()
                                                                     f.cmdCancel.PerformClick()
                                                                 End Sub)
                                               End Sub)
        Ui.AnswerMessage()
        Using old As New FendeVik.frmShowLicence
            Ui.Run(Sub() old.ShowDialog())
        End Using
        StringAssert.StartsWith("The licence", status)
        StringAssert.Contains("Unable to process web unlock", Ui.Messages.Single())
    End Sub

    <Test>
    Public Sub SubscriptionFormOpens()
        AddUser("paul")
        LogIn("paul")
        Using main = OpenMain()
            Ui.WhenShown(Of frmBuy)(Sub(f) f.Close())
            Ui.Run(Sub() main.PurchaseBtn.PerformClick())
        End Using
    End Sub

    <Test>
    Public Sub SkinGalleryChangesTheFormsColours()
        AddUser("sky")
        LogIn("sky")
        Using main = OpenMain()
            DevExpress.XtraBars.Helpers.SkinHelper.InitSkinGallery(main.RibbonGalleryBarItemSkinSelector, True)
            main.ribbonControl1.SelectedPage = main.rpSettings
            Dim box As ComboBox = Nothing
            WaitFor(Function()
                        box = Descendants(main).OfType(Of ComboBox).FirstOrDefault(Function(c) c.Items.Count > 0 AndAlso TypeOf c.Items(0) Is DevExpress.XtraBars.Ribbon.GalleryItem)
                        Return box IsNot Nothing
                    End Function)
            box.SelectedIndex = box.FindStringExact("Office 2019 Black")
            Using later As New frmLoginAdd()
                later.Show()
                For Each f As Control In {main, main.ribbonControl1, later, later.txtUsername}
                    Assert.IsTrue(f.BackColor.GetBrightness() < 0.5 And f.ForeColor.GetBrightness() > 0.5, f.Name & " dark with light text")
                Next
            End Using
            box.SelectedIndex = box.FindStringExact("Default")
            Assert.AreEqual(SystemColors.Control.ToArgb(), main.BackColor.ToArgb())
        End Using
    End Sub

    ''' <summary>Each ribbon page shows its groups' items inside the groups; a mouse click on one runs it.</summary>
    <Test>
    Public Sub RibbonItemsShowInTheirGroupsAndTakeMouseClicks()
        Using main = OpenPartnerMain("ria")
            For Each page In main.ribbonControl1.Pages.Where(Function(p) p.Visible)
                main.ribbonControl1.SelectedPage = page
                WaitFor(Function() False, 0.3)
                For Each g In page.Groups.Where(Function(x) x.Visible)
                    Dim box = main.ribbonControl1.Controls.Find("group" & g.Name, True).Single()
                    For Each v In g.ItemLinks.SelectMany(Function(l) CType(Field(l.Item, "Views"), List(Of Control))).Where(Function(c) box.Contains(c) And c.Visible)
                        Dim r = box.RectangleToClient(v.Parent.RectangleToScreen(v.Bounds))
                        Assert.IsTrue(r.Width > 0 And r.Height > 0 And box.ClientRectangle.Contains(r), v.Text & " inside " & g.Text)
                    Next
                Next
            Next
            main.ribbonControl1.SelectedPage = main.rpDashboards
            WaitFor(Function() False, 0.3)
            Dim clicks = 0
            AddHandler main.bbiRefreshDashboards.ItemClick, Sub() clicks += 1
            Ui.ClickOnScreen(main.bbiRefreshDashboards)
            Assert.AreEqual(1, clicks)
        End Using
    End Sub

    Private Function Descendants(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Descendants(x)))
    End Function

End Class
