<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuy
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuy))
        Me.panBrowser = New System.Windows.Forms.Panel()
        Me.BuyWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.panBrowser.SuspendLayout()
        Me.SuspendLayout()
        '
        'panBrowser
        '
        Me.panBrowser.Controls.Add(Me.BuyWebBrowser)
        Me.panBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panBrowser.Location = New System.Drawing.Point(0, 0)
        Me.panBrowser.Name = "panBrowser"
        Me.panBrowser.Size = New System.Drawing.Size(1084, 751)
        Me.panBrowser.TabIndex = 0
        '
        'BuyWebBrowser
        '
        Me.BuyWebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BuyWebBrowser.Location = New System.Drawing.Point(0, 0)
        Me.BuyWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.BuyWebBrowser.Name = "BuyWebBrowser"
        Me.BuyWebBrowser.Size = New System.Drawing.Size(1084, 751)
        Me.BuyWebBrowser.TabIndex = 0
        '
        'frmBuy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 751)
        Me.Controls.Add(Me.panBrowser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1100, 790)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1100, 790)
        Me.Name = "frmBuy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Subscribe"
        Me.panBrowser.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panBrowser As System.Windows.Forms.Panel
    Friend WithEvents BuyWebBrowser As System.Windows.Forms.WebBrowser
End Class
