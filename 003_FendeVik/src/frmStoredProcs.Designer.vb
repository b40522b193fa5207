<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStoredProcs
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStoredProcs))
        Me.txtName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.memoSQL = New DevExpress.XtraEditors.MemoEdit()
        Me.gcAVersions = New DevExpress.XtraGrid.GridControl()
        Me.gvAVersions = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcCVersions = New DevExpress.XtraGrid.GridControl()
        Me.gvCVersions = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkCommonStoredProc = New DevExpress.XtraEditors.CheckEdit()
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.LookUpEditAvailableVersions = New DevExpress.XtraEditors.LookUpEdit()
        Me.SimpleButtonAddSelectedVersion = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.lueCustomers = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblCustomer = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnClearCustomerLink = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoSQL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAVersions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAVersions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcCVersions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvCVersions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCommonStoredProc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookUpEditAvailableVersions.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueCustomers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(88, 38)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(355, 20)
        Me.txtName.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(24, 19)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(118, 13)
        Me.LabelControl2.TabIndex = 32
        Me.LabelControl2.Text = "Stored Procedure Name:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(315, 135)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(343, 13)
        Me.LabelControl1.TabIndex = 31
        Me.LabelControl1.Text = "Stored Procedure SQL Code (dont include 'CREATE PROCEDURE' code):"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(1021, 492)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(98, 28)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(1125, 492)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 28)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "&OK"
        '
        'memoSQL
        '
        Me.memoSQL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.memoSQL.Enabled = False
        Me.memoSQL.Location = New System.Drawing.Point(902, 141)
        Me.memoSQL.Name = "memoSQL"
        Me.memoSQL.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.memoSQL.Size = New System.Drawing.Size(299, 38)
        Me.memoSQL.TabIndex = 1
        Me.memoSQL.Visible = False
        '
        'gcAVersions
        '
        Me.gcAVersions.Enabled = False
        Me.gcAVersions.Location = New System.Drawing.Point(805, 273)
        Me.gcAVersions.MainView = Me.gvAVersions
        Me.gcAVersions.Name = "gcAVersions"
        Me.gcAVersions.Size = New System.Drawing.Size(164, 117)
        Me.gcAVersions.TabIndex = 2
        Me.gcAVersions.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAVersions})
        Me.gcAVersions.Visible = False
        '
        'gvAVersions
        '
        Me.gvAVersions.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.gvAVersions.GridControl = Me.gcAVersions
        Me.gvAVersions.Name = "gvAVersions"
        Me.gvAVersions.OptionsBehavior.Editable = False
        Me.gvAVersions.OptionsBehavior.ReadOnly = True
        Me.gvAVersions.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAVersions.OptionsView.ShowGroupPanel = False
        Me.gvAVersions.OptionsView.ShowIndicator = False
        Me.gvAVersions.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn1, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Version"
        Me.GridColumn1.FieldName = "VersionString"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 134
        '
        'GridColumn2
        '
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Width = 138
        '
        'gcCVersions
        '
        Me.gcCVersions.Enabled = False
        Me.gcCVersions.Location = New System.Drawing.Point(1087, 278)
        Me.gcCVersions.MainView = Me.gvCVersions
        Me.gcCVersions.Name = "gcCVersions"
        Me.gcCVersions.Size = New System.Drawing.Size(136, 112)
        Me.gcCVersions.TabIndex = 5
        Me.gcCVersions.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvCVersions})
        Me.gcCVersions.Visible = False
        '
        'gvCVersions
        '
        Me.gvCVersions.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.GridColumn4, Me.GridColumn5})
        Me.gvCVersions.GridControl = Me.gcCVersions
        Me.gvCVersions.Name = "gvCVersions"
        Me.gvCVersions.OptionsBehavior.Editable = False
        Me.gvCVersions.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvCVersions.OptionsView.ShowGroupPanel = False
        Me.gvCVersions.OptionsView.ShowIndicator = False
        Me.gvCVersions.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn5, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'GridColumn3
        '
        Me.GridColumn3.Name = "GridColumn3"
        '
        'GridColumn4
        '
        Me.GridColumn4.Name = "GridColumn4"
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Version"
        Me.GridColumn5.FieldName = "VersionString"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 0
        '
        'LabelControl3
        '
        Me.LabelControl3.Enabled = False
        Me.LabelControl3.Location = New System.Drawing.Point(806, 254)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(126, 13)
        Me.LabelControl3.TabIndex = 36
        Me.LabelControl3.Text = "Available Product Versions"
        Me.LabelControl3.Visible = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Enabled = False
        Me.LabelControl4.Location = New System.Drawing.Point(1087, 254)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(136, 13)
        Me.LabelControl4.TabIndex = 37
        Me.LabelControl4.Text = "Compatible Product Versions"
        Me.LabelControl4.Visible = False
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Enabled = False
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(975, 273)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(106, 45)
        Me.SimpleButton1.TabIndex = 3
        Me.SimpleButton1.Text = "Add as compatible version"
        Me.SimpleButton1.Visible = False
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Enabled = False
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(975, 324)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(106, 43)
        Me.SimpleButton2.TabIndex = 4
        Me.SimpleButton2.Text = "Remove as compatible version"
        Me.SimpleButton2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "pssSNAPSP"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(73, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(431, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "(stored procedure names will be prefixed with pssSNAPSP in the database automatica" & _
    "lly)"
        '
        'chkCommonStoredProc
        '
        Me.chkCommonStoredProc.Location = New System.Drawing.Point(22, 87)
        Me.chkCommonStoredProc.Name = "chkCommonStoredProc"
        Me.chkCommonStoredProc.Properties.Caption = resources.GetString("chkCommonStoredProc.Properties.Caption")
        Me.chkCommonStoredProc.Size = New System.Drawing.Size(760, 19)
        Me.chkCommonStoredProc.TabIndex = 40
        '
        'MemoEdit1
        '
        Me.MemoEdit1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.MemoEdit1.Location = New System.Drawing.Point(315, 154)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.MemoEdit1.Size = New System.Drawing.Size(467, 312)
        Me.MemoEdit1.TabIndex = 41
        '
        'GridControl1
        '
        Me.GridControl1.Location = New System.Drawing.Point(24, 243)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(246, 223)
        Me.GridControl1.TabIndex = 42
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        Me.GridView1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn9, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn6
        '
        Me.GridColumn6.Name = "GridColumn6"
        '
        'GridColumn7
        '
        Me.GridColumn7.Name = "GridColumn7"
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Version"
        Me.GridColumn8.FieldName = "VersionString"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "VersionStringForSorting"
        Me.GridColumn9.FieldName = "VersionStringForSorting"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.OptionsColumn.AllowShowHide = False
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Enabled = False
        Me.SimpleButton3.ImageOptions.Image = CType(resources.GetObject("SimpleButton3.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton3.Location = New System.Drawing.Point(789, 103)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(180, 45)
        Me.SimpleButton3.TabIndex = 43
        Me.SimpleButton3.Text = "test"
        Me.SimpleButton3.Visible = False
        '
        'LookUpEditAvailableVersions
        '
        Me.LookUpEditAvailableVersions.Location = New System.Drawing.Point(24, 153)
        Me.LookUpEditAvailableVersions.Name = "LookUpEditAvailableVersions"
        Me.LookUpEditAvailableVersions.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LookUpEditAvailableVersions.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("VersionString", "Version")})
        Me.LookUpEditAvailableVersions.Properties.DisplayMember = "VersionString"
        Me.LookUpEditAvailableVersions.Properties.NullText = "Please select a version..."
        Me.LookUpEditAvailableVersions.Properties.ValueMember = "ProductVersionID"
        Me.LookUpEditAvailableVersions.Size = New System.Drawing.Size(247, 20)
        Me.LookUpEditAvailableVersions.TabIndex = 44
        '
        'SimpleButtonAddSelectedVersion
        '
        Me.SimpleButtonAddSelectedVersion.ImageOptions.Image = CType(resources.GetObject("SimpleButtonAddSelectedVersion.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButtonAddSelectedVersion.Location = New System.Drawing.Point(24, 179)
        Me.SimpleButtonAddSelectedVersion.Name = "SimpleButtonAddSelectedVersion"
        Me.SimpleButtonAddSelectedVersion.Size = New System.Drawing.Size(155, 26)
        Me.SimpleButtonAddSelectedVersion.TabIndex = 45
        Me.SimpleButtonAddSelectedVersion.Text = "Add Selected Version"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(24, 135)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(168, 13)
        Me.LabelControl5.TabIndex = 46
        Me.LabelControl5.Text = "Available Business System Versions"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(24, 224)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(265, 13)
        Me.LabelControl6.TabIndex = 47
        Me.LabelControl6.Text = "Business System Versions (these are minimum versions)"
        '
        'lueCustomers
        '
        Me.lueCustomers.EditValue = ""
        Me.lueCustomers.Location = New System.Drawing.Point(587, 38)
        Me.lueCustomers.Name = "lueCustomers"
        Me.lueCustomers.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueCustomers.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "ID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerName", "Customer Name", 50, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.lueCustomers.Properties.DisplayMember = "CustomerName"
        Me.lueCustomers.Properties.NullText = "Please select a customer..."
        Me.lueCustomers.Properties.ValueMember = "CustomerID"
        Me.lueCustomers.Size = New System.Drawing.Size(355, 20)
        Me.lueCustomers.TabIndex = 51
        '
        'lblCustomer
        '
        Me.lblCustomer.Location = New System.Drawing.Point(587, 19)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(176, 13)
        Me.lblCustomer.TabIndex = 50
        Me.lblCustomer.Text = "Custom Stored Procedure Customer:"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.ImageOptions.Image = CType(resources.GetObject("SimpleButton4.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton4.Location = New System.Drawing.Point(24, 472)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(155, 26)
        Me.SimpleButton4.TabIndex = 52
        Me.SimpleButton4.Text = "Delete Selected Version"
        '
        'btnClearCustomerLink
        '
        Me.btnClearCustomerLink.ImageOptions.Image = CType(resources.GetObject("btnClearCustomerLink.ImageOptions.Image"), System.Drawing.Image)
        Me.btnClearCustomerLink.Location = New System.Drawing.Point(789, 61)
        Me.btnClearCustomerLink.Name = "btnClearCustomerLink"
        Me.btnClearCustomerLink.Size = New System.Drawing.Size(153, 25)
        Me.btnClearCustomerLink.TabIndex = 53
        Me.btnClearCustomerLink.Text = "Clear Customer Link"
        '
        'frmStoredProcs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1235, 532)
        Me.Controls.Add(Me.btnClearCustomerLink)
        Me.Controls.Add(Me.SimpleButton4)
        Me.Controls.Add(Me.lueCustomers)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.SimpleButtonAddSelectedVersion)
        Me.Controls.Add(Me.LookUpEditAvailableVersions)
        Me.Controls.Add(Me.SimpleButton3)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.MemoEdit1)
        Me.Controls.Add(Me.chkCommonStoredProc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.gcCVersions)
        Me.Controls.Add(Me.gcAVersions)
        Me.Controls.Add(Me.memoSQL)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmStoredProcs"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create / Edit Stored Procedure"
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoSQL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAVersions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAVersions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcCVersions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvCVersions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCommonStoredProc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookUpEditAvailableVersions.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueCustomers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents memoSQL As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents gcAVersions As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAVersions As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcCVersions As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCVersions As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkCommonStoredProc As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LookUpEditAvailableVersions As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents SimpleButtonAddSelectedVersion As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueCustomers As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblCustomer As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnClearCustomerLink As DevExpress.XtraEditors.SimpleButton
End Class
