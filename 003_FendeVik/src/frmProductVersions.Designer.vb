<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductVersions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProductVersions))
        Me.txtVersionString = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckEditCopyFrom = New DevExpress.XtraEditors.CheckEdit()
        Me.lueCopyFromVersion = New DevExpress.XtraEditors.LookUpEdit()
        CType(Me.txtVersionString.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditCopyFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueCopyFromVersion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtVersionString
        '
        Me.txtVersionString.Location = New System.Drawing.Point(12, 36)
        Me.txtVersionString.Name = "txtVersionString"
        Me.txtVersionString.Size = New System.Drawing.Size(203, 20)
        Me.txtVersionString.TabIndex = 34
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(13, 17)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(79, 13)
        Me.LabelControl2.TabIndex = 38
        Me.LabelControl2.Text = "Product Version:"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(14, 145)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(98, 28)
        Me.btnCancel.TabIndex = 35
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(118, 145)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 28)
        Me.btnOK.TabIndex = 36
        Me.btnOK.Text = "&OK"
        '
        'CheckEditCopyFrom
        '
        Me.CheckEditCopyFrom.Location = New System.Drawing.Point(12, 73)
        Me.CheckEditCopyFrom.Name = "CheckEditCopyFrom"
        Me.CheckEditCopyFrom.Properties.Caption = "Copy From"
        Me.CheckEditCopyFrom.Size = New System.Drawing.Size(75, 19)
        Me.CheckEditCopyFrom.TabIndex = 39
        '
        'lueCopyFromVersion
        '
        Me.lueCopyFromVersion.EditValue = ""
        Me.lueCopyFromVersion.Enabled = False
        Me.lueCopyFromVersion.Location = New System.Drawing.Point(14, 98)
        Me.lueCopyFromVersion.Name = "lueCopyFromVersion"
        Me.lueCopyFromVersion.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueCopyFromVersion.Size = New System.Drawing.Size(202, 20)
        Me.lueCopyFromVersion.TabIndex = 40
        '
        'frmProductVersions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(228, 185)
        Me.Controls.Add(Me.lueCopyFromVersion)
        Me.Controls.Add(Me.CheckEditCopyFrom)
        Me.Controls.Add(Me.txtVersionString)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProductVersions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Product Versions"
        CType(Me.txtVersionString.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditCopyFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueCopyFromVersion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtVersionString As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CheckEditCopyFrom As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lueCopyFromVersion As DevExpress.XtraEditors.LookUpEdit
End Class
