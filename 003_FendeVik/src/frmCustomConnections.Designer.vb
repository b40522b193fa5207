<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomConnections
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
        Me.gcCustomConnections = New DevExpress.XtraGrid.GridControl()
        Me.gvCustomConnections = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gridcolCustomDatabaseDashboardName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gridcolCustomDatabaseConnectionName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gridcolCustomDatabaseConnectionString = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAdd = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcCustomConnections, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvCustomConnections, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcCustomConnections
        '
        Me.gcCustomConnections.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcCustomConnections.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcCustomConnections.Location = New System.Drawing.Point(11, 11)
        Me.gcCustomConnections.MainView = Me.gvCustomConnections
        Me.gcCustomConnections.Name = "gcCustomConnections"
        Me.gcCustomConnections.Size = New System.Drawing.Size(764, 483)
        Me.gcCustomConnections.TabIndex = 13
        Me.gcCustomConnections.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvCustomConnections})
        '
        'gvCustomConnections
        '
        Me.gvCustomConnections.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gridcolCustomDatabaseDashboardName, Me.gridcolCustomDatabaseConnectionName, Me.gridcolCustomDatabaseConnectionString})
        Me.gvCustomConnections.GridControl = Me.gcCustomConnections
        Me.gvCustomConnections.Name = "gvCustomConnections"
        Me.gvCustomConnections.OptionsBehavior.Editable = False
        Me.gvCustomConnections.OptionsBehavior.ReadOnly = True
        Me.gvCustomConnections.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'gridcolCustomDatabaseDashboardName
        '
        Me.gridcolCustomDatabaseDashboardName.Caption = "Dashboard Name"
        Me.gridcolCustomDatabaseDashboardName.FieldName = "DashboardName"
        Me.gridcolCustomDatabaseDashboardName.Name = "gridcolCustomDatabaseDashboardName"
        Me.gridcolCustomDatabaseDashboardName.Visible = True
        Me.gridcolCustomDatabaseDashboardName.VisibleIndex = 0
        '
        'gridcolCustomDatabaseConnectionName
        '
        Me.gridcolCustomDatabaseConnectionName.Caption = "Connection Name"
        Me.gridcolCustomDatabaseConnectionName.FieldName = "ConnectionName"
        Me.gridcolCustomDatabaseConnectionName.Name = "gridcolCustomDatabaseConnectionName"
        Me.gridcolCustomDatabaseConnectionName.Visible = True
        Me.gridcolCustomDatabaseConnectionName.VisibleIndex = 1
        '
        'gridcolCustomDatabaseConnectionString
        '
        Me.gridcolCustomDatabaseConnectionString.Caption = "Connection String"
        Me.gridcolCustomDatabaseConnectionString.FieldName = "ConnectionString"
        Me.gridcolCustomDatabaseConnectionString.Name = "gridcolCustomDatabaseConnectionString"
        Me.gridcolCustomDatabaseConnectionString.Visible = True
        Me.gridcolCustomDatabaseConnectionString.VisibleIndex = 2
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.Location = New System.Drawing.Point(786, 463)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(96, 31)
        Me.cmdExit.TabIndex = 12
        Me.cmdExit.Text = "E&xit"
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Location = New System.Drawing.Point(786, 85)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(96, 31)
        Me.cmdDelete.TabIndex = 11
        Me.cmdDelete.Text = "&Delete"
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.Location = New System.Drawing.Point(786, 48)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(96, 31)
        Me.cmdEdit.TabIndex = 10
        Me.cmdEdit.Text = "&Edit"
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.Location = New System.Drawing.Point(786, 11)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(96, 31)
        Me.cmdAdd.TabIndex = 9
        Me.cmdAdd.Text = "&Add"
        '
        'frmCustomConnections
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(893, 505)
        Me.Controls.Add(Me.gcCustomConnections)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdAdd)
        Me.Name = "frmCustomConnections"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Custom Database Connections"
        CType(Me.gcCustomConnections, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvCustomConnections, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcCustomConnections As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCustomConnections As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gridcolCustomDatabaseDashboardName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridcolCustomDatabaseConnectionName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridcolCustomDatabaseConnectionString As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAdd As DevExpress.XtraEditors.SimpleButton
End Class
