' Dialog for creating or editing a saved view. Setting ViewID loads an existing View; otherwise
' Load creates a new one. The form's controls are data-bound to that object, so edits reach it as
' they are typed. Per-version ViewData entries (each with its SQL) are added and removed through
' the View, and a compatible-versions table is loaded from the database and edited in two grids.
' On OK the name is checked for uniqueness within the current product before the View saves
' itself. IsCustom and ViewID are read in Load, so they must be set before the form is shown.
Imports System.Data.SqlClient
Imports FendeVik.Licensing

Public Class frmViews

    Private oDatabase As Database = Database.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private oProductVersions As ProductVersions = ProductVersions.Instance

    Private oLicense As License = License.Instance

    Private dtAVersions As New DataTable
    Private dtCVersions As New DataTable
    ''' <summary>
    ''' Zero means a new view. The constructor sets it to 0, and Load then creates a fresh View
    ''' instead of loading one.
    ''' </summary>
    Private _ViewID As Integer
    ''' <summary>
    ''' Defaults to True. It is copied onto new View objects, and through the bindings it controls
    ''' whether the customer controls are visible.
    ''' </summary>
    Private _IsCustom As Boolean = True
    Private oView As View

    Public Property IsCustom As Boolean
        Get
            Return _IsCustom
        End Get
        Set(value As Boolean)
            _IsCustom = value
        End Set
    End Property

    Public Property ViewID As Integer
        Get
            Return _ViewID
        End Get
        Set(ByVal value As Integer)
            _ViewID = value
            ' Loads the view at once, so Load's SetUpBindings attaches the controls to the stored
            ' record rather than a blank one.
            oView = New View(value)
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim oSQLCmd As New SqlCommand
        oSQLCmd.Connection = oDatabase.DatabaseConnection
        oSQLCmd.CommandType = CommandType.Text

        Try

            oSQLCmd.Parameters.Clear()
            ' When editing, the view's own row is excluded, so keeping its current name is not a
            ' duplicate. For example, view 5 may stay "Sales", but renaming it "Sales" fails if
            ' another view of the same product already has that name.
            If _ViewID > 0 Then
                oSQLCmd.CommandText = "IF EXISTS(SELECT * FROM Views WHERE ViewName=@ViewName AND ViewID<>@ViewID AND ProductID=@ProductID) SELECT '1' ELSE SELECT '0'"
                oSQLCmd.Parameters.AddWithValue("ViewID", _ViewID)
            Else
                oSQLCmd.CommandText = "IF EXISTS(SELECT * FROM Views WHERE ViewName=@ViewName AND ProductID=@ProductID) SELECT '1' ELSE SELECT '0'"
            End If
            oSQLCmd.Parameters.AddWithValue("ViewName", txtName.Text)
            oSQLCmd.Parameters.AddWithValue("ProductID", oBusSysDatabase.BusinessSystemType)


            ' The query always returns the string '1' or '0', so the result is compared as text.
            If oSQLCmd.ExecuteScalar.ToString = "1" Then
                MsgBox("A View with this name already exists.")
                Exit Sub
            End If

        Catch Ex As Exception
            ' Any database error shows its message and aborts without saving.
            MsgBox(Ex.Message)
            Exit Sub
        End Try

        ' Product, IsCommon and IsCustom are stamped only on a new view (ID <= 0). Existing views
        ' keep their stored values for these.
        If oView.ID <= 0 Then
            oView.Product = oBusSysDatabase.BusinessSystemType
            oView.IsCommon = chkCommonView.Checked
            oView.IsCustom = IsCustom

        End If
        oView.SaveToDB()


        ' Setting DialogResult closes the modal dialog and tells the caller the view was saved.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _ViewID = 0

    End Sub

    Private Sub frmViews_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        MemoEdit1.Width = 908
        Me.Width = 972

        ' A new view inherits the IsCustom value set by the caller before the form was shown.
        If ViewID <= 0 Then
            oView = New View
            oView.IsCustom = IsCustom
        End If

        Try
            gcAVersions.DataSource = oProductVersions.ProductVersionList(False) ' we are simply going to make all versions compatible with every view. This only works if it only has access to custom views
            ' Loads the versions already linked to this view. For a new view the query runs with
            ' ViewID 0.
            dtCVersions = oDatabase.SQLExecuteDataTable("SELECT PV.ProductVersionID, PV.VersionString FROM ViewProductVersion VPV INNER JOIN ProductVersions PV ON PV.ProductVersionID=VPV.FKProductVersionID WHERE VPV.FKViewID=@ViewID", oDatabase.Parameter("ViewID", _ViewID))
            gcCVersions.DataSource = dtCVersions
        Catch ex As Exception
            ' On failure only an error is shown; the form still opens, with the grids left
            ' unfilled.
            PopupError("Unable to read product versions from the database.", "Error")
        End Try

        Dim dtCustomers As DataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM Customers")
        lueCustomers.Properties.DataSource = dtCustomers

        LookUpEditAvailableVersions.Properties.DataSource = oProductVersions.ProductVersionList(False)

        ' Must run after oView is assigned above, because every binding targets that object.
        SetUpBindings()
    End Sub

    Private Sub SetUpBindings()

        ' Clears the earlier bindings on these two controls before new ones are added.
        GridControl1.DataBindings.Clear()
        MemoEdit1.DataBindings.Clear()

        txtName.DataBindings.Add("text", oView, "Name", False, DataSourceUpdateMode.OnPropertyChanged)
        GridControl1.DataBindings.Add("dataSource", oView, "ViewData", False, DataSourceUpdateMode.OnPropertyChanged)
        ' The memo edits the SQL of the current item in the view's ViewData list. It is enabled
        ' only while HasViewData is true.
        MemoEdit1.DataBindings.Add("text", oView.ViewData, "SQL", False, DataSourceUpdateMode.OnPropertyChanged)
        MemoEdit1.DataBindings.Add("enabled", oView, "HasViewData", False, DataSourceUpdateMode.OnPropertyChanged)
        chkCommonView.DataBindings.Add("checked", oView, "isCommon", False, DataSourceUpdateMode.OnPropertyChanged)
        lueCustomers.DataBindings.Add("EditValue", oView, "Customer", False, DataSourceUpdateMode.OnPropertyChanged)
        ' The customer selector, its label and its clear button are shown only for custom views.
        lueCustomers.DataBindings.Add("Visible", oView, "IsCustom", False, DataSourceUpdateMode.OnPropertyChanged)
        lblCustomer.DataBindings.Add("Visible", oView, "IsCustom", False, DataSourceUpdateMode.OnPropertyChanged)
        btnClearCustomerLink.DataBindings.Add("Visible", oView, "IsCustom", False, DataSourceUpdateMode.OnPropertyChanged)
    End Sub
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click

        ' this adds compatible version(s)
        Dim selectedHandle As Integer
        Dim dr As DataRowView
        Dim drNew As datarow
        ' Copies each selected available version into dtCVersions as a new row, matching the two
        ' columns the load query returns.
        For Each selectedHandle In gvAVersions.GetSelectedRows()
            dr = gvAVersions.GetRow(selectedHandle)

            drNew = dtCVersions.NewRow
            drNew("ProductVersionID") = dr("ProductVersionID")
            drNew("VersionString") = dr("VersionString")
            dtCVersions.Rows.Add(drNew)
        Next

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        ' this removes compatible version(s)
        Dim selectedHandle As Integer
        Dim dr As DataRowView
        For Each selectedHandle In gvCVersions.GetSelectedRows()
            dr = gvCVersions.GetRow(selectedHandle)
            ' Deleting through the DataRowView changes dtCVersions itself, which removes the row
            ' from the grid.
            dr.Delete()
        Next

    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click

    End Sub

    Private Sub SimpleButtonAddSelectedVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButtonAddSelectedVersion.Click
        Try
            ' CLng throws on an empty or non-numeric EditValue. The catch shows the same message
            ' as a non-positive id.
            If CLng(LookUpEditAvailableVersions.EditValue) <= 0 Then
                PopupError("Make sure you have selected a version number", "Unable to add version")
                Exit Sub
            End If
        Catch ex As Exception
            PopupError("Make sure you have selected a version number", "Unable to add version")
            Exit Sub
        End Try

        ' MinVersion holds the version id, so the same version cannot be added twice to one view.
        For Each oVself In oView.ViewData
            If oVself.MinVersion = CLng(LookUpEditAvailableVersions.EditValue) Then
                PopupError("This versions has already been added.", "Unable to add version")
                Exit Sub
            End If
        Next

        Dim oNewVersion As New ViewData
        oNewVersion.MinVersion = CLng(LookUpEditAvailableVersions.EditValue)
        ' Fills in the display text for the chosen version id before the entry joins the view's
        ' list.
        oNewVersion.GetVersionString()
        oView.AddViewData(oNewVersion)

    End Sub

    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        DeleteVersion(GridView1)
    End Sub

    Private Sub DeleteVersion(ByVal DashGridView As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Negative handles (no row, or group rows) are rejected. The focused row must also be
        ' selected, so nothing is deleted by accident.
        Dim rowHandle As Integer = DashGridView.FocusedRowHandle

        ' make sure the object we want to delete is still the one selected by the user.
        If rowHandle >= 0 And DashGridView.IsRowSelected(rowHandle) Then
            Dim oRowObject As ViewData = DashGridView.GetRow(rowHandle)
            oView.DeleteViewData(oRowObject)
        Else
            Popup("You havent selected a version.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub btnClearCustomerLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearCustomerLink.Click
        ' Setting 0 clears the link. The OnPropertyChanged binding then pushes the value into
        ' oView.Customer.
        lueCustomers.EditValue = 0
    End Sub
End Class
