<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomers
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
        Me.txtCustomerName = New DevExpress.XtraEditors.TextEdit()
        Me.dateeditExpiryDate = New DevExpress.XtraEditors.DateEdit()
        Me.chkIsActive = New DevExpress.XtraEditors.CheckEdit()
        Me.txtServerName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSerialNumber = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.lblCustomerType = New DevExpress.XtraEditors.LabelControl()
        Me.rgCustomerType = New DevExpress.XtraEditors.RadioGroup()
        Me.lueCustomers = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblCustomer = New DevExpress.XtraEditors.LabelControl()
        Me.rgSubscriptionType = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSubscriptionAmountMonthly = New DevExpress.XtraEditors.TextEdit()
        Me.txtSubscriptionAmountYearly = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmailAddress = New DevExpress.XtraEditors.TextEdit()
        CType(Me.txtCustomerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateeditExpiryDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateeditExpiryDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtServerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSerialNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgCustomerType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueCustomers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgSubscriptionType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubscriptionAmountMonthly.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubscriptionAmountYearly.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmailAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Location = New System.Drawing.Point(222, 18)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(253, 20)
        Me.txtCustomerName.TabIndex = 0
        '
        'dateeditExpiryDate
        '
        Me.dateeditExpiryDate.EditValue = Nothing
        Me.dateeditExpiryDate.Location = New System.Drawing.Point(222, 72)
        Me.dateeditExpiryDate.Name = "dateeditExpiryDate"
        Me.dateeditExpiryDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateeditExpiryDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateeditExpiryDate.Size = New System.Drawing.Size(100, 20)
        Me.dateeditExpiryDate.TabIndex = 1
        '
        'chkIsActive
        '
        Me.chkIsActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIsActive.EditValue = True
        Me.chkIsActive.Location = New System.Drawing.Point(22, 390)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Properties.Caption = "Active"
        Me.chkIsActive.Size = New System.Drawing.Size(75, 19)
        Me.chkIsActive.TabIndex = 6
        '
        'txtServerName
        '
        Me.txtServerName.Location = New System.Drawing.Point(222, 98)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(253, 20)
        Me.txtServerName.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(22, 21)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Customer Name"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(22, 75)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(56, 13)
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = "Expiry Date"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(22, 101)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(181, 13)
        Me.LabelControl3.TabIndex = 6
        Me.LabelControl3.Text = "SQL Server Name And Instance Name"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(222, 124)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(155, 13)
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = "(eg. ""DBHOST01\SQLINSTANCE"")"
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(222, 143)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Properties.ReadOnly = True
        Me.txtSerialNumber.Size = New System.Drawing.Size(253, 20)
        Me.txtSerialNumber.TabIndex = 3
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(22, 146)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl5.TabIndex = 9
        Me.LabelControl5.Text = "Serial Number"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(273, 386)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(98, 28)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(377, 386)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 28)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "&OK"
        '
        'lblCustomerType
        '
        Me.lblCustomerType.Location = New System.Drawing.Point(22, 174)
        Me.lblCustomerType.Name = "lblCustomerType"
        Me.lblCustomerType.Size = New System.Drawing.Size(73, 13)
        Me.lblCustomerType.TabIndex = 48
        Me.lblCustomerType.Text = "Customer Type"
        '
        'rgCustomerType
        '
        Me.rgCustomerType.EditValue = 0
        Me.rgCustomerType.Location = New System.Drawing.Point(222, 174)
        Me.rgCustomerType.Name = "rgCustomerType"
        Me.rgCustomerType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "End User"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Partner")})
        Me.rgCustomerType.Size = New System.Drawing.Size(253, 43)
        Me.rgCustomerType.TabIndex = 4
        '
        'lueCustomers
        '
        Me.lueCustomers.EditValue = ""
        Me.lueCustomers.Location = New System.Drawing.Point(222, 223)
        Me.lueCustomers.Name = "lueCustomers"
        Me.lueCustomers.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueCustomers.Size = New System.Drawing.Size(253, 20)
        Me.lueCustomers.TabIndex = 5
        '
        'lblCustomer
        '
        Me.lblCustomer.Location = New System.Drawing.Point(22, 226)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(36, 13)
        Me.lblCustomer.TabIndex = 51
        Me.lblCustomer.Text = "Partner"
        '
        'rgSubscriptionType
        '
        Me.rgSubscriptionType.EditValue = 0
        Me.rgSubscriptionType.Location = New System.Drawing.Point(222, 255)
        Me.rgSubscriptionType.Name = "rgSubscriptionType"
        Me.rgSubscriptionType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Monthly"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Yearly")})
        Me.rgSubscriptionType.Size = New System.Drawing.Size(253, 43)
        Me.rgSubscriptionType.TabIndex = 52
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(22, 255)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(85, 13)
        Me.LabelControl6.TabIndex = 53
        Me.LabelControl6.Text = "Subscription Type"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(22, 307)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(98, 13)
        Me.LabelControl7.TabIndex = 55
        Me.LabelControl7.Text = "Subscription Amount"
        '
        'txtSubscriptionAmountMonthly
        '
        Me.txtSubscriptionAmountMonthly.Location = New System.Drawing.Point(222, 304)
        Me.txtSubscriptionAmountMonthly.Name = "txtSubscriptionAmountMonthly"
        Me.txtSubscriptionAmountMonthly.Properties.DisplayFormat.FormatString = "c"
        Me.txtSubscriptionAmountMonthly.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSubscriptionAmountMonthly.Properties.NullText = "0"
        Me.txtSubscriptionAmountMonthly.Size = New System.Drawing.Size(100, 20)
        Me.txtSubscriptionAmountMonthly.TabIndex = 54
        '
        'txtSubscriptionAmountYearly
        '
        Me.txtSubscriptionAmountYearly.Location = New System.Drawing.Point(222, 330)
        Me.txtSubscriptionAmountYearly.Name = "txtSubscriptionAmountYearly"
        Me.txtSubscriptionAmountYearly.Properties.DisplayFormat.FormatString = "c"
        Me.txtSubscriptionAmountYearly.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSubscriptionAmountYearly.Properties.NullText = "0"
        Me.txtSubscriptionAmountYearly.Size = New System.Drawing.Size(100, 20)
        Me.txtSubscriptionAmountYearly.TabIndex = 56
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(328, 307)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(38, 13)
        Me.LabelControl8.TabIndex = 57
        Me.LabelControl8.Text = "Monthly"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(328, 333)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl9.TabIndex = 58
        Me.LabelControl9.Text = "Yearly"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(22, 47)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl10.TabIndex = 60
        Me.LabelControl10.Text = "Email Address"
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.Location = New System.Drawing.Point(222, 44)
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(253, 20)
        Me.txtEmailAddress.TabIndex = 59
        '
        'frmCustomers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(487, 426)
        Me.Controls.Add(Me.LabelControl10)
        Me.Controls.Add(Me.txtEmailAddress)
        Me.Controls.Add(Me.LabelControl9)
        Me.Controls.Add(Me.LabelControl8)
        Me.Controls.Add(Me.txtSubscriptionAmountYearly)
        Me.Controls.Add(Me.LabelControl7)
        Me.Controls.Add(Me.txtSubscriptionAmountMonthly)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.rgSubscriptionType)
        Me.Controls.Add(Me.lueCustomers)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.rgCustomerType)
        Me.Controls.Add(Me.lblCustomerType)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.txtSerialNumber)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtServerName)
        Me.Controls.Add(Me.chkIsActive)
        Me.Controls.Add(Me.dateeditExpiryDate)
        Me.Controls.Add(Me.txtCustomerName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomers"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customers"
        CType(Me.txtCustomerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateeditExpiryDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateeditExpiryDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtServerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSerialNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgCustomerType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueCustomers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgSubscriptionType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubscriptionAmountMonthly.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubscriptionAmountYearly.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmailAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCustomerName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dateeditExpiryDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents chkIsActive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtServerName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSerialNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblCustomerType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rgCustomerType As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents lueCustomers As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblCustomer As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rgSubscriptionType As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSubscriptionAmountMonthly As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSubscriptionAmountYearly As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmailAddress As DevExpress.XtraEditors.TextEdit
End Class
