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
                                          f.MemoEdit1.Text = "SELECT 31"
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
            Assert.AreEqual("SELECT 31", v.ViewData.Single().SQL)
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
            main.bbiStoredProcRefresh.PerformClick()
            Assert.AreEqual(2, Names(main.gvStoredProcs).Length)
            Dim sp = New StoredProc(CType(Pick(main.gvStoredProcs, "spSam2"), StoredProc).ID)
            Assert.AreEqual("AS SELECT 32", sp.StoredProcData.Single().SQL)
            Assert.IsTrue(sp.IsCommon)
        End Using
    End Sub

End Class
