<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowLicence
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowLicence))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LicenceStatusColor = New DevExpress.XtraEditors.LabelControl()
        Me.LicenceStatusText = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdLoadLicence = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblLicensedTo = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblLicenceExpiry = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.lblSerialNumber = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.picLicenceStatus = New DevExpress.XtraEditors.PictureEdit()
        Me.picBad = New DevExpress.XtraEditors.PictureEdit()
        Me.picGood = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.picLicenceStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGood.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Location = New System.Drawing.Point(26, 23)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(82, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Licence Status"
        '
        'LicenceStatusColor
        '
        Me.LicenceStatusColor.Appearance.BackColor = System.Drawing.Color.Red
        Me.LicenceStatusColor.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LicenceStatusColor.Location = New System.Drawing.Point(306, 12)
        Me.LicenceStatusColor.Name = "LicenceStatusColor"
        Me.LicenceStatusColor.Size = New System.Drawing.Size(13, 13)
        Me.LicenceStatusColor.TabIndex = 1
        Me.LicenceStatusColor.Visible = False
        '
        'LicenceStatusText
        '
        Me.LicenceStatusText.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LicenceStatusText.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LicenceStatusText.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LicenceStatusText.Location = New System.Drawing.Point(86, 49)
        Me.LicenceStatusText.Name = "LicenceStatusText"
        Me.LicenceStatusText.Size = New System.Drawing.Size(305, 66)
        Me.LicenceStatusText.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.BackColor = System.Drawing.Color.Black
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(26, 42)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(365, 1)
        Me.LabelControl2.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(306, 199)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 28)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&OK"
        '
        'cmdLoadLicence
        '
        Me.cmdLoadLicence.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLoadLicence.Location = New System.Drawing.Point(178, 199)
        Me.cmdLoadLicence.Name = "cmdLoadLicence"
        Me.cmdLoadLicence.Size = New System.Drawing.Size(122, 28)
        Me.cmdLoadLicence.TabIndex = 2
        Me.cmdLoadLicence.Text = "&Load Licence"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(26, 131)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl3.TabIndex = 14
        Me.LabelControl3.Text = "Licenced To:"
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
        Me.LabelControl5.Text = "Licence Expires:"
        '
        'lblLicenceExpiry
        '
        Me.lblLicenceExpiry.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLicenceExpiry.Location = New System.Drawing.Point(117, 170)
        Me.lblLicenceExpiry.Name = "lblLicenceExpiry"
        Me.lblLicenceExpiry.Size = New System.Drawing.Size(274, 13)
        Me.lblLicenceExpiry.TabIndex = 17
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.Location = New System.Drawing.Point(50, 199)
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
        'picLicenceStatus
        '
        Me.picLicenceStatus.EditValue = CType(resources.GetObject("picLicenceStatus.EditValue"), Object)
        Me.picLicenceStatus.Location = New System.Drawing.Point(26, 62)
        Me.picLicenceStatus.Name = "picLicenceStatus"
        Me.picLicenceStatus.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picLicenceStatus.Properties.Appearance.Options.UseBackColor = True
        Me.picLicenceStatus.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picLicenceStatus.Size = New System.Drawing.Size(39, 39)
        Me.picLicenceStatus.TabIndex = 20
        '
        'picBad
        '
        Me.picBad.EditValue = CType(resources.GetObject("picBad.EditValue"), Object)
        Me.picBad.Location = New System.Drawing.Point(375, -3)
        Me.picBad.Name = "picBad"
        Me.picBad.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picBad.Properties.Appearance.Options.UseBackColor = True
        Me.picBad.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picBad.Size = New System.Drawing.Size(39, 39)
        Me.picBad.TabIndex = 18
        Me.picBad.Visible = False
        '
        'picGood
        '
        Me.picGood.EditValue = CType(resources.GetObject("picGood.EditValue"), Object)
        Me.picGood.Location = New System.Drawing.Point(330, -3)
        Me.picGood.Name = "picGood"
        Me.picGood.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picGood.Properties.Appearance.Options.UseBackColor = True
        Me.picGood.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picGood.Size = New System.Drawing.Size(39, 39)
        Me.picGood.TabIndex = 19
        Me.picGood.Visible = False
        '
        'frmShowLicence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 239)
        Me.Controls.Add(Me.lblSerialNumber)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.picLicenceStatus)
        Me.Controls.Add(Me.picBad)
        Me.Controls.Add(Me.picGood)
        Me.Controls.Add(Me.lblLicenceExpiry)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.lblLicensedTo)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.cmdLoadLicence)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LicenceStatusText)
        Me.Controls.Add(Me.LicenceStatusColor)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShowLicence"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Licence"
        CType(Me.picLicenceStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBad.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGood.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LicenceStatusColor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LicenceStatusText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLoadLicence As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLicensedTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLicenceExpiry As DevExpress.XtraEditors.LabelControl
    Friend WithEvents picBad As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picGood As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picLicenceStatus As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblSerialNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
End Class
