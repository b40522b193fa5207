<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoginAdd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoginAdd))
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.checkeditIsAdmin = New DevExpress.XtraEditors.CheckEdit()
        Me.txtUsername = New DevExpress.XtraEditors.TextEdit()
        Me.txtDisplayName = New DevExpress.XtraEditors.TextEdit()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.txtPasswordConfirmation = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.gcParameters = New DevExpress.XtraGrid.GridControl()
        Me.gvParameters = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnParameterName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnParameterValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.ControlNavigator1 = New DevExpress.XtraEditors.ControlNavigator()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRoleDD = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditDashCreator = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditDashEditor = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditDashDeletor = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditDashMigrator = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.checkeditIsAdmin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisplayName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPasswordConfirmation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcParameters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvParameters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRoleDD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditDashCreator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditDashEditor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditDashDeletor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditDashMigrator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(325, 485)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(96, 31)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Text = "&OK"
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.Location = New System.Drawing.Point(223, 485)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(96, 31)
        Me.cmdExit.TabIndex = 11
        Me.cmdExit.Text = "&Cancel"
        '
        'checkeditIsAdmin
        '
        Me.checkeditIsAdmin.Location = New System.Drawing.Point(147, 142)
        Me.checkeditIsAdmin.Name = "checkeditIsAdmin"
        Me.checkeditIsAdmin.Properties.Caption = "Allow access to admin features"
        Me.checkeditIsAdmin.Size = New System.Drawing.Size(205, 19)
        Me.checkeditIsAdmin.TabIndex = 13
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(149, 9)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(272, 20)
        Me.txtUsername.TabIndex = 14
        '
        'txtDisplayName
        '
        Me.txtDisplayName.Location = New System.Drawing.Point(149, 35)
        Me.txtDisplayName.Name = "txtDisplayName"
        Me.txtDisplayName.Size = New System.Drawing.Size(272, 20)
        Me.txtDisplayName.TabIndex = 15
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(149, 61)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(272, 20)
        Me.txtPassword.TabIndex = 16
        '
        'txtPasswordConfirmation
        '
        Me.txtPasswordConfirmation.Location = New System.Drawing.Point(149, 87)
        Me.txtPasswordConfirmation.Name = "txtPasswordConfirmation"
        Me.txtPasswordConfirmation.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordConfirmation.Size = New System.Drawing.Size(272, 20)
        Me.txtPasswordConfirmation.TabIndex = 17
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl1.TabIndex = 18
        Me.LabelControl1.Text = "Username"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 38)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl2.TabIndex = 19
        Me.LabelControl2.Text = "Display Name"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 64)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl3.TabIndex = 20
        Me.LabelControl3.Text = "Password"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(12, 90)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(110, 13)
        Me.LabelControl4.TabIndex = 21
        Me.LabelControl4.Text = "Password Confirmation"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(12, 145)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl5.TabIndex = 22
        Me.LabelControl5.Text = "Administrator Access"
        '
        'gcParameters
        '
        Me.gcParameters.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcParameters.Location = New System.Drawing.Point(12, 300)
        Me.gcParameters.MainView = Me.gvParameters
        Me.gcParameters.Name = "gcParameters"
        Me.gcParameters.Size = New System.Drawing.Size(409, 131)
        Me.gcParameters.TabIndex = 23
        Me.gcParameters.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvParameters})
        '
        'gvParameters
        '
        Me.gvParameters.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnParameterName, Me.GridColumnParameterValue})
        Me.gvParameters.GridControl = Me.gcParameters
        Me.gvParameters.Name = "gvParameters"
        Me.gvParameters.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvParameters.OptionsView.ShowGroupPanel = False
        '
        'GridColumnParameterName
        '
        Me.GridColumnParameterName.Caption = "Parameter Name"
        Me.GridColumnParameterName.FieldName = "ParameterName"
        Me.GridColumnParameterName.Name = "GridColumnParameterName"
        Me.GridColumnParameterName.Visible = True
        Me.GridColumnParameterName.VisibleIndex = 0
        '
        'GridColumnParameterValue
        '
        Me.GridColumnParameterValue.Caption = "Parameter Value"
        Me.GridColumnParameterValue.FieldName = "ParameterValue"
        Me.GridColumnParameterValue.Name = "GridColumnParameterValue"
        Me.GridColumnParameterValue.Visible = True
        Me.GridColumnParameterValue.VisibleIndex = 1
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(12, 281)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(94, 13)
        Me.LabelControl6.TabIndex = 24
        Me.LabelControl6.Text = "Custom Parameters"
        '
        'ControlNavigator1
        '
        Me.ControlNavigator1.Location = New System.Drawing.Point(12, 435)
        Me.ControlNavigator1.Name = "ControlNavigator1"
        Me.ControlNavigator1.NavigatableControl = Me.gcParameters
        Me.ControlNavigator1.Size = New System.Drawing.Size(189, 24)
        Me.ControlNavigator1.TabIndex = 25
        Me.ControlNavigator1.Text = "ControlNavigator1"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(12, 117)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(21, 13)
        Me.LabelControl7.TabIndex = 27
        Me.LabelControl7.Text = "Role"
        '
        'txtRoleDD
        '
        Me.txtRoleDD.EditValue = "0"
        Me.txtRoleDD.Location = New System.Drawing.Point(149, 114)
        Me.txtRoleDD.Name = "txtRoleDD"
        Me.txtRoleDD.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtRoleDD.Properties.DisplayMember = "Role Name"
        Me.txtRoleDD.Properties.ValueMember = "id"
        Me.txtRoleDD.Size = New System.Drawing.Size(272, 20)
        Me.txtRoleDD.TabIndex = 29
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(12, 170)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(122, 13)
        Me.LabelControl8.TabIndex = 31
        Me.LabelControl8.Text = "Create/Copy Dashboards"
        '
        'CheckEditDashCreator
        '
        Me.CheckEditDashCreator.Location = New System.Drawing.Point(147, 167)
        Me.CheckEditDashCreator.Name = "CheckEditDashCreator"
        Me.CheckEditDashCreator.Properties.Caption = "Allow creating/copying dashboards"
        Me.CheckEditDashCreator.Size = New System.Drawing.Size(257, 19)
        Me.CheckEditDashCreator.TabIndex = 30
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(12, 195)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl9.TabIndex = 33
        Me.LabelControl9.Text = "Edit Dashboards"
        '
        'CheckEditDashEditor
        '
        Me.CheckEditDashEditor.Location = New System.Drawing.Point(147, 192)
        Me.CheckEditDashEditor.Name = "CheckEditDashEditor"
        Me.CheckEditDashEditor.Properties.Caption = "Allow editing of dashboards"
        Me.CheckEditDashEditor.Size = New System.Drawing.Size(205, 19)
        Me.CheckEditDashEditor.TabIndex = 32
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(12, 220)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(91, 13)
        Me.LabelControl10.TabIndex = 35
        Me.LabelControl10.Text = "Delete Dashboards"
        '
        'CheckEditDashDeletor
        '
        Me.CheckEditDashDeletor.Location = New System.Drawing.Point(147, 217)
        Me.CheckEditDashDeletor.Name = "CheckEditDashDeletor"
        Me.CheckEditDashDeletor.Properties.Caption = "Allow deleting of dashboards"
        Me.CheckEditDashDeletor.Size = New System.Drawing.Size(229, 19)
        Me.CheckEditDashDeletor.TabIndex = 34
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(12, 245)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(96, 13)
        Me.LabelControl11.TabIndex = 37
        Me.LabelControl11.Text = "Migrate Dashboards"
        '
        'CheckEditDashMigrator
        '
        Me.CheckEditDashMigrator.Location = New System.Drawing.Point(147, 242)
        Me.CheckEditDashMigrator.Name = "CheckEditDashMigrator"
        Me.CheckEditDashMigrator.Properties.Caption = "Allow migrating of dashboards"
        Me.CheckEditDashMigrator.Size = New System.Drawing.Size(229, 19)
        Me.CheckEditDashMigrator.TabIndex = 36
        '
        'frmLoginAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 528)
        Me.Controls.Add(Me.LabelControl11)
        Me.Controls.Add(Me.CheckEditDashMigrator)
        Me.Controls.Add(Me.LabelControl10)
        Me.Controls.Add(Me.CheckEditDashDeletor)
        Me.Controls.Add(Me.LabelControl9)
        Me.Controls.Add(Me.CheckEditDashEditor)
        Me.Controls.Add(Me.LabelControl8)
        Me.Controls.Add(Me.CheckEditDashCreator)
        Me.Controls.Add(Me.txtRoleDD)
        Me.Controls.Add(Me.LabelControl7)
        Me.Controls.Add(Me.ControlNavigator1)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.gcParameters)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtPasswordConfirmation)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtDisplayName)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.checkeditIsAdmin)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoginAdd"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add/Edit Login"
        CType(Me.checkeditIsAdmin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisplayName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPasswordConfirmation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcParameters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvParameters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRoleDD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditDashCreator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditDashEditor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditDashDeletor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditDashMigrator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents checkeditIsAdmin As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDisplayName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPasswordConfirmation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcParameters As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvParameters As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnParameterName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnParameterValue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ControlNavigator1 As DevExpress.XtraEditors.ControlNavigator
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRoleDD As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditDashCreator As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditDashEditor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditDashDeletor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditDashMigrator As DevExpress.XtraEditors.CheckEdit
End Class
