<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPermissions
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPermissions))
    Me.gcPermissions = New DevExpress.XtraGrid.GridControl()
    Me.gvPermissions = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.RepositoryItemCheckEditAllow = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
    Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
    CType(Me.gcPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gvPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEditAllow, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'gcPermissions
    '
    Me.gcPermissions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcPermissions.Location = New System.Drawing.Point(12, 12)
    Me.gcPermissions.MainView = Me.gvPermissions
    Me.gcPermissions.Name = "gcPermissions"
    Me.gcPermissions.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEditAllow})
    Me.gcPermissions.Size = New System.Drawing.Size(590, 379)
    Me.gcPermissions.TabIndex = 0
    Me.gcPermissions.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPermissions})
    '
    'gvPermissions
    '
    Me.gvPermissions.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
    Me.gvPermissions.GridControl = Me.gcPermissions
    Me.gvPermissions.GroupCount = 1
    Me.gvPermissions.GroupFormat = "[#image]{1} {2}"
    Me.gvPermissions.Name = "gvPermissions"
    Me.gvPermissions.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
    Me.gvPermissions.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
    Me.gvPermissions.OptionsBehavior.AllowFixedGroups = DevExpress.Utils.DefaultBoolean.[False]
    Me.gvPermissions.OptionsBehavior.AutoExpandAllGroups = True
    Me.gvPermissions.OptionsCustomization.AllowColumnMoving = False
    Me.gvPermissions.OptionsCustomization.AllowFilter = False
    Me.gvPermissions.OptionsCustomization.AllowGroup = False
    Me.gvPermissions.OptionsCustomization.AllowQuickHideColumns = False
    Me.gvPermissions.OptionsDetail.AllowExpandEmptyDetails = True
    Me.gvPermissions.OptionsSelection.MultiSelect = True
    Me.gvPermissions.OptionsView.ShowIndicator = False
    Me.gvPermissions.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn1, DevExpress.Data.ColumnSortOrder.Ascending)})
    '
    'GridColumn1
    '
    Me.GridColumn1.Caption = "Category"
    Me.GridColumn1.FieldName = "CategoryName"
    Me.GridColumn1.Name = "GridColumn1"
    Me.GridColumn1.OptionsColumn.AllowEdit = False
    Me.GridColumn1.OptionsColumn.ReadOnly = True
    Me.GridColumn1.Visible = True
    Me.GridColumn1.VisibleIndex = 0
    Me.GridColumn1.Width = 190
    '
    'GridColumn2
    '
    Me.GridColumn2.Caption = "Dashboard"
    Me.GridColumn2.FieldName = "DashboardName"
    Me.GridColumn2.Name = "GridColumn2"
    Me.GridColumn2.OptionsColumn.AllowEdit = False
    Me.GridColumn2.OptionsColumn.ReadOnly = True
    Me.GridColumn2.Visible = True
    Me.GridColumn2.VisibleIndex = 0
    Me.GridColumn2.Width = 451
    '
    'GridColumn3
    '
    Me.GridColumn3.Caption = "Allow"
    Me.GridColumn3.ColumnEdit = Me.RepositoryItemCheckEditAllow
    Me.GridColumn3.FieldName = "Allowed"
    Me.GridColumn3.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
    Me.GridColumn3.Name = "GridColumn3"
    Me.GridColumn3.Visible = True
    Me.GridColumn3.VisibleIndex = 1
    Me.GridColumn3.Width = 119
    '
    'RepositoryItemCheckEditAllow
    '
    Me.RepositoryItemCheckEditAllow.AutoHeight = False
    Me.RepositoryItemCheckEditAllow.Caption = "Check"
    Me.RepositoryItemCheckEditAllow.Name = "RepositoryItemCheckEditAllow"
    '
    'cmdOK
    '
    Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdOK.Location = New System.Drawing.Point(506, 401)
    Me.cmdOK.Name = "cmdOK"
    Me.cmdOK.Size = New System.Drawing.Size(96, 31)
    Me.cmdOK.TabIndex = 14
    Me.cmdOK.Text = "&OK"
    '
    'cmdExit
    '
    Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdExit.Location = New System.Drawing.Point(404, 401)
    Me.cmdExit.Name = "cmdExit"
    Me.cmdExit.Size = New System.Drawing.Size(96, 31)
    Me.cmdExit.TabIndex = 13
    Me.cmdExit.Text = "&Cancel"
    '
    'frmPermissions
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(614, 444)
    Me.Controls.Add(Me.cmdOK)
    Me.Controls.Add(Me.cmdExit)
    Me.Controls.Add(Me.gcPermissions)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MinimizeBox = False
    Me.Name = "frmPermissions"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "User Permissions"
    CType(Me.gcPermissions, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvPermissions, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEditAllow, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents gcPermissions As DevExpress.XtraGrid.GridControl
  Friend WithEvents gvPermissions As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents RepositoryItemCheckEditAllow As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
  Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
End Class
