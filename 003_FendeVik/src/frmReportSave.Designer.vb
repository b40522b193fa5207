<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportSave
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportSave))
        Me.txtName = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.txtDescription = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        Me.lueCategories = New DevExpress.XtraEditors.LookUpEdit
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.gcRViews = New DevExpress.XtraGrid.GridControl
        Me.gvRViews = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcAViews = New DevExpress.XtraGrid.GridControl
        Me.gvAViews = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.lueCustomers = New DevExpress.XtraEditors.LookUpEdit
        Me.lblCustomer = New DevExpress.XtraEditors.LabelControl
        Me.cmdEditDashboard = New DevExpress.XtraEditors.SimpleButton
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueCategories.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcRViews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvRViews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAViews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAViews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueCustomers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(11, 41)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(380, 20)
        Me.txtName.TabIndex = 27
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 22)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl2.TabIndex = 32
        Me.LabelControl2.Text = "Report Name:"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(12, 93)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(380, 20)
        Me.txtDescription.TabIndex = 28
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 74)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(93, 13)
        Me.LabelControl1.TabIndex = 31
        Me.LabelControl1.Text = "Report Description:"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(616, 394)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(98, 28)
        Me.btnCancel.TabIndex = 29
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(720, 394)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 28)
        Me.btnOK.TabIndex = 30
        Me.btnOK.Text = "&OK"
        '
        'lueCategories
        '
        Me.lueCategories.EditValue = ""
        Me.lueCategories.Location = New System.Drawing.Point(11, 147)
        Me.lueCategories.Name = "lueCategories"
        Me.lueCategories.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueCategories.Size = New System.Drawing.Size(380, 20)
        Me.lueCategories.TabIndex = 49
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(12, 128)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(85, 13)
        Me.LabelControl5.TabIndex = 48
        Me.LabelControl5.Text = "Report Category:"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Image = CType(resources.GetObject("SimpleButton2.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(327, 295)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(181, 43)
        Me.SimpleButton2.TabIndex = 52
        Me.SimpleButton2.Text = "Remove as required view"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Image = CType(resources.GetObject("SimpleButton1.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(327, 244)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(181, 45)
        Me.SimpleButton1.TabIndex = 51
        Me.SimpleButton1.Text = "Add as required view"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(522, 191)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl4.TabIndex = 55
        Me.LabelControl4.Text = "Required Views"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(13, 191)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl3.TabIndex = 54
        Me.LabelControl3.Text = "Available Views"
        '
        'gcRViews
        '
        Me.gcRViews.Location = New System.Drawing.Point(522, 210)
        Me.gcRViews.MainView = Me.gvRViews
        Me.gcRViews.Name = "gcRViews"
        Me.gcRViews.Size = New System.Drawing.Size(296, 161)
        Me.gcRViews.TabIndex = 53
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
        'gcAViews
        '
        Me.gcAViews.Location = New System.Drawing.Point(12, 210)
        Me.gcAViews.MainView = Me.gvAViews
        Me.gcAViews.Name = "gcAViews"
        Me.gcAViews.Size = New System.Drawing.Size(297, 161)
        Me.gcAViews.TabIndex = 50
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
        'lueCustomers
        '
        Me.lueCustomers.EditValue = ""
        Me.lueCustomers.Enabled = False
        Me.lueCustomers.Location = New System.Drawing.Point(463, 41)
        Me.lueCustomers.Name = "lueCustomers"
        Me.lueCustomers.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueCustomers.Size = New System.Drawing.Size(355, 20)
        Me.lueCustomers.TabIndex = 57
        Me.lueCustomers.Visible = False
        '
        'lblCustomer
        '
        Me.lblCustomer.Enabled = False
        Me.lblCustomer.Location = New System.Drawing.Point(464, 22)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(121, 13)
        Me.lblCustomer.TabIndex = 56
        Me.lblCustomer.Text = "Custom Report Customer"
        Me.lblCustomer.Visible = False
        '
        'cmdEditDashboard
        '
        Me.cmdEditDashboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEditDashboard.Location = New System.Drawing.Point(12, 394)
        Me.cmdEditDashboard.Name = "cmdEditDashboard"
        Me.cmdEditDashboard.Size = New System.Drawing.Size(148, 28)
        Me.cmdEditDashboard.TabIndex = 58
        Me.cmdEditDashboard.Text = "&Edit Report Layout"
        Me.cmdEditDashboard.Visible = False
        '
        'frmReportSave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 434)
        Me.Controls.Add(Me.cmdEditDashboard)
        Me.Controls.Add(Me.lueCustomers)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.gcRViews)
        Me.Controls.Add(Me.gcAViews)
        Me.Controls.Add(Me.lueCategories)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportSave"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save Report"
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueCategories.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcRViews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvRViews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAViews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAViews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueCustomers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lueCategories As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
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
    Friend WithEvents lueCustomers As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblCustomer As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdEditDashboard As DevExpress.XtraEditors.SimpleButton
End Class
