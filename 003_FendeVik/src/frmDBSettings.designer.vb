<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDBSettings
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
        Me.gcSQLServer = New DevExpress.XtraEditors.GroupControl()
        Me.cbeSQLServerAddress = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cbeSQLDatabaseName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.rgSQLAuth = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSQLPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSQLUsername = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSaveAndClose = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcSQLServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSQLServer.SuspendLayout()
        CType(Me.cbeSQLServerAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbeSQLDatabaseName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgSQLAuth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSQLPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSQLUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcSQLServer
        '
        Me.gcSQLServer.Controls.Add(Me.cbeSQLServerAddress)
        Me.gcSQLServer.Controls.Add(Me.cbeSQLDatabaseName)
        Me.gcSQLServer.Controls.Add(Me.rgSQLAuth)
        Me.gcSQLServer.Controls.Add(Me.LabelControl5)
        Me.gcSQLServer.Controls.Add(Me.LabelControl4)
        Me.gcSQLServer.Controls.Add(Me.txtSQLPassword)
        Me.gcSQLServer.Controls.Add(Me.LabelControl3)
        Me.gcSQLServer.Controls.Add(Me.txtSQLUsername)
        Me.gcSQLServer.Controls.Add(Me.LabelControl1)
        Me.gcSQLServer.Location = New System.Drawing.Point(12, 12)
        Me.gcSQLServer.Name = "gcSQLServer"
        Me.gcSQLServer.Size = New System.Drawing.Size(367, 191)
        Me.gcSQLServer.TabIndex = 23
        Me.gcSQLServer.Text = "Database Connection Settings"
        '
        'cbeSQLServerAddress
        '
        Me.cbeSQLServerAddress.Location = New System.Drawing.Point(162, 33)
        Me.cbeSQLServerAddress.Name = "cbeSQLServerAddress"
        Me.cbeSQLServerAddress.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbeSQLServerAddress.Size = New System.Drawing.Size(187, 20)
        Me.cbeSQLServerAddress.TabIndex = 0
        '
        'cbeSQLDatabaseName
        '
        Me.cbeSQLDatabaseName.Location = New System.Drawing.Point(162, 157)
        Me.cbeSQLDatabaseName.Name = "cbeSQLDatabaseName"
        Me.cbeSQLDatabaseName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbeSQLDatabaseName.Size = New System.Drawing.Size(187, 20)
        Me.cbeSQLDatabaseName.TabIndex = 4
        '
        'rgSQLAuth
        '
        Me.rgSQLAuth.EditValue = False
        Me.rgSQLAuth.Location = New System.Drawing.Point(162, 59)
        Me.rgSQLAuth.Name = "rgSQLAuth"
        Me.rgSQLAuth.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(True, "Windows Authentication"), New DevExpress.XtraEditors.Controls.RadioGroupItem(False, "SQL Authentication")})
        Me.rgSQLAuth.Size = New System.Drawing.Size(187, 43)
        Me.rgSQLAuth.TabIndex = 1
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(17, 160)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl5.TabIndex = 25
        Me.LabelControl5.Text = "Database Name"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(17, 134)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(68, 13)
        Me.LabelControl4.TabIndex = 24
        Me.LabelControl4.Text = "SQL Password"
        '
        'txtSQLPassword
        '
        Me.txtSQLPassword.EditValue = ""
        Me.txtSQLPassword.Location = New System.Drawing.Point(162, 131)
        Me.txtSQLPassword.Name = "txtSQLPassword"
        Me.txtSQLPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSQLPassword.Properties.UseSystemPasswordChar = True
        Me.txtSQLPassword.Size = New System.Drawing.Size(187, 20)
        Me.txtSQLPassword.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(17, 108)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl3.TabIndex = 23
        Me.LabelControl3.Text = "SQL Username"
        '
        'txtSQLUsername
        '
        Me.txtSQLUsername.Location = New System.Drawing.Point(162, 105)
        Me.txtSQLUsername.Name = "txtSQLUsername"
        Me.txtSQLUsername.Size = New System.Drawing.Size(187, 20)
        Me.txtSQLUsername.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(17, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(96, 13)
        Me.LabelControl1.TabIndex = 18
        Me.LabelControl1.Text = "SQL Server Address"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(177, 215)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(98, 28)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        '
        'btnSaveAndClose
        '
        Me.btnSaveAndClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAndClose.Location = New System.Drawing.Point(281, 215)
        Me.btnSaveAndClose.Name = "btnSaveAndClose"
        Me.btnSaveAndClose.Size = New System.Drawing.Size(98, 28)
        Me.btnSaveAndClose.TabIndex = 6
        Me.btnSaveAndClose.Text = "&Save and Close"
        '
        'frmDBSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(391, 255)
        Me.Controls.Add(Me.gcSQLServer)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveAndClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Database Connection Settings"
        CType(Me.gcSQLServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSQLServer.ResumeLayout(False)
        Me.gcSQLServer.PerformLayout()
        CType(Me.cbeSQLServerAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbeSQLDatabaseName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgSQLAuth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSQLPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSQLUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcSQLServer As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rgSQLAuth As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSQLPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSQLUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSaveAndClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cbeSQLServerAddress As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cbeSQLDatabaseName As DevExpress.XtraEditors.ComboBoxEdit
End Class
