<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDashboardViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDashboardViewer))
        Me.DashboardViewer1 = New DevExpress.DashboardWin.DashboardViewer()
        Me.chkAutoRefresh = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRefreshTime = New DevExpress.XtraEditors.TextEdit()
        Me.components = New System.ComponentModel.Container()
        Me.timerRefresh = New System.Windows.Forms.Timer(Me.components)
        CType(Me.DashboardViewer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAutoRefresh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRefreshTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DashboardViewer1
        '
        Me.DashboardViewer1.AllowPrintDashboardItems = True
        Me.DashboardViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DashboardViewer1.ImageExportOptions.ExportFilters = True
        Me.DashboardViewer1.Location = New System.Drawing.Point(0, 0)
        Me.DashboardViewer1.Name = "DashboardViewer1"
        Me.DashboardViewer1.PdfExportOptions.DashboardStatePosition = DevExpress.DashboardCommon.DashboardStateExportPosition.Excluded
        Me.DashboardViewer1.PdfExportOptions.ExportFilters = True
        Me.DashboardViewer1.PrintPreviewOptions.DashboardStatePosition = DevExpress.DashboardCommon.DashboardStateExportPosition.Excluded
        Me.DashboardViewer1.PrintPreviewOptions.ExportFilters = True
        Me.DashboardViewer1.Size = New System.Drawing.Size(868, 603)
        Me.DashboardViewer1.TabIndex = 0
        '
        'chkAutoRefresh
        '
        Me.chkAutoRefresh.Location = New System.Drawing.Point(12, 9)
        Me.chkAutoRefresh.Name = "chkAutoRefresh"
        Me.chkAutoRefresh.Properties.Caption = "Auto Refresh Every"
        Me.chkAutoRefresh.Size = New System.Drawing.Size(128, 19)
        Me.chkAutoRefresh.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(183, 11)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Minute(s)"
        '
        'txtRefreshTime
        '
        Me.txtRefreshTime.EditValue = "1"
        Me.txtRefreshTime.Location = New System.Drawing.Point(134, 8)
        Me.txtRefreshTime.Name = "txtRefreshTime"
        Me.txtRefreshTime.Size = New System.Drawing.Size(43, 20)
        Me.txtRefreshTime.TabIndex = 4
        '
        'frmDashboardViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 603)
        Me.Controls.Add(Me.txtRefreshTime)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.chkAutoRefresh)
        Me.Controls.Add(Me.DashboardViewer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDashboardViewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dashboard Viewer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DashboardViewer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutoRefresh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRefreshTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DashboardViewer1 As DevExpress.DashboardWin.DashboardViewer
    Friend WithEvents chkAutoRefresh As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRefreshTime As DevExpress.XtraEditors.TextEdit
    Friend WithEvents timerRefresh As System.Windows.Forms.Timer
End Class
