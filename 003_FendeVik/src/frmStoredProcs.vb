''' <summary>
''' A dialog for creating or editing one stored procedure record, with all edits held in a single
''' StoredProc object (oStoredProc). A caller that wants an existing record sets StoredProcID before
''' the form loads. Load then fills the version grids and the customer lookup, creates a blank
''' StoredProc if none was loaded, and binds the controls to that object through SetUpBindings.
''' Per-version SQL entries are added from the version lookup and removed from GridView1. OK rejects
''' a name that is already used for the same product, saves the object, and closes the dialog with
''' DialogResult.OK.
''' </summary>
Public Class frmStoredProcs
    Dim oDatabase As Database = Database.Instance
    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Dim oProductVersions As ProductVersions = ProductVersions.Instance
    Dim oLicense As Licensing.License = Licensing.License.Instance

    Dim dtAVersions As New DataTable
    Dim dtCVersions As New DataTable

    Dim _StoredProcID As Integer
    ''' <summary>
    ''' Defaults to True, so a record is custom unless the caller says otherwise; the value is
    ''' copied onto a new StoredProc in both Load and OK.
    ''' </summary>
    Dim _IsCustom As Boolean = True

    Dim oStoredProc As StoredProc

    Public Property IsCustom() As Boolean
        Get
            Return _IsCustom
        End Get
        Set(ByVal Value As Boolean)
            _IsCustom = Value
        End Set
    End Property

    Public Property StoredProcID() As Integer
        Get
            Return _StoredProcID
        End Get
        Set(ByVal Value As Integer)
            _StoredProcID = Value
            ' Loads the record as soon as the ID is set, so set this before the form loads: Load
            ' only creates a blank StoredProc when the ID is not above zero, and the bindings are
            ' made against whichever object exists at that moment.
            oStoredProc = New StoredProc(Value)
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim res As String
        Dim ssql As New SqlClient.SqlCommand()
        ssql.Connection = oDatabase.DatabaseConnection
        ssql.CommandType = CommandType.Text

        Try
            ssql.Parameters.Clear()
            ' When editing, the record's own row is excluded from the check. For example, saving
            ' ID 5 under its unchanged name is not reported as a duplicate of itself.
            If _StoredProcID > 0 Then
                ssql.CommandText = "IF EXISTS(SELECT * FROM StoredProcs WHERE StoredProcName=@StoredProcName AND StoredProcID<>@StoredProcID AND ProductID=@ProductID) SELECT '1' ELSE SELECT '0'"
                ssql.Parameters.AddWithValue("StoredProcID", _StoredProcID)
            Else
                ssql.CommandText = "IF EXISTS(SELECT * FROM StoredProcs WHERE StoredProcName=@StoredProcName AND ProductID=@ProductID) SELECT '1' ELSE SELECT '0'"
            End If

            ssql.Parameters.AddWithValue("StoredProcName", txtName.Text)
            ssql.Parameters.AddWithValue("ProductID", oBusSysDatabase.BusinessSystemType)
            ' The query always returns the single string '1' or '0', so comparing the text is
            ' enough.
            res = ssql.ExecuteScalar().ToString()
            If res = "1" Then
                MsgBox("A Stored Procedure with this name already exists.")
                Return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try


        'SAVE STORED PROC
        If Not oStoredProc.ID > 0 Then
            oStoredProc.Product = oBusSysDatabase.BusinessSystemType
            oStoredProc.IsCommon = Me.chkCommonStoredProc.Checked
            oStoredProc.IsCustom = IsCustom
        End If
        oStoredProc.SaveToDB()

        ' Setting DialogResult on a modal form closes it and hands the result back to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK


    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _StoredProcID = 0
    End Sub

    Private Sub frmStoredProcs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MemoEdit1.Width = 908
        Me.Width = 972

        If Not StoredProcID > 0 Then
            oStoredProc = New StoredProc
            oStoredProc.IsCustom = IsCustom
        End If

        Try
            gcAVersions.DataSource = oProductVersions.ProductVersionList(False)
            ' For a new record _StoredProcID is 0, so this returns an empty table that still has
            ' the two columns SimpleButton1 copies into.
            dtCVersions = oDatabase.SQLExecuteDataTable("SELECT PV.ProductVersionID, PV.VersionString FROM StoredProcProductVersion VPV INNER JOIN ProductVersions PV ON PV.ProductVersionID=VPV.FKProductVersionID WHERE VPV.FKStoredProcID=@StoredProcID", oDatabase.Parameter("StoredProcID", _StoredProcID))
            gcCVersions.DataSource = dtCVersions
        Catch
            Common.PopupError("Unable to read product versions from the database.", "Error")
        End Try

        'get a list of customers
        Dim dtCustomers As DataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM Customers")
        lueCustomers.Properties.DataSource = dtCustomers

        LookUpEditAvailableVersions.Properties.DataSource = oProductVersions.ProductVersionList(False)

        ' Runs last so that oStoredProc is guaranteed to exist before anything binds to it.
        SetUpBindings()

    End Sub
    Private Sub SetUpBindings()

        'clear all databindings
        GridControl1.DataBindings.Clear()
        ' Clearing first prevents WinForms from throwing when a control gets a second binding to
        ' the same property.
        MemoEdit1.DataBindings.Clear()

        txtName.DataBindings.Add("text", oStoredProc, "Name", False, DataSourceUpdateMode.OnPropertyChanged)
        GridControl1.DataBindings.Add("dataSource", oStoredProc, "StoredProcData", False, DataSourceUpdateMode.OnPropertyChanged)

        ' This binds to the same list object that the grid shows. Because they share a binding
        ' position, the memo edits the SQL of whichever version row is current.
        MemoEdit1.DataBindings.Add("text", oStoredProc.StoredProcData, "SQL", False, DataSourceUpdateMode.OnPropertyChanged)
        MemoEdit1.DataBindings.Add("enabled", oStoredProc, "HasStoredProcData", False, DataSourceUpdateMode.OnValidation)


        chkCommonStoredProc.DataBindings.Add("checked", oStoredProc, "isCommon", False, DataSourceUpdateMode.OnPropertyChanged)


        lueCustomers.DataBindings.Add("EditValue", oStoredProc, "Customer", False, DataSourceUpdateMode.OnPropertyChanged)
        ' The customer lookup, its label and its clear button are visible only while the record is
        ' custom.
        lueCustomers.DataBindings.Add("Visible", oStoredProc, "IsCustom", False, DataSourceUpdateMode.OnPropertyChanged)


        lblCustomer.DataBindings.Add("Visible", oStoredProc, "IsCustom", False, DataSourceUpdateMode.OnPropertyChanged)
        btnClearCustomerLink.DataBindings.Add("Visible", oStoredProc, "IsCustom", False, DataSourceUpdateMode.OnPropertyChanged)
    End Sub


    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim srcRow As DataRowView
        Dim tarRow As DataRow
        Dim row As Integer

        ' Copies each selected available version into dtCVersions. Nothing checks for duplicates,
        ' so the same version can be copied twice.
        For Each row In gvAVersions.GetSelectedRows()
            srcRow = gvAVersions.GetRow(row)

            tarRow = dtCVersions.NewRow()
            tarRow("ProductVersionID") = srcRow("ProductVersionID")
            tarRow("VersionString") = srcRow("VersionString")
            dtCVersions.Rows.Add(tarRow)
        Next row


    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim tarRow As DataRowView
        Dim row As Integer

        For Each row In gvCVersions.GetSelectedRows()
            tarRow = gvCVersions.GetRow(row)
            ' DataRowView.Delete removes rows that were added in this session and marks loaded
            ' rows as Deleted.
            tarRow.Delete()
        Next row

    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click

    End Sub

    Private Sub SimpleButtonAddSelectedVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButtonAddSelectedVersion.Click

        Try
            ' CType(Nothing, Long) gives 0, so an empty selection fails the <= 0 test. A value
            ' that cannot convert throws and reaches the same message through the Catch.
            If CType(LookUpEditAvailableVersions.EditValue, Long) <= 0 Then
                Common.PopupError("Make sure you have selected a version number", "Unable to add version")
                Exit Sub
            End If
        Catch ex As Exception
            Common.PopupError("Make sure you have selected a version number", "Unable to add version")
            Exit Sub
        End Try

        ' A version counts as present when an existing entry's MinVersion equals the selected
        ' value. For example, choosing version 12 twice is rejected the second time.
        For Each sqp As StoredProcData In oStoredProc.StoredProcData
            If sqp.MinVersion = CLng(LookUpEditAvailableVersions.EditValue) Then
                Common.PopupError("This versions has already been added.", "Unable to add version")
                Exit Sub
            End If
        Next sqp

        Dim newData As StoredProcData = New StoredProcData
        newData.MinVersion = LookUpEditAvailableVersions.EditValue
        newData.GetVersionString()



        oStoredProc.AddStoredProcData(newData)

    End Sub

    Private Sub SimpleButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        DeleteVersion(GridView1)
    End Sub

    Private Sub DeleteVersion(ByVal DashGridView As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim focusedRow As Integer = DashGridView.FocusedRowHandle
        ' Requires a real data row, since group and special rows have negative handles, and that
        ' row must also be selected. And evaluates both sides.
        If focusedRow >= 0 And DashGridView.IsRowSelected(focusedRow) Then
            Dim sq As StoredProcData = CType(DashGridView.GetRow(focusedRow), StoredProcData)
            oStoredProc.DeleteStoredProcData(sq)
        Else
            Common.Popup("You havent selected a version.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
    End Sub

    Private Sub btnClearCustomerLink_Click(sender As Object, e As EventArgs) Handles btnClearCustomerLink.Click
        ' Because the binding updates on property change, the 0 is written straight to
        ' oStoredProc.Customer.
        lueCustomers.EditValue = 0

    End Sub
End Class
