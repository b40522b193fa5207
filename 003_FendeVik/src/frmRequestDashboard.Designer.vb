<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRequestDashboard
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
		Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
		Me.cmdSendRequest = New DevExpress.XtraEditors.SimpleButton()
		Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
		Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
		Me.txtDashboardTitle = New DevExpress.XtraEditors.TextEdit()
		Me.memoAdditionalDetails = New DevExpress.XtraEditors.MemoEdit()
		Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
		Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
		Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
		Me.txtDashboardDescription = New DevExpress.XtraEditors.TextEdit()
		Me.txtContactNumber = New DevExpress.XtraEditors.TextEdit()
		Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
		Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
		Me.txtContactName = New DevExpress.XtraEditors.TextEdit()
		Me.txtContactEmail = New DevExpress.XtraEditors.TextEdit()
		Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
		CType(Me.txtDashboardTitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.memoAdditionalDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtDashboardDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtContactNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtContactName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtContactEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.Location = New System.Drawing.Point(362, 383)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(98, 28)
		Me.cmdCancel.TabIndex = 7
		Me.cmdCancel.Text = "&Cancel"
		'
		'cmdSendRequest
		'
		Me.cmdSendRequest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSendRequest.Location = New System.Drawing.Point(466, 383)
		Me.cmdSendRequest.Name = "cmdSendRequest"
		Me.cmdSendRequest.Size = New System.Drawing.Size(98, 28)
		Me.cmdSendRequest.TabIndex = 6
		Me.cmdSendRequest.Text = "&Send Request"
		'
		'LabelControl5
		'
		Me.LabelControl5.Location = New System.Drawing.Point(16, 176)
		Me.LabelControl5.Name = "LabelControl5"
		Me.LabelControl5.Size = New System.Drawing.Size(129, 13)
		Me.LabelControl5.TabIndex = 21
		Me.LabelControl5.Text = "Suggested Dashboard Title"
		'
		'LabelControl1
		'
		Me.LabelControl1.Enabled = False
		Me.LabelControl1.Location = New System.Drawing.Point(16, 282)
		Me.LabelControl1.Name = "LabelControl1"
		Me.LabelControl1.Size = New System.Drawing.Size(75, 13)
		Me.LabelControl1.TabIndex = 20
		Me.LabelControl1.Text = "Dashboard Title"
		Me.LabelControl1.Visible = False
		'
		'txtDashboardTitle
		'
		Me.txtDashboardTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtDashboardTitle.Enabled = False
		Me.txtDashboardTitle.Location = New System.Drawing.Point(16, 301)
		Me.txtDashboardTitle.Name = "txtDashboardTitle"
		Me.txtDashboardTitle.Size = New System.Drawing.Size(83, 20)
		Me.txtDashboardTitle.TabIndex = 3
		Me.txtDashboardTitle.Visible = False
		'
		'memoAdditionalDetails
		'
		Me.memoAdditionalDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.memoAdditionalDetails.Location = New System.Drawing.Point(155, 199)
		Me.memoAdditionalDetails.Name = "memoAdditionalDetails"
		Me.memoAdditionalDetails.Size = New System.Drawing.Size(409, 169)
		Me.memoAdditionalDetails.TabIndex = 5
		'
		'LabelControl2
		'
		Me.LabelControl2.Location = New System.Drawing.Point(16, 202)
		Me.LabelControl2.Name = "LabelControl2"
		Me.LabelControl2.Size = New System.Drawing.Size(82, 13)
		Me.LabelControl2.TabIndex = 23
		Me.LabelControl2.Text = "Additional Details"
		'
		'LabelControl3
		'
		Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
		Me.LabelControl3.Location = New System.Drawing.Point(17, 19)
		Me.LabelControl3.Name = "LabelControl3"
		Me.LabelControl3.Size = New System.Drawing.Size(507, 13)
		Me.LabelControl3.TabIndex = 24
		Me.LabelControl3.Text = "This form can be used to request a dashboard if it is not currently available."
		'
		'LabelControl4
		'
		Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
		Me.LabelControl4.Location = New System.Drawing.Point(16, 49)
		Me.LabelControl4.Name = "LabelControl4"
		Me.LabelControl4.Size = New System.Drawing.Size(507, 13)
		Me.LabelControl4.TabIndex = 25
		Me.LabelControl4.Text = "Your business partner will be notified of this request, and you will be contacted" & _
	" for further information"
		'
		'txtDashboardDescription
		'
		Me.txtDashboardDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtDashboardDescription.Location = New System.Drawing.Point(155, 173)
		Me.txtDashboardDescription.Name = "txtDashboardDescription"
		Me.txtDashboardDescription.Size = New System.Drawing.Size(409, 20)
		Me.txtDashboardDescription.TabIndex = 4
		'
		'txtContactNumber
		'
		Me.txtContactNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtContactNumber.Location = New System.Drawing.Point(155, 121)
		Me.txtContactNumber.Name = "txtContactNumber"
		Me.txtContactNumber.Size = New System.Drawing.Size(409, 20)
		Me.txtContactNumber.TabIndex = 1
		'
		'LabelControl6
		'
		Me.LabelControl6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.LabelControl6.Location = New System.Drawing.Point(16, 124)
		Me.LabelControl6.Name = "LabelControl6"
		Me.LabelControl6.Size = New System.Drawing.Size(111, 13)
		Me.LabelControl6.TabIndex = 29
		Me.LabelControl6.Text = "Contact Phone Number"
		'
		'LabelControl7
		'
		Me.LabelControl7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.LabelControl7.Location = New System.Drawing.Point(16, 98)
		Me.LabelControl7.Name = "LabelControl7"
		Me.LabelControl7.Size = New System.Drawing.Size(68, 13)
		Me.LabelControl7.TabIndex = 28
		Me.LabelControl7.Text = "Contact Name"
		'
		'txtContactName
		'
		Me.txtContactName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtContactName.Location = New System.Drawing.Point(155, 95)
		Me.txtContactName.Name = "txtContactName"
		Me.txtContactName.Size = New System.Drawing.Size(409, 20)
		Me.txtContactName.TabIndex = 0
		'
		'txtContactEmail
		'
		Me.txtContactEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtContactEmail.Location = New System.Drawing.Point(155, 147)
		Me.txtContactEmail.Name = "txtContactEmail"
		Me.txtContactEmail.Size = New System.Drawing.Size(409, 20)
		Me.txtContactEmail.TabIndex = 2
		'
		'LabelControl8
		'
		Me.LabelControl8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.LabelControl8.Location = New System.Drawing.Point(16, 150)
		Me.LabelControl8.Name = "LabelControl8"
		Me.LabelControl8.Size = New System.Drawing.Size(65, 13)
		Me.LabelControl8.TabIndex = 31
		Me.LabelControl8.Text = "Contact Email"
		'
		'frmRequestDashboard
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(585, 423)
		Me.Controls.Add(Me.txtContactEmail)
		Me.Controls.Add(Me.LabelControl8)
		Me.Controls.Add(Me.txtContactNumber)
		Me.Controls.Add(Me.LabelControl6)
		Me.Controls.Add(Me.LabelControl7)
		Me.Controls.Add(Me.txtContactName)
		Me.Controls.Add(Me.txtDashboardDescription)
		Me.Controls.Add(Me.LabelControl4)
		Me.Controls.Add(Me.LabelControl3)
		Me.Controls.Add(Me.LabelControl2)
		Me.Controls.Add(Me.memoAdditionalDetails)
		Me.Controls.Add(Me.LabelControl5)
		Me.Controls.Add(Me.LabelControl1)
		Me.Controls.Add(Me.txtDashboardTitle)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSendRequest)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(550, 450)
		Me.Name = "frmRequestDashboard"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Request Dashboard"
		CType(Me.txtDashboardTitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.memoAdditionalDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtDashboardDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtContactNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtContactName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtContactEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSendRequest As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDashboardTitle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents memoAdditionalDetails As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDashboardDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtContactNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtContactName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtContactEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
End Class
