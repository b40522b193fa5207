<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowLicense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowLicense))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LicenceStatusColor = New DevExpress.XtraEditors.LabelControl()
        Me.LicenseStatusText = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdLoadLicense = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblLicensedTo = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblLicenseExpiry = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.lblSerialNumber = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.picBad = New DevExpress.XtraEditors.PictureEdit()
        Me.picGood = New DevExpress.XtraEditors.PictureEdit()
        Me.picLicenseStatus = New DevExpress.XtraEditors.PictureEdit()
        Me.cmdRequestTrial = New DevExpress.XtraEditors.SimpleButton()
        Me.lblLicenseType = New DevExpress.XtraEditors.LabelControl()
        Me.lblLicenseTypeLabel = New DevExpress.XtraEditors.LabelControl()
        Me.PurchaseButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.picBad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGood.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLicenseStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(26, 23)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(82, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "License Status"
        '
        'LicenceStatusColor
        '
        Me.LicenceStatusColor.Appearance.BackColor = System.Drawing.Color.Red
        Me.LicenceStatusColor.Appearance.Options.UseBackColor = True
        Me.LicenceStatusColor.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LicenceStatusColor.Location = New System.Drawing.Point(306, 12)
        Me.LicenceStatusColor.Name = "LicenceStatusColor"
        Me.LicenceStatusColor.Size = New System.Drawing.Size(13, 13)
        Me.LicenceStatusColor.TabIndex = 1
        Me.LicenceStatusColor.Visible = False
        '
        'LicenseStatusText
        '
        Me.LicenseStatusText.Appearance.Options.UseTextOptions = True
        Me.LicenseStatusText.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LicenseStatusText.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LicenseStatusText.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LicenseStatusText.Location = New System.Drawing.Point(86, 49)
        Me.LicenseStatusText.Name = "LicenseStatusText"
        Me.LicenseStatusText.Size = New System.Drawing.Size(305, 66)
        Me.LicenseStatusText.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.BackColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseBackColor = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(26, 42)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(365, 1)
        Me.LabelControl2.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(306, 198)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 28)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&OK"
        '
        'cmdLoadLicense
        '
        Me.cmdLoadLicense.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLoadLicense.Enabled = False
        Me.cmdLoadLicense.Location = New System.Drawing.Point(26, 189)
        Me.cmdLoadLicense.Name = "cmdLoadLicense"
        Me.cmdLoadLicense.Size = New System.Drawing.Size(122, 28)
        Me.cmdLoadLicense.TabIndex = 2
        Me.cmdLoadLicense.Text = "&Load License"
        Me.cmdLoadLicense.Visible = False
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(26, 131)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl3.TabIndex = 14
        Me.LabelControl3.Text = "Licensed To:"
        '
        'lblLicensedTo
        '
        Me.lblLicensedTo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLicensedTo.Location = New System.Drawing.Point(117, 131)
        Me.lblLicensedTo.Name = "lblLicensedTo"
        Me.lblLicensedTo.Size = New System.Drawing.Size(274, 13)
        Me.lblLicensedTo.TabIndex = 15
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(26, 170)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 13)
        Me.LabelControl5.TabIndex = 16
        Me.LabelControl5.Text = "License Expires:"
        '
        'lblLicenseExpiry
        '
        Me.lblLicenseExpiry.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLicenseExpiry.Location = New System.Drawing.Point(117, 170)
        Me.lblLicenseExpiry.Name = "lblLicenseExpiry"
        Me.lblLicenseExpiry.Size = New System.Drawing.Size(274, 13)
        Me.lblLicenseExpiry.TabIndex = 17
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.Location = New System.Drawing.Point(178, 198)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(122, 28)
        Me.SimpleButton1.TabIndex = 1
        Me.SimpleButton1.Text = "&Web Unlock"
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblSerialNumber.Location = New System.Drawing.Point(117, 150)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(274, 13)
        Me.lblSerialNumber.TabIndex = 22
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(26, 150)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(69, 13)
        Me.LabelControl6.TabIndex = 21
        Me.LabelControl6.Text = "Serial number:"
        '
        'picBad
        '
        Me.picBad.EditValue = resources.GetObject("picBad.EditValue")
        Me.picBad.Location = New System.Drawing.Point(376, -3)
        Me.picBad.Name = "picBad"
        Me.picBad.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picBad.Properties.Appearance.Options.UseBackColor = True
        Me.picBad.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picBad.Properties.ZoomAccelerationFactor = 1.0R
        Me.picBad.Size = New System.Drawing.Size(39, 39)
        Me.picBad.TabIndex = 23
        Me.picBad.Visible = False
        '
        'picGood
        '
        Me.picGood.EditValue = resources.GetObject("picGood.EditValue")
        Me.picGood.Location = New System.Drawing.Point(331, -3)
        Me.picGood.Name = "picGood"
        Me.picGood.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picGood.Properties.Appearance.Options.UseBackColor = True
        Me.picGood.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picGood.Properties.ZoomAccelerationFactor = 1.0R
        Me.picGood.Size = New System.Drawing.Size(39, 39)
        Me.picGood.TabIndex = 24
        Me.picGood.Visible = False
        '
        'picLicenseStatus
        '
        Me.picLicenseStatus.EditValue = resources.GetObject("picLicenseStatus.EditValue")
        Me.picLicenseStatus.Location = New System.Drawing.Point(26, 65)
        Me.picLicenseStatus.Name = "picLicenseStatus"
        Me.picLicenseStatus.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picLicenseStatus.Properties.Appearance.Options.UseBackColor = True
        Me.picLicenseStatus.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picLicenseStatus.Properties.ZoomAccelerationFactor = 1.0R
        Me.picLicenseStatus.Size = New System.Drawing.Size(39, 39)
        Me.picLicenseStatus.TabIndex = 25
        '
        'cmdRequestTrial
        '
        Me.cmdRequestTrial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRequestTrial.Enabled = False
        Me.cmdRequestTrial.Location = New System.Drawing.Point(12, 198)
        Me.cmdRequestTrial.Name = "cmdRequestTrial"
        Me.cmdRequestTrial.Size = New System.Drawing.Size(122, 28)
        Me.cmdRequestTrial.TabIndex = 26
        Me.cmdRequestTrial.Text = "&Request Trial Unlock"
        Me.cmdRequestTrial.Visible = False
        '
        'lblLicenseType
        '
        Me.lblLicenseType.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLicenseType.Location = New System.Drawing.Point(117, 112)
        Me.lblLicenseType.Name = "lblLicenseType"
        Me.lblLicenseType.Size = New System.Drawing.Size(190, 13)
        Me.lblLicenseType.TabIndex = 27
        Me.lblLicenseType.Visible = False
        '
        'lblLicenseTypeLabel
        '
        Me.lblLicenseTypeLabel.Location = New System.Drawing.Point(26, 112)
        Me.lblLicenseTypeLabel.Name = "lblLicenseTypeLabel"
        Me.lblLicenseTypeLabel.Size = New System.Drawing.Size(66, 13)
        Me.lblLicenseTypeLabel.TabIndex = 28
        Me.lblLicenseTypeLabel.Text = "License Type:"
        Me.lblLicenseTypeLabel.Visible = False
        '
        'PurchaseButton
        '
        Me.PurchaseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PurchaseButton.Image = CType(resources.GetObject("PurchaseButton.Image"), System.Drawing.Image)
        Me.PurchaseButton.Location = New System.Drawing.Point(12, 198)
        Me.PurchaseButton.Name = "PurchaseButton"
        Me.PurchaseButton.Size = New System.Drawing.Size(122, 28)
        Me.PurchaseButton.TabIndex = 29
        Me.PurchaseButton.Text = "&Subscribe"
        '
        'frmShowLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 238)
        Me.Controls.Add(Me.PurchaseButton)
        Me.Controls.Add(Me.lblLicenseTypeLabel)
        Me.Controls.Add(Me.lblLicenseType)
        Me.Controls.Add(Me.cmdRequestTrial)
        Me.Controls.Add(Me.picLicenseStatus)
        Me.Controls.Add(Me.picBad)
        Me.Controls.Add(Me.picGood)
        Me.Controls.Add(Me.lblSerialNumber)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.lblLicenseExpiry)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.lblLicensedTo)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.cmdLoadLicense)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LicenseStatusText)
        Me.Controls.Add(Me.LicenceStatusColor)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShowLicense"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "License"
        CType(Me.picBad.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGood.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLicenseStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LicenceStatusColor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LicenseStatusText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLoadLicense As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLicensedTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLicenseExpiry As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblSerialNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents picBad As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picGood As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picLicenseStatus As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents cmdRequestTrial As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblLicenseType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLicenseTypeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PurchaseButton As DevExpress.XtraEditors.SimpleButton
End Class
