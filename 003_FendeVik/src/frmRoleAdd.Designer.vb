<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRoleAdd
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoleAdd))
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.checkeditIsAdmin = New DevExpress.XtraEditors.CheckEdit()
        Me.txtRole = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditDashDeletor = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditDashEditor = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditDashCreator = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditDashMigrator = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.checkeditIsAdmin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRole.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditDashDeletor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditDashEditor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditDashCreator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditDashMigrator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(289, 199)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(96, 31)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Text = "&OK"
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.Location = New System.Drawing.Point(187, 199)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(96, 31)
        Me.cmdExit.TabIndex = 11
        Me.cmdExit.Text = "&Cancel"
        '
        'checkeditIsAdmin
        '
        Me.checkeditIsAdmin.Location = New System.Drawing.Point(149, 43)
        Me.checkeditIsAdmin.Name = "checkeditIsAdmin"
        Me.checkeditIsAdmin.Properties.Caption = "Allow access to admin features"
        Me.checkeditIsAdmin.Size = New System.Drawing.Size(205, 19)
        Me.checkeditIsAdmin.TabIndex = 13
        '
        'txtRole
        '
        Me.txtRole.Location = New System.Drawing.Point(149, 9)
        Me.txtRole.Name = "txtRole"
        Me.txtRole.Size = New System.Drawing.Size(229, 20)
        Me.txtRole.TabIndex = 14
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl1.TabIndex = 18
        Me.LabelControl1.Text = "Role Name"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(12, 46)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl5.TabIndex = 22
        Me.LabelControl5.Text = "Administrator Access"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(12, 121)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(91, 13)
        Me.LabelControl10.TabIndex = 41
        Me.LabelControl10.Text = "Delete Dashboards"
        '
        'CheckEditDashDeletor
        '
        Me.CheckEditDashDeletor.Location = New System.Drawing.Point(149, 118)
        Me.CheckEditDashDeletor.Name = "CheckEditDashDeletor"
        Me.CheckEditDashDeletor.Properties.Caption = "Allow deleting of dashboards"
        Me.CheckEditDashDeletor.Size = New System.Drawing.Size(229, 19)
        Me.CheckEditDashDeletor.TabIndex = 40
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(12, 96)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl9.TabIndex = 39
        Me.LabelControl9.Text = "Edit Dashboards"
        '
        'CheckEditDashEditor
        '
        Me.CheckEditDashEditor.Location = New System.Drawing.Point(149, 93)
        Me.CheckEditDashEditor.Name = "CheckEditDashEditor"
        Me.CheckEditDashEditor.Properties.Caption = "Allow editing of dashboards"
        Me.CheckEditDashEditor.Size = New System.Drawing.Size(205, 19)
        Me.CheckEditDashEditor.TabIndex = 38
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(12, 71)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(122, 13)
        Me.LabelControl8.TabIndex = 37
        Me.LabelControl8.Text = "Create/Copy Dashboards"
        '
        'CheckEditDashCreator
        '
        Me.CheckEditDashCreator.Location = New System.Drawing.Point(149, 68)
        Me.CheckEditDashCreator.Name = "CheckEditDashCreator"
        Me.CheckEditDashCreator.Properties.Caption = "Allow creating/copying dashboards"
        Me.CheckEditDashCreator.Size = New System.Drawing.Size(257, 19)
        Me.CheckEditDashCreator.TabIndex = 36
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(12, 146)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(96, 13)
        Me.LabelControl11.TabIndex = 43
        Me.LabelControl11.Text = "Migrate Dashboards"
        '
        'CheckEditDashMigrator
        '
        Me.CheckEditDashMigrator.Location = New System.Drawing.Point(149, 143)
        Me.CheckEditDashMigrator.Name = "CheckEditDashMigrator"
        Me.CheckEditDashMigrator.Properties.Caption = "Allow migrating of dashboards"
        Me.CheckEditDashMigrator.Size = New System.Drawing.Size(229, 19)
        Me.CheckEditDashMigrator.TabIndex = 42
        '
        'frmRoleAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 242)
        Me.Controls.Add(Me.LabelControl11)
        Me.Controls.Add(Me.CheckEditDashMigrator)
        Me.Controls.Add(Me.LabelControl10)
        Me.Controls.Add(Me.CheckEditDashDeletor)
        Me.Controls.Add(Me.LabelControl9)
        Me.Controls.Add(Me.CheckEditDashEditor)
        Me.Controls.Add(Me.LabelControl8)
        Me.Controls.Add(Me.CheckEditDashCreator)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtRole)
        Me.Controls.Add(Me.checkeditIsAdmin)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRoleAdd"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add/Edit Role"
        CType(Me.checkeditIsAdmin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditDashDeletor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditDashEditor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditDashCreator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditDashMigrator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents checkeditIsAdmin As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtRole As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditDashDeletor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditDashEditor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditDashCreator As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditDashMigrator As DevExpress.XtraEditors.CheckEdit
End Class
