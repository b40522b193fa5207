<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRolesPermissionManagement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRolesPermissionManagement))
        Me.gcRoles = New DevExpress.XtraGrid.GridControl()
        Me.gvRoles = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gridcolRolename = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gridcolIsAdmin = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDashboardPermissions = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdReportPermissions = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddNewRole = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdEditRole = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDeleteRole = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcRoles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvRoles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcRoles
        '
        Me.gcRoles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcRoles.Location = New System.Drawing.Point(12, 12)
        Me.gcRoles.MainView = Me.gvRoles
        Me.gcRoles.Name = "gcRoles"
        Me.gcRoles.Size = New System.Drawing.Size(581, 377)
        Me.gcRoles.TabIndex = 13
        Me.gcRoles.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvRoles})
        '
        'gvRoles
        '
        Me.gvRoles.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gridcolRolename, Me.gridcolIsAdmin})
        Me.gvRoles.GridControl = Me.gcRoles
        Me.gvRoles.Name = "gvRoles"
        Me.gvRoles.OptionsBehavior.Editable = False
        Me.gvRoles.OptionsBehavior.ReadOnly = True
        Me.gvRoles.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'gridcolRolename
        '
        Me.gridcolRolename.Caption = "Role Name"
        Me.gridcolRolename.FieldName = "rolename"
        Me.gridcolRolename.Name = "gridcolRolename"
        Me.gridcolRolename.Visible = True
        Me.gridcolRolename.VisibleIndex = 0
        Me.gridcolRolename.Width = 141
        '
        'gridcolIsAdmin
        '
        Me.gridcolIsAdmin.Caption = "IsAdmin"
        Me.gridcolIsAdmin.FieldName = "isadmin"
        Me.gridcolIsAdmin.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.gridcolIsAdmin.Name = "gridcolIsAdmin"
        Me.gridcolIsAdmin.Visible = True
        Me.gridcolIsAdmin.VisibleIndex = 1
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
        'cmdDashboardPermissions
        '
        Me.cmdDashboardPermissions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDashboardPermissions.Location = New System.Drawing.Point(606, 153)
        Me.cmdDashboardPermissions.Name = "cmdDashboardPermissions"
        Me.cmdDashboardPermissions.Size = New System.Drawing.Size(190, 31)
        Me.cmdDashboardPermissions.TabIndex = 9
        Me.cmdDashboardPermissions.Text = "&Dashboard Permissions"
        '
        'cmdReportPermissions
        '
        Me.cmdReportPermissions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReportPermissions.Enabled = False
        Me.cmdReportPermissions.Location = New System.Drawing.Point(606, 321)
        Me.cmdReportPermissions.Name = "cmdReportPermissions"
        Me.cmdReportPermissions.Size = New System.Drawing.Size(190, 31)
        Me.cmdReportPermissions.TabIndex = 10
        Me.cmdReportPermissions.Text = "&Report Permissions"
        Me.cmdReportPermissions.Visible = False
        '
        'cmdAddNewRole
        '
        Me.cmdAddNewRole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddNewRole.Location = New System.Drawing.Point(606, 12)
        Me.cmdAddNewRole.Name = "cmdAddNewRole"
        Me.cmdAddNewRole.Size = New System.Drawing.Size(190, 31)
        Me.cmdAddNewRole.TabIndex = 14
        Me.cmdAddNewRole.Text = "&Add New Role"
        '
        'cmdEditRole
        '
        Me.cmdEditRole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditRole.Location = New System.Drawing.Point(606, 49)
        Me.cmdEditRole.Name = "cmdEditRole"
        Me.cmdEditRole.Size = New System.Drawing.Size(190, 31)
        Me.cmdEditRole.TabIndex = 15
        Me.cmdEditRole.Text = "&Edit Role"
        '
        'cmdDeleteRole
        '
        Me.cmdDeleteRole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDeleteRole.Location = New System.Drawing.Point(606, 86)
        Me.cmdDeleteRole.Name = "cmdDeleteRole"
        Me.cmdDeleteRole.Size = New System.Drawing.Size(190, 31)
        Me.cmdDeleteRole.TabIndex = 16
        Me.cmdDeleteRole.Text = "&Delete Role"
        '
        'frmRolesPermissionManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 401)
        Me.Controls.Add(Me.cmdDeleteRole)
        Me.Controls.Add(Me.cmdEditRole)
        Me.Controls.Add(Me.cmdAddNewRole)
        Me.Controls.Add(Me.gcRoles)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdReportPermissions)
        Me.Controls.Add(Me.cmdDashboardPermissions)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmRolesPermissionManagement"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Permission Management"
        CType(Me.gcRoles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvRoles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcRoles As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvRoles As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gridcolRolename As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridcolIsAdmin As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDashboardPermissions As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdReportPermissions As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddNewRole As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdEditRole As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDeleteRole As DevExpress.XtraEditors.SimpleButton
End Class
