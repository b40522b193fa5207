<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPermissionManagement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPermissionManagement))
        Me.gcLogins = New DevExpress.XtraGrid.GridControl()
        Me.gvLogins = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gridcolUsername = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gridcolDisplayName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gridcolIsAdmin = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdReportPermissions = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDashboardPermissions = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcLogins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLogins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcLogins
        '
        Me.gcLogins.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcLogins.Location = New System.Drawing.Point(12, 12)
        Me.gcLogins.MainView = Me.gvLogins
        Me.gcLogins.Name = "gcLogins"
        Me.gcLogins.Size = New System.Drawing.Size(581, 377)
        Me.gcLogins.TabIndex = 13
        Me.gcLogins.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLogins})
        '
        'gvLogins
        '
        Me.gvLogins.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gridcolUsername, Me.gridcolDisplayName, Me.gridcolIsAdmin})
        Me.gvLogins.GridControl = Me.gcLogins
        Me.gvLogins.Name = "gvLogins"
        Me.gvLogins.OptionsBehavior.Editable = False
        Me.gvLogins.OptionsBehavior.ReadOnly = True
        Me.gvLogins.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'gridcolUsername
        '
        Me.gridcolUsername.Caption = "Username"
        Me.gridcolUsername.FieldName = "username"
        Me.gridcolUsername.Name = "gridcolUsername"
        Me.gridcolUsername.Visible = True
        Me.gridcolUsername.VisibleIndex = 0
        Me.gridcolUsername.Width = 141
        '
        'gridcolDisplayName
        '
        Me.gridcolDisplayName.Caption = "Display Name"
        Me.gridcolDisplayName.FieldName = "displayname"
        Me.gridcolDisplayName.Name = "gridcolDisplayName"
        Me.gridcolDisplayName.Visible = True
        Me.gridcolDisplayName.VisibleIndex = 1
        Me.gridcolDisplayName.Width = 300
        '
        'gridcolIsAdmin
        '
        Me.gridcolIsAdmin.Caption = "IsAdmin"
        Me.gridcolIsAdmin.FieldName = "isadmin"
        Me.gridcolIsAdmin.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.gridcolIsAdmin.Name = "gridcolIsAdmin"
        Me.gridcolIsAdmin.Visible = True
        Me.gridcolIsAdmin.VisibleIndex = 2
        Me.gridcolIsAdmin.Width = 72
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.Location = New System.Drawing.Point(606, 358)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(190, 31)
        Me.cmdExit.TabIndex = 12
        Me.cmdExit.Text = "E&xit"
        '
        'cmdReportPermissions
        '
        Me.cmdReportPermissions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReportPermissions.Enabled = False
        Me.cmdReportPermissions.Location = New System.Drawing.Point(606, 49)
        Me.cmdReportPermissions.Name = "cmdReportPermissions"
        Me.cmdReportPermissions.Size = New System.Drawing.Size(190, 31)
        Me.cmdReportPermissions.TabIndex = 10
        Me.cmdReportPermissions.Text = "&Report Permissions"
        Me.cmdReportPermissions.Visible = False
        '
        'cmdDashboardPermissions
        '
        Me.cmdDashboardPermissions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDashboardPermissions.Location = New System.Drawing.Point(606, 12)
        Me.cmdDashboardPermissions.Name = "cmdDashboardPermissions"
        Me.cmdDashboardPermissions.Size = New System.Drawing.Size(190, 31)
        Me.cmdDashboardPermissions.TabIndex = 9
        Me.cmdDashboardPermissions.Text = "&Dashboard Permissions"
        '
        'frmPermissionManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 401)
        Me.Controls.Add(Me.gcLogins)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdReportPermissions)
        Me.Controls.Add(Me.cmdDashboardPermissions)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmPermissionManagement"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Permission Management"
        CType(Me.gcLogins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLogins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcLogins As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLogins As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gridcolUsername As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridcolDisplayName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridcolIsAdmin As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdReportPermissions As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDashboardPermissions As DevExpress.XtraEditors.SimpleButton
End Class
