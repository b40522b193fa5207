<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDashboardSave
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDashboardSave))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControlViews = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.gcAViews = New DevExpress.XtraGrid.GridControl()
        Me.gvAViews = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcRViews = New DevExpress.XtraGrid.GridControl()
        Me.gvRViews = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControlStoredProcs = New DevExpress.XtraEditors.GroupControl()
        Me.SimpleButtonRemoveStoredProc = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButtonAddStoredProc = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.gcRSP = New DevExpress.XtraGrid.GridControl()
        Me.gvRSP = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcASP = New DevExpress.XtraGrid.GridControl()
        Me.gvASP = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.txtDescription = New DevExpress.XtraEditors.MemoEdit()
        Me.lueCustomers = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblCustomer = New DevExpress.XtraEditors.LabelControl()
        Me.lueCategories = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdEditDashboard = New DevExpress.XtraEditors.SimpleButton()
        Me.txtName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControlViews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlViews.SuspendLayout()
        CType(Me.gcAViews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAViews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcRViews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvRViews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControlStoredProcs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlStoredProcs.SuspendLayout()
        CType(Me.gcRSP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvRSP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueCustomers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueCategories.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GroupControlViews)
        Me.PanelControl1.Controls.Add(Me.GroupControlStoredProcs)
        Me.PanelControl1.Controls.Add(Me.txtDescription)
        Me.PanelControl1.Controls.Add(Me.lueCustomers)
        Me.PanelControl1.Controls.Add(Me.lblCustomer)
        Me.PanelControl1.Controls.Add(Me.lueCategories)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.cmdEditDashboard)
        Me.PanelControl1.Controls.Add(Me.txtName)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.btnCancel)
        Me.PanelControl1.Controls.Add(Me.btnOK)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(865, 668)
        Me.PanelControl1.TabIndex = 1
        '
        'GroupControlViews
        '
        Me.GroupControlViews.Controls.Add(Me.LabelControl3)
        Me.GroupControlViews.Controls.Add(Me.gcAViews)
        Me.GroupControlViews.Controls.Add(Me.gcRViews)
        Me.GroupControlViews.Controls.Add(Me.LabelControl4)
        Me.GroupControlViews.Controls.Add(Me.SimpleButton1)
        Me.GroupControlViews.Controls.Add(Me.SimpleButton2)
        Me.GroupControlViews.Location = New System.Drawing.Point(11, 232)
        Me.GroupControlViews.Name = "GroupControlViews"
        Me.GroupControlViews.Size = New System.Drawing.Size(848, 190)
        Me.GroupControlViews.TabIndex = 52
        Me.GroupControlViews.Text = "Views"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(20, 30)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl3.TabIndex = 42
        Me.LabelControl3.Text = "Available Views"
        '
        'gcAViews
        '
        Me.gcAViews.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcAViews.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcAViews.Location = New System.Drawing.Point(19, 49)
        Me.gcAViews.MainView = Me.gvAViews
        Me.gcAViews.Name = "gcAViews"
        Me.gcAViews.Size = New System.Drawing.Size(297, 125)
        Me.gcAViews.TabIndex = 38
        Me.gcAViews.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAViews})
        '
        'gvAViews
        '
        Me.gvAViews.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.gvAViews.GridControl = Me.gcAViews
        Me.gvAViews.Name = "gvAViews"
        Me.gvAViews.OptionsBehavior.Editable = False
        Me.gvAViews.OptionsBehavior.ReadOnly = True
        Me.gvAViews.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAViews.OptionsView.ShowGroupPanel = False
        Me.gvAViews.OptionsView.ShowIndicator = False
        Me.gvAViews.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn1, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "View Name"
        Me.GridColumn1.FieldName = "ViewName"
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
        'gcRViews
        '
        Me.gcRViews.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcRViews.Location = New System.Drawing.Point(529, 49)
        Me.gcRViews.MainView = Me.gvRViews
        Me.gcRViews.Name = "gcRViews"
        Me.gcRViews.Size = New System.Drawing.Size(296, 125)
        Me.gcRViews.TabIndex = 41
        Me.gcRViews.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvRViews})
        '
        'gvRViews
        '
        Me.gvRViews.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.GridColumn4, Me.GridColumn5})
        Me.gvRViews.GridControl = Me.gcRViews
        Me.gvRViews.Name = "gvRViews"
        Me.gvRViews.OptionsBehavior.Editable = False
        Me.gvRViews.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvRViews.OptionsView.ShowGroupPanel = False
        Me.gvRViews.OptionsView.ShowIndicator = False
        Me.gvRViews.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn5, DevExpress.Data.ColumnSortOrder.Descending)})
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
        Me.GridColumn5.Caption = "View Name"
        Me.GridColumn5.FieldName = "ViewName"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 0
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(529, 30)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl4.TabIndex = 43
        Me.LabelControl4.Text = "Required Views"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(337, 83)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(181, 45)
        Me.SimpleButton1.TabIndex = 39
        Me.SimpleButton1.Text = "Add as required view"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(337, 134)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(181, 43)
        Me.SimpleButton2.TabIndex = 40
        Me.SimpleButton2.Text = "Remove as required view"
        '
        'GroupControlStoredProcs
        '
        Me.GroupControlStoredProcs.Controls.Add(Me.SimpleButtonRemoveStoredProc)
        Me.GroupControlStoredProcs.Controls.Add(Me.SimpleButtonAddStoredProc)
        Me.GroupControlStoredProcs.Controls.Add(Me.LabelControl6)
        Me.GroupControlStoredProcs.Controls.Add(Me.LabelControl7)
        Me.GroupControlStoredProcs.Controls.Add(Me.gcRSP)
        Me.GroupControlStoredProcs.Controls.Add(Me.gcASP)
        Me.GroupControlStoredProcs.Location = New System.Drawing.Point(11, 428)
        Me.GroupControlStoredProcs.Name = "GroupControlStoredProcs"
        Me.GroupControlStoredProcs.Size = New System.Drawing.Size(848, 186)
        Me.GroupControlStoredProcs.TabIndex = 51
        Me.GroupControlStoredProcs.Text = "Stored Procedures"
        '
        'SimpleButtonRemoveStoredProc
        '
        Me.SimpleButtonRemoveStoredProc.ImageOptions.Image = CType(resources.GetObject("SimpleButtonRemoveStoredProc.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButtonRemoveStoredProc.Location = New System.Drawing.Point(330, 102)
        Me.SimpleButtonRemoveStoredProc.Name = "SimpleButtonRemoveStoredProc"
        Me.SimpleButtonRemoveStoredProc.Size = New System.Drawing.Size(181, 43)
        Me.SimpleButtonRemoveStoredProc.TabIndex = 46
        Me.SimpleButtonRemoveStoredProc.Text = "Remove as required"
        '
        'SimpleButtonAddStoredProc
        '
        Me.SimpleButtonAddStoredProc.ImageOptions.Image = CType(resources.GetObject("SimpleButtonAddStoredProc.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButtonAddStoredProc.Location = New System.Drawing.Point(330, 51)
        Me.SimpleButtonAddStoredProc.Name = "SimpleButtonAddStoredProc"
        Me.SimpleButtonAddStoredProc.Size = New System.Drawing.Size(181, 45)
        Me.SimpleButtonAddStoredProc.TabIndex = 45
        Me.SimpleButtonAddStoredProc.Text = "Add as required stored proc"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(526, 32)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(135, 13)
        Me.LabelControl6.TabIndex = 49
        Me.LabelControl6.Text = "Required Stored Procedures"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(17, 32)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(135, 13)
        Me.LabelControl7.TabIndex = 48
        Me.LabelControl7.Text = "Available Stored Procedures"
        '
        'gcRSP
        '
        Me.gcRSP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcRSP.Location = New System.Drawing.Point(526, 51)
        Me.gcRSP.MainView = Me.gvRSP
        Me.gcRSP.Name = "gcRSP"
        Me.gcRSP.Size = New System.Drawing.Size(296, 120)
        Me.gcRSP.TabIndex = 47
        Me.gcRSP.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvRSP})
        '
        'gvRSP
        '
        Me.gvRSP.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn7, Me.GridColumn8})
        Me.gvRSP.GridControl = Me.gcRSP
        Me.gvRSP.Name = "gvRSP"
        Me.gvRSP.OptionsBehavior.Editable = False
        Me.gvRSP.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvRSP.OptionsView.ShowGroupPanel = False
        Me.gvRSP.OptionsView.ShowIndicator = False
        Me.gvRSP.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn8, DevExpress.Data.ColumnSortOrder.Descending)})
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
        Me.GridColumn8.Caption = "Stored Procedure Name"
        Me.GridColumn8.FieldName = "StoredProcName"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        '
        'gcASP
        '
        Me.gcASP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcASP.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcASP.Location = New System.Drawing.Point(16, 51)
        Me.gcASP.MainView = Me.gvASP
        Me.gcASP.Name = "gcASP"
        Me.gcASP.Size = New System.Drawing.Size(297, 120)
        Me.gcASP.TabIndex = 44
        Me.gcASP.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvASP})
        '
        'gvASP
        '
        Me.gvASP.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn9, Me.GridColumn10})
        Me.gvASP.GridControl = Me.gcASP
        Me.gvASP.Name = "gvASP"
        Me.gvASP.OptionsBehavior.Editable = False
        Me.gvASP.OptionsBehavior.ReadOnly = True
        Me.gvASP.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvASP.OptionsView.ShowGroupPanel = False
        Me.gvASP.OptionsView.ShowIndicator = False
        Me.gvASP.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn9, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Stored Procedure Name"
        Me.GridColumn9.FieldName = "StoredProcName"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 0
        Me.GridColumn9.Width = 134
        '
        'GridColumn10
        '
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Width = 138
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(12, 94)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(781, 76)
        Me.txtDescription.TabIndex = 50
        '
        'lueCustomers
        '
        Me.lueCustomers.EditValue = ""
        Me.lueCustomers.Enabled = False
        Me.lueCustomers.Location = New System.Drawing.Point(438, 42)
        Me.lueCustomers.Name = "lueCustomers"
        Me.lueCustomers.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueCustomers.Size = New System.Drawing.Size(355, 20)
        Me.lueCustomers.TabIndex = 49
        Me.lueCustomers.Visible = False
        '
        'lblCustomer
        '
        Me.lblCustomer.Enabled = False
        Me.lblCustomer.Location = New System.Drawing.Point(439, 23)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(140, 13)
        Me.lblCustomer.TabIndex = 48
        Me.lblCustomer.Text = "Custom Dashboard Customer"
        Me.lblCustomer.Visible = False
        '
        'lueCategories
        '
        Me.lueCategories.EditValue = ""
        Me.lueCategories.Location = New System.Drawing.Point(12, 206)
        Me.lueCategories.Name = "lueCategories"
        Me.lueCategories.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueCategories.Size = New System.Drawing.Size(380, 20)
        Me.lueCategories.TabIndex = 47
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(13, 187)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(104, 13)
        Me.LabelControl5.TabIndex = 45
        Me.LabelControl5.Text = "Dashboard Category:"
        '
        'cmdEditDashboard
        '
        Me.cmdEditDashboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEditDashboard.Location = New System.Drawing.Point(12, 628)
        Me.cmdEditDashboard.Name = "cmdEditDashboard"
        Me.cmdEditDashboard.Size = New System.Drawing.Size(148, 28)
        Me.cmdEditDashboard.TabIndex = 44
        Me.cmdEditDashboard.Text = "&Edit Dashboard Layout"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(11, 42)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(380, 20)
        Me.txtName.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 23)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(86, 13)
        Me.LabelControl2.TabIndex = 26
        Me.LabelControl2.Text = "Dashboard Name:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 75)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(112, 13)
        Me.LabelControl1.TabIndex = 24
        Me.LabelControl1.Text = "Dashboard Description:"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(651, 628)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(98, 28)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(755, 628)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 28)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "&OK"
        '
        'frmDashboardSave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(865, 668)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDashboardSave"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save Dashboard"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.GroupControlViews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlViews.ResumeLayout(False)
        Me.GroupControlViews.PerformLayout()
        CType(Me.gcAViews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAViews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcRViews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvRViews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControlStoredProcs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlStoredProcs.ResumeLayout(False)
        Me.GroupControlStoredProcs.PerformLayout()
        CType(Me.gcRSP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvRSP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueCustomers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueCategories.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcRViews As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvRViews As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcAViews As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAViews As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdEditDashboard As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lueCategories As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lueCustomers As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblCustomer As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDescription As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents GroupControlViews As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControlStoredProcs As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButtonRemoveStoredProc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButtonAddStoredProc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcRSP As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvRSP As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcASP As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvASP As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
End Class
