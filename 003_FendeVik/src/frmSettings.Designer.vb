<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSaveAndClose = New DevExpress.XtraEditors.SimpleButton()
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
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LookUpEditBusinessSystem = New DevExpress.XtraEditors.LookUpEdit()
        Me.rgBusinessSystem = New DevExpress.XtraEditors.RadioGroup()
        Me.gcFirebirdServer = New DevExpress.XtraEditors.GroupControl()
        Me.txtDatabasePath = New DevExpress.XtraEditors.LabelControl()
        Me.txtFBDatabasePath = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFBPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFBUsername = New DevExpress.XtraEditors.TextEdit()
        Me.txtServerAddress = New DevExpress.XtraEditors.LabelControl()
        Me.txtFBServerAddress = New DevExpress.XtraEditors.TextEdit()
        Me.cmdSaveLocalUser = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.gcPervasiveServer = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPSQLDatabaseName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPSQLPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPSQLUsername = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPSQLServerAddress = New DevExpress.XtraEditors.TextEdit()
        Me.gcPostgresServer = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPostgresDatabaseName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPostgresPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPostgresUsername = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPostgresServerAddress = New DevExpress.XtraEditors.TextEdit()
        CType(Me.gcSQLServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSQLServer.SuspendLayout()
        CType(Me.cbeSQLServerAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbeSQLDatabaseName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgSQLAuth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSQLPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSQLUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.LookUpEditBusinessSystem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgBusinessSystem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcFirebirdServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFirebirdServer.SuspendLayout()
        CType(Me.txtFBDatabasePath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFBPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFBUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFBServerAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcPervasiveServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPervasiveServer.SuspendLayout()
        CType(Me.txtPSQLDatabaseName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPSQLPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPSQLUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPSQLServerAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcPostgresServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPostgresServer.SuspendLayout()
        CType(Me.txtPostgresDatabaseName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPostgresPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPostgresUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPostgresServerAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(552, 424)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(98, 28)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "&Cancel"
        '
        'btnSaveAndClose
        '
        Me.btnSaveAndClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAndClose.Location = New System.Drawing.Point(656, 424)
        Me.btnSaveAndClose.Name = "btnSaveAndClose"
        Me.btnSaveAndClose.Size = New System.Drawing.Size(98, 28)
        Me.btnSaveAndClose.TabIndex = 19
        Me.btnSaveAndClose.Text = "&Save and Close"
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
        Me.gcSQLServer.Location = New System.Drawing.Point(12, 75)
        Me.gcSQLServer.Name = "gcSQLServer"
        Me.gcSQLServer.Size = New System.Drawing.Size(367, 191)
        Me.gcSQLServer.TabIndex = 20
        Me.gcSQLServer.Text = "Sybiz Vision && Sage Pastel Evolution Database Settings (MSSQL Server)"
        '
        'cbeSQLServerAddress
        '
        Me.cbeSQLServerAddress.Location = New System.Drawing.Point(162, 33)
        Me.cbeSQLServerAddress.Name = "cbeSQLServerAddress"
        Me.cbeSQLServerAddress.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbeSQLServerAddress.Size = New System.Drawing.Size(187, 20)
        Me.cbeSQLServerAddress.TabIndex = 28
        '
        'cbeSQLDatabaseName
        '
        Me.cbeSQLDatabaseName.Location = New System.Drawing.Point(162, 157)
        Me.cbeSQLDatabaseName.Name = "cbeSQLDatabaseName"
        Me.cbeSQLDatabaseName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbeSQLDatabaseName.Size = New System.Drawing.Size(187, 20)
        Me.cbeSQLDatabaseName.TabIndex = 29
        '
        'rgSQLAuth
        '
        Me.rgSQLAuth.EditValue = CType(0, Short)
        Me.rgSQLAuth.Location = New System.Drawing.Point(162, 59)
        Me.rgSQLAuth.Name = "rgSQLAuth"
        Me.rgSQLAuth.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Short), "Windows Authentication"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "SQL Authentication")})
        Me.rgSQLAuth.Size = New System.Drawing.Size(187, 43)
        Me.rgSQLAuth.TabIndex = 27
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
        Me.txtSQLPassword.TabIndex = 21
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
        Me.txtSQLUsername.TabIndex = 20
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(17, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(96, 13)
        Me.LabelControl1.TabIndex = 18
        Me.LabelControl1.Text = "SQL Server Address"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.LookUpEditBusinessSystem)
        Me.GroupControl2.Controls.Add(Me.rgBusinessSystem)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 9)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(740, 60)
        Me.GroupControl2.TabIndex = 29
        Me.GroupControl2.Text = "Business System Selection"
        '
        'LookUpEditBusinessSystem
        '
        Me.LookUpEditBusinessSystem.Location = New System.Drawing.Point(17, 27)
        Me.LookUpEditBusinessSystem.Name = "LookUpEditBusinessSystem"
        Me.LookUpEditBusinessSystem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LookUpEditBusinessSystem.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Business System")})
        Me.LookUpEditBusinessSystem.Properties.DisplayMember = "Name"
        Me.LookUpEditBusinessSystem.Properties.NullText = "Please select a business system..."
        Me.LookUpEditBusinessSystem.Properties.ValueMember = "ID"
        Me.LookUpEditBusinessSystem.Size = New System.Drawing.Size(705, 20)
        Me.LookUpEditBusinessSystem.TabIndex = 33
        '
        'rgBusinessSystem
        '
        Me.rgBusinessSystem.EditValue = CType(0, Short)
        Me.rgBusinessSystem.Enabled = False
        Me.rgBusinessSystem.Location = New System.Drawing.Point(297, 21)
        Me.rgBusinessSystem.Name = "rgBusinessSystem"
        Me.rgBusinessSystem.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Short), "Sybiz Vision"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Sage Pastel Evolution"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Short), "Ostendo"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(3, Short), "Sage Pastel Partner"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(4, Short), "Sybiz Visipay"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(5, Short), "Advanced Business Manager"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(6, Short), "Sage 300 ERP / Accpac")})
        Me.rgBusinessSystem.Size = New System.Drawing.Size(27, 26)
        Me.rgBusinessSystem.TabIndex = 29
        Me.rgBusinessSystem.Visible = False
        '
        'gcFirebirdServer
        '
        Me.gcFirebirdServer.Controls.Add(Me.txtDatabasePath)
        Me.gcFirebirdServer.Controls.Add(Me.txtFBDatabasePath)
        Me.gcFirebirdServer.Controls.Add(Me.LabelControl6)
        Me.gcFirebirdServer.Controls.Add(Me.txtFBPassword)
        Me.gcFirebirdServer.Controls.Add(Me.LabelControl7)
        Me.gcFirebirdServer.Controls.Add(Me.txtFBUsername)
        Me.gcFirebirdServer.Controls.Add(Me.txtServerAddress)
        Me.gcFirebirdServer.Controls.Add(Me.txtFBServerAddress)
        Me.gcFirebirdServer.Location = New System.Drawing.Point(12, 272)
        Me.gcFirebirdServer.Name = "gcFirebirdServer"
        Me.gcFirebirdServer.Size = New System.Drawing.Size(367, 92)
        Me.gcFirebirdServer.TabIndex = 30
        Me.gcFirebirdServer.Text = "Ostendo Database Settings (Firebird)"
        '
        'txtDatabasePath
        '
        Me.txtDatabasePath.Location = New System.Drawing.Point(17, 60)
        Me.txtDatabasePath.Name = "txtDatabasePath"
        Me.txtDatabasePath.Size = New System.Drawing.Size(110, 13)
        Me.txtDatabasePath.TabIndex = 25
        Me.txtDatabasePath.Text = "Firebird Database Path"
        '
        'txtFBDatabasePath
        '
        Me.txtFBDatabasePath.Location = New System.Drawing.Point(162, 59)
        Me.txtFBDatabasePath.Name = "txtFBDatabasePath"
        Me.txtFBDatabasePath.Size = New System.Drawing.Size(187, 20)
        Me.txtFBDatabasePath.TabIndex = 22
        '
        'LabelControl6
        '
        Me.LabelControl6.Enabled = False
        Me.LabelControl6.Location = New System.Drawing.Point(83, 66)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(85, 13)
        Me.LabelControl6.TabIndex = 24
        Me.LabelControl6.Text = "Firebird Password"
        Me.LabelControl6.Visible = False
        '
        'txtFBPassword
        '
        Me.txtFBPassword.EditValue = ""
        Me.txtFBPassword.Enabled = False
        Me.txtFBPassword.Location = New System.Drawing.Point(101, 63)
        Me.txtFBPassword.Name = "txtFBPassword"
        Me.txtFBPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFBPassword.Properties.UseSystemPasswordChar = True
        Me.txtFBPassword.Size = New System.Drawing.Size(21, 20)
        Me.txtFBPassword.TabIndex = 21
        Me.txtFBPassword.Visible = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Enabled = False
        Me.LabelControl7.Location = New System.Drawing.Point(26, 66)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 13)
        Me.LabelControl7.TabIndex = 23
        Me.LabelControl7.Text = "Firebird Username"
        Me.LabelControl7.Visible = False
        '
        'txtFBUsername
        '
        Me.txtFBUsername.Enabled = False
        Me.txtFBUsername.Location = New System.Drawing.Point(56, 63)
        Me.txtFBUsername.Name = "txtFBUsername"
        Me.txtFBUsername.Size = New System.Drawing.Size(21, 20)
        Me.txtFBUsername.TabIndex = 20
        Me.txtFBUsername.Visible = False
        '
        'txtServerAddress
        '
        Me.txtServerAddress.Location = New System.Drawing.Point(17, 36)
        Me.txtServerAddress.Name = "txtServerAddress"
        Me.txtServerAddress.Size = New System.Drawing.Size(113, 13)
        Me.txtServerAddress.TabIndex = 18
        Me.txtServerAddress.Text = "Firebird Server Address"
        '
        'txtFBServerAddress
        '
        Me.txtFBServerAddress.Location = New System.Drawing.Point(162, 33)
        Me.txtFBServerAddress.Name = "txtFBServerAddress"
        Me.txtFBServerAddress.Size = New System.Drawing.Size(187, 20)
        Me.txtFBServerAddress.TabIndex = 17
        '
        'cmdSaveLocalUser
        '
        Me.cmdSaveLocalUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveLocalUser.Location = New System.Drawing.Point(387, 424)
        Me.cmdSaveLocalUser.Name = "cmdSaveLocalUser"
        Me.cmdSaveLocalUser.Size = New System.Drawing.Size(159, 28)
        Me.cmdSaveLocalUser.TabIndex = 31
        Me.cmdSaveLocalUser.Text = "Save To Local User File Only"
        Me.cmdSaveLocalUser.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.Location = New System.Drawing.Point(12, 385)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(580, 13)
        Me.LabelControl2.TabIndex = 32
        Me.LabelControl2.Text = "Clicking 'Save and Close' will apply these settings to the database, and will app" & _
        "ly to all users."
        '
        'gcPervasiveServer
        '
        Me.gcPervasiveServer.Controls.Add(Me.LabelControl8)
        Me.gcPervasiveServer.Controls.Add(Me.txtPSQLDatabaseName)
        Me.gcPervasiveServer.Controls.Add(Me.LabelControl9)
        Me.gcPervasiveServer.Controls.Add(Me.txtPSQLPassword)
        Me.gcPervasiveServer.Controls.Add(Me.LabelControl10)
        Me.gcPervasiveServer.Controls.Add(Me.txtPSQLUsername)
        Me.gcPervasiveServer.Controls.Add(Me.LabelControl11)
        Me.gcPervasiveServer.Controls.Add(Me.txtPSQLServerAddress)
        Me.gcPervasiveServer.Location = New System.Drawing.Point(385, 75)
        Me.gcPervasiveServer.Name = "gcPervasiveServer"
        Me.gcPervasiveServer.Size = New System.Drawing.Size(367, 135)
        Me.gcPervasiveServer.TabIndex = 31
        Me.gcPervasiveServer.Text = "Sage Pastel Partner Database Settings (Pervasive)"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(17, 104)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl8.TabIndex = 35
        Me.LabelControl8.Text = "Database Name"
        '
        'txtPSQLDatabaseName
        '
        Me.txtPSQLDatabaseName.Location = New System.Drawing.Point(162, 101)
        Me.txtPSQLDatabaseName.Name = "txtPSQLDatabaseName"
        Me.txtPSQLDatabaseName.Size = New System.Drawing.Size(187, 20)
        Me.txtPSQLDatabaseName.TabIndex = 32
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(17, 78)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(96, 13)
        Me.LabelControl9.TabIndex = 34
        Me.LabelControl9.Text = "Pervasive Password"
        '
        'txtPSQLPassword
        '
        Me.txtPSQLPassword.EditValue = ""
        Me.txtPSQLPassword.Location = New System.Drawing.Point(162, 75)
        Me.txtPSQLPassword.Name = "txtPSQLPassword"
        Me.txtPSQLPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPSQLPassword.Properties.UseSystemPasswordChar = True
        Me.txtPSQLPassword.Size = New System.Drawing.Size(187, 20)
        Me.txtPSQLPassword.TabIndex = 31
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(17, 52)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(98, 13)
        Me.LabelControl10.TabIndex = 33
        Me.LabelControl10.Text = "Pervasive Username"
        '
        'txtPSQLUsername
        '
        Me.txtPSQLUsername.Location = New System.Drawing.Point(162, 49)
        Me.txtPSQLUsername.Name = "txtPSQLUsername"
        Me.txtPSQLUsername.Size = New System.Drawing.Size(187, 20)
        Me.txtPSQLUsername.TabIndex = 30
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(17, 27)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(124, 13)
        Me.LabelControl11.TabIndex = 29
        Me.LabelControl11.Text = "Pervasive Server Address"
        '
        'txtPSQLServerAddress
        '
        Me.txtPSQLServerAddress.Location = New System.Drawing.Point(162, 24)
        Me.txtPSQLServerAddress.Name = "txtPSQLServerAddress"
        Me.txtPSQLServerAddress.Size = New System.Drawing.Size(187, 20)
        Me.txtPSQLServerAddress.TabIndex = 28
        '
        'gcPostgresServer
        '
        Me.gcPostgresServer.Controls.Add(Me.LabelControl12)
        Me.gcPostgresServer.Controls.Add(Me.txtPostgresDatabaseName)
        Me.gcPostgresServer.Controls.Add(Me.LabelControl13)
        Me.gcPostgresServer.Controls.Add(Me.txtPostgresPassword)
        Me.gcPostgresServer.Controls.Add(Me.LabelControl14)
        Me.gcPostgresServer.Controls.Add(Me.txtPostgresUsername)
        Me.gcPostgresServer.Controls.Add(Me.LabelControl15)
        Me.gcPostgresServer.Controls.Add(Me.txtPostgresServerAddress)
        Me.gcPostgresServer.Location = New System.Drawing.Point(385, 220)
        Me.gcPostgresServer.Name = "gcPostgresServer"
        Me.gcPostgresServer.Size = New System.Drawing.Size(367, 144)
        Me.gcPostgresServer.TabIndex = 36
        Me.gcPostgresServer.Text = "Odoo Database Settings (PostgreSQL)"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(17, 104)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(121, 13)
        Me.LabelControl12.TabIndex = 35
        Me.LabelControl12.Text = "Postgres Database Name"
        '
        'txtPostgresDatabaseName
        '
        Me.txtPostgresDatabaseName.Location = New System.Drawing.Point(162, 101)
        Me.txtPostgresDatabaseName.Name = "txtPostgresDatabaseName"
        Me.txtPostgresDatabaseName.Size = New System.Drawing.Size(187, 20)
        Me.txtPostgresDatabaseName.TabIndex = 32
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(17, 78)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(91, 13)
        Me.LabelControl13.TabIndex = 34
        Me.LabelControl13.Text = "Postgres Password"
        '
        'txtPostgresPassword
        '
        Me.txtPostgresPassword.EditValue = ""
        Me.txtPostgresPassword.Location = New System.Drawing.Point(162, 75)
        Me.txtPostgresPassword.Name = "txtPostgresPassword"
        Me.txtPostgresPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPostgresPassword.Properties.UseSystemPasswordChar = True
        Me.txtPostgresPassword.Size = New System.Drawing.Size(187, 20)
        Me.txtPostgresPassword.TabIndex = 31
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(17, 52)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(93, 13)
        Me.LabelControl14.TabIndex = 33
        Me.LabelControl14.Text = "Postgres Username"
        '
        'txtPostgresUsername
        '
        Me.txtPostgresUsername.Location = New System.Drawing.Point(162, 49)
        Me.txtPostgresUsername.Name = "txtPostgresUsername"
        Me.txtPostgresUsername.Size = New System.Drawing.Size(187, 20)
        Me.txtPostgresUsername.TabIndex = 30
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(17, 27)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(119, 13)
        Me.LabelControl15.TabIndex = 29
        Me.LabelControl15.Text = "Postgres Server Address"
        '
        'txtPostgresServerAddress
        '
        Me.txtPostgresServerAddress.Location = New System.Drawing.Point(162, 24)
        Me.txtPostgresServerAddress.Name = "txtPostgresServerAddress"
        Me.txtPostgresServerAddress.Size = New System.Drawing.Size(187, 20)
        Me.txtPostgresServerAddress.TabIndex = 28
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(766, 464)
        Me.Controls.Add(Me.gcPostgresServer)
        Me.Controls.Add(Me.gcPervasiveServer)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.cmdSaveLocalUser)
        Me.Controls.Add(Me.gcFirebirdServer)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.gcSQLServer)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveAndClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        CType(Me.gcSQLServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSQLServer.ResumeLayout(False)
        Me.gcSQLServer.PerformLayout()
        CType(Me.cbeSQLServerAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbeSQLDatabaseName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgSQLAuth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSQLPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSQLUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.LookUpEditBusinessSystem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgBusinessSystem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcFirebirdServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFirebirdServer.ResumeLayout(False)
        Me.gcFirebirdServer.PerformLayout()
        CType(Me.txtFBDatabasePath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFBPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFBUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFBServerAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcPervasiveServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPervasiveServer.ResumeLayout(False)
        Me.gcPervasiveServer.PerformLayout()
        CType(Me.txtPSQLDatabaseName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPSQLPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPSQLUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPSQLServerAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcPostgresServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPostgresServer.ResumeLayout(False)
        Me.gcPostgresServer.PerformLayout()
        CType(Me.txtPostgresDatabaseName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPostgresPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPostgresUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPostgresServerAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSaveAndClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcSQLServer As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rgSQLAuth As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSQLPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSQLUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rgBusinessSystem As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents gcFirebirdServer As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtDatabasePath As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFBDatabasePath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFBPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFBUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtServerAddress As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFBServerAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdSaveLocalUser As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcPervasiveServer As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPSQLDatabaseName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPSQLPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPSQLUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPSQLServerAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cbeSQLServerAddress As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cbeSQLDatabaseName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LookUpEditBusinessSystem As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents gcPostgresServer As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPostgresDatabaseName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPostgresPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPostgresUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPostgresServerAddress As DevExpress.XtraEditors.TextEdit
End Class
