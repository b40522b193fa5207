Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraPrinting
Imports System.Windows.Forms
Imports LOCKDLL
Imports DevExpress.XtraGrid
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraEditors.Repository
Imports FendeVik.Snapshot.BO
Imports FendeVik.Snapshot.DAC
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.DashboardCommon
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.Tile

Partial Public Class frmMain
    Inherits RibbonForm

    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim GridLevelNode3 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode4 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode5 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        '
        'HomeDashboardViewer
        '
        Me.HomeDashboardViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomeDashboardViewer.ImageExportOptions.ExportFilters = True
        Me.HomeDashboardViewer.Location = New System.Drawing.Point(0, 0)
        Me.HomeDashboardViewer.Name = "HomeDashboardViewer"
        Me.HomeDashboardViewer.PdfExportOptions.DashboardStatePosition = CType(3, DevExpress.DashboardCommon.DashboardStateExportPosition)
        Me.HomeDashboardViewer.PdfExportOptions.ExportFilters = True
        Me.HomeDashboardViewer.PrintPreviewOptions.DashboardStatePosition = CType(3, DevExpress.DashboardCommon.DashboardStateExportPosition)
        Me.HomeDashboardViewer.PrintPreviewOptions.ExportFilters = True
        Me.HomeDashboardViewer.Size = New System.Drawing.Size(1486, 414)
        Me.HomeDashboardViewer.TabIndex = 7
        '
        'tabpageDashboards
        '
        Me.tabpageDashboards.Controls.Add(Me.gcDashboards)
        Me.tabpageDashboards.Controls.Add(Me.SplitterControl1)
        Me.tabpageDashboards.Controls.Add(Me.MemoEditCommonDashDescription)
        Me.tabpageDashboards.Name = "tabpageDashboards"
        Me.tabpageDashboards.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageDashboards.Text = "Dashboards"
        '
        'gcDashboards
        '
        Me.gcDashboards.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcDashboards.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode3.RelationName = "Level1"
        Me.gcDashboards.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode3})
        Me.gcDashboards.Location = New System.Drawing.Point(0, 0)
        Me.gcDashboards.MainView = Me.gridViewDashboards
        Me.gcDashboards.MenuManager = Me.ribbonControl1
        Me.gcDashboards.Name = "gcDashboards"
        Me.gcDashboards.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemHyperLinkEdit1, Me.RepositoryItemCheckEditDashboardFavorite, Me.RepositoryItemCheckEdit7})
        Me.gcDashboards.Size = New System.Drawing.Size(1486, 281)
        Me.gcDashboards.TabIndex = 0
        Me.gcDashboards.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewDashboards})
        '
        'gridViewDashboards
        '
        Me.gridViewDashboards.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcDashboardName, Me.gcDashboardDescription, Me.gcYoutube, Me.gcCategoryName, Me.gcDashboardFavorite, Me.GridColumnCommunityIsCompatible})
        Me.gridViewDashboards.GridControl = Me.gcDashboards
        Me.gridViewDashboards.GroupCount = 1
        Me.gridViewDashboards.Name = "gridViewDashboards"
        Me.gridViewDashboards.OptionsBehavior.Editable = False
        Me.gridViewDashboards.OptionsBehavior.ReadOnly = True
        Me.gridViewDashboards.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridViewDashboards.OptionsView.ShowDetailButtons = False
        Me.gridViewDashboards.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gridViewDashboards.OptionsView.ShowGroupedColumns = True
        Me.gridViewDashboards.OptionsView.ShowGroupPanel = False
        Me.gridViewDashboards.OptionsView.ShowIndicator = False
        Me.gridViewDashboards.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gcCategoryName, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gcDashboardName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'gcDashboardName
        '
        Me.gcDashboardName.Caption = "Name"
        Me.gcDashboardName.FieldName = "DashboardName"
        Me.gcDashboardName.Name = "gcDashboardName"
        Me.gcDashboardName.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.gcDashboardName.Visible = True
        Me.gcDashboardName.VisibleIndex = 0
        Me.gcDashboardName.Width = 270
        '
        'gcDashboardDescription
        '
        Me.gcDashboardDescription.Caption = "Description"
        Me.gcDashboardDescription.FieldName = "DashboardDescription"
        Me.gcDashboardDescription.Name = "gcDashboardDescription"
        Me.gcDashboardDescription.Visible = True
        Me.gcDashboardDescription.VisibleIndex = 1
        Me.gcDashboardDescription.Width = 882
        '
        'gcYoutube
        '
        Me.gcYoutube.Caption = "Youtube"
        Me.gcYoutube.ColumnEdit = Me.RepositoryItemHyperLinkEdit1
        Me.gcYoutube.FieldName = "DashboardYouTube"
        Me.gcYoutube.Name = "gcYoutube"
        Me.gcYoutube.Width = 215
        '
        'RepositoryItemHyperLinkEdit1
        '
        Me.RepositoryItemHyperLinkEdit1.AutoHeight = False
        Me.RepositoryItemHyperLinkEdit1.Name = "RepositoryItemHyperLinkEdit1"
        Me.RepositoryItemHyperLinkEdit1.ReadOnly = True
        Me.RepositoryItemHyperLinkEdit1.SingleClick = True
        Me.RepositoryItemHyperLinkEdit1.StartKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        '
        'gcCategoryName
        '
        Me.gcCategoryName.Caption = "Category"
        Me.gcCategoryName.FieldName = "CategoryName"
        Me.gcCategoryName.Name = "gcCategoryName"
        Me.gcCategoryName.OptionsColumn.ReadOnly = True
        Me.gcCategoryName.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.gcCategoryName.Visible = True
        Me.gcCategoryName.VisibleIndex = 2
        Me.gcCategoryName.Width = 262
        '
        'gcDashboardFavorite
        '
        Me.gcDashboardFavorite.Caption = "Favorite"
        Me.gcDashboardFavorite.ColumnEdit = Me.RepositoryItemCheckEditDashboardFavorite
        Me.gcDashboardFavorite.FieldName = "IsFavorite"
        Me.gcDashboardFavorite.Name = "gcDashboardFavorite"
        Me.gcDashboardFavorite.OptionsColumn.FixedWidth = True
        Me.gcDashboardFavorite.Visible = True
        Me.gcDashboardFavorite.VisibleIndex = 3
        Me.gcDashboardFavorite.Width = 65
        '
        'RepositoryItemCheckEditDashboardFavorite
        '
        Me.RepositoryItemCheckEditDashboardFavorite.AutoHeight = False
        Me.RepositoryItemCheckEditDashboardFavorite.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEditDashboardFavorite.ImageOptions.ImageChecked = CType(resources.GetObject("RepositoryItemCheckEditDashboardFavorite.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEditDashboardFavorite.Name = "RepositoryItemCheckEditDashboardFavorite"
        Me.RepositoryItemCheckEditDashboardFavorite.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'GridColumnCommunityIsCompatible
        '
        Me.GridColumnCommunityIsCompatible.Caption = "Is Compatible"
        Me.GridColumnCommunityIsCompatible.ColumnEdit = Me.RepositoryItemCheckEdit7
        Me.GridColumnCommunityIsCompatible.FieldName = "IsCompatibleWithBusinessSystemVersion"
        Me.GridColumnCommunityIsCompatible.Name = "GridColumnCommunityIsCompatible"
        '
        'RepositoryItemCheckEdit7
        '
        Me.RepositoryItemCheckEdit7.AutoHeight = False
        Me.RepositoryItemCheckEdit7.Name = "RepositoryItemCheckEdit7"
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl1.Location = New System.Drawing.Point(0, 281)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(1486, 5)
        Me.SplitterControl1.TabIndex = 2
        Me.SplitterControl1.TabStop = False
        '
        'MemoEditCommonDashDescription
        '
        Me.MemoEditCommonDashDescription.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MemoEditCommonDashDescription.Location = New System.Drawing.Point(0, 286)
        Me.MemoEditCommonDashDescription.MenuManager = Me.ribbonControl1
        Me.MemoEditCommonDashDescription.Name = "MemoEditCommonDashDescription"
        Me.MemoEditCommonDashDescription.Properties.ReadOnly = True
        Me.MemoEditCommonDashDescription.Size = New System.Drawing.Size(1486, 128)
        Me.MemoEditCommonDashDescription.TabIndex = 1
        '
        'tabpageCustomDashboards
        '
        Me.tabpageCustomDashboards.Controls.Add(Me.gcCustomDashboards)
        Me.tabpageCustomDashboards.Controls.Add(Me.SplitterControl2)
        Me.tabpageCustomDashboards.Controls.Add(Me.MemoEditCustomDashDescription)
        Me.tabpageCustomDashboards.Name = "tabpageCustomDashboards"
        Me.tabpageCustomDashboards.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageCustomDashboards.Text = "Custom Dashboards"
        '
        'gcCustomDashboards
        '
        Me.gcCustomDashboards.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcCustomDashboards.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcCustomDashboards.Location = New System.Drawing.Point(0, 0)
        Me.gcCustomDashboards.MainView = Me.gridviewCustomDashboards
        Me.gcCustomDashboards.MenuManager = Me.ribbonControl1
        Me.gcCustomDashboards.Name = "gcCustomDashboards"
        Me.gcCustomDashboards.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemHyperLinkEdit3, Me.RepositoryItemCheckEditCustomDashboardFavorite, Me.RepositoryItemCheckEdit5, Me.RepositoryItemCheckEdit8})
        Me.gcCustomDashboards.Size = New System.Drawing.Size(1486, 284)
        Me.gcCustomDashboards.TabIndex = 1
        Me.gcCustomDashboards.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridviewCustomDashboards})
        '
        'gridviewCustomDashboards
        '
        Me.gridviewCustomDashboards.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.gcCustomDashboardFavorite, Me.GridColumn22, Me.GridColumnCustomIsCompatible})
        Me.gridviewCustomDashboards.GridControl = Me.gcCustomDashboards
        Me.gridviewCustomDashboards.GroupCount = 1
        Me.gridviewCustomDashboards.Name = "gridviewCustomDashboards"
        Me.gridviewCustomDashboards.OptionsBehavior.Editable = False
        Me.gridviewCustomDashboards.OptionsBehavior.ReadOnly = True
        Me.gridviewCustomDashboards.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridviewCustomDashboards.OptionsView.ShowDetailButtons = False
        Me.gridviewCustomDashboards.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gridviewCustomDashboards.OptionsView.ShowGroupedColumns = True
        Me.gridviewCustomDashboards.OptionsView.ShowGroupPanel = False
        Me.gridviewCustomDashboards.OptionsView.ShowIndicator = False
        Me.gridviewCustomDashboards.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn4, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn1, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Name"
        Me.GridColumn1.FieldName = "DashboardName"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 262
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Description"
        Me.GridColumn2.FieldName = "DashboardDescription"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 853
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Youtube"
        Me.GridColumn3.ColumnEdit = Me.RepositoryItemHyperLinkEdit3
        Me.GridColumn3.FieldName = "DashboardYouTube"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Width = 215
        '
        'RepositoryItemHyperLinkEdit3
        '
        Me.RepositoryItemHyperLinkEdit3.AutoHeight = False
        Me.RepositoryItemHyperLinkEdit3.Name = "RepositoryItemHyperLinkEdit3"
        Me.RepositoryItemHyperLinkEdit3.ReadOnly = True
        Me.RepositoryItemHyperLinkEdit3.SingleClick = True
        Me.RepositoryItemHyperLinkEdit3.StartKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Category"
        Me.GridColumn4.FieldName = "CategoryName"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.ReadOnly = True
        Me.GridColumn4.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        Me.GridColumn4.Width = 235
        '
        'gcCustomDashboardFavorite
        '
        Me.gcCustomDashboardFavorite.Caption = "Favorite"
        Me.gcCustomDashboardFavorite.ColumnEdit = Me.RepositoryItemCheckEditCustomDashboardFavorite
        Me.gcCustomDashboardFavorite.FieldName = "IsFavorite"
        Me.gcCustomDashboardFavorite.Name = "gcCustomDashboardFavorite"
        Me.gcCustomDashboardFavorite.OptionsColumn.FixedWidth = True
        Me.gcCustomDashboardFavorite.Visible = True
        Me.gcCustomDashboardFavorite.VisibleIndex = 3
        Me.gcCustomDashboardFavorite.Width = 65
        '
        'RepositoryItemCheckEditCustomDashboardFavorite
        '
        Me.RepositoryItemCheckEditCustomDashboardFavorite.AutoHeight = False
        Me.RepositoryItemCheckEditCustomDashboardFavorite.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEditCustomDashboardFavorite.ImageOptions.ImageChecked = CType(resources.GetObject("RepositoryItemCheckEditCustomDashboardFavorite.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEditCustomDashboardFavorite.Name = "RepositoryItemCheckEditCustomDashboardFavorite"
        Me.RepositoryItemCheckEditCustomDashboardFavorite.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Need To Migrate"
        Me.GridColumn22.ColumnEdit = Me.RepositoryItemCheckEdit5
        Me.GridColumn22.FieldName = "Migrate"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 4
        '
        'RepositoryItemCheckEdit5
        '
        Me.RepositoryItemCheckEdit5.AutoHeight = False
        Me.RepositoryItemCheckEdit5.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit5.ImageOptions.ImageChecked = CType(resources.GetObject("RepositoryItemCheckEdit5.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEdit5.Name = "RepositoryItemCheckEdit5"
        Me.RepositoryItemCheckEdit5.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'GridColumnCustomIsCompatible
        '
        Me.GridColumnCustomIsCompatible.Caption = "Is Compatible"
        Me.GridColumnCustomIsCompatible.ColumnEdit = Me.RepositoryItemCheckEdit8
        Me.GridColumnCustomIsCompatible.FieldName = "IsCompatibleWithBusinessSystemVersion"
        Me.GridColumnCustomIsCompatible.Name = "GridColumnCustomIsCompatible"
        '
        'RepositoryItemCheckEdit8
        '
        Me.RepositoryItemCheckEdit8.AutoHeight = False
        Me.RepositoryItemCheckEdit8.Name = "RepositoryItemCheckEdit8"
        '
        'SplitterControl2
        '
        Me.SplitterControl2.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitterControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl2.Location = New System.Drawing.Point(0, 284)
        Me.SplitterControl2.Name = "SplitterControl2"
        Me.SplitterControl2.Size = New System.Drawing.Size(1486, 5)
        Me.SplitterControl2.TabIndex = 4
        Me.SplitterControl2.TabStop = False
        '
        'MemoEditCustomDashDescription
        '
        Me.MemoEditCustomDashDescription.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MemoEditCustomDashDescription.Location = New System.Drawing.Point(0, 289)
        Me.MemoEditCustomDashDescription.MenuManager = Me.ribbonControl1
        Me.MemoEditCustomDashDescription.Name = "MemoEditCustomDashDescription"
        Me.MemoEditCustomDashDescription.Properties.ReadOnly = True
        Me.MemoEditCustomDashDescription.Size = New System.Drawing.Size(1486, 125)
        Me.MemoEditCustomDashDescription.TabIndex = 3
        '
        'tabpageFavoriteDashboards
        '
        Me.tabpageFavoriteDashboards.Controls.Add(Me.gcFavoriteDashboards)
        Me.tabpageFavoriteDashboards.Controls.Add(Me.SplitterControl3)
        Me.tabpageFavoriteDashboards.Controls.Add(Me.MemoEditFavoriteDashDescription)
        Me.tabpageFavoriteDashboards.Name = "tabpageFavoriteDashboards"
        Me.tabpageFavoriteDashboards.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageFavoriteDashboards.Text = "Favorite Dashboards"
        '
        'gcFavoriteDashboards
        '
        Me.gcFavoriteDashboards.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcFavoriteDashboards.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFavoriteDashboards.Location = New System.Drawing.Point(0, 0)
        Me.gcFavoriteDashboards.MainView = Me.gvFavoriteDashboards
        Me.gcFavoriteDashboards.MenuManager = Me.ribbonControl1
        Me.gcFavoriteDashboards.Name = "gcFavoriteDashboards"
        Me.gcFavoriteDashboards.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemHyperLinkEdit5, Me.RepositoryItemCheckEdit1})
        Me.gcFavoriteDashboards.Size = New System.Drawing.Size(1486, 321)
        Me.gcFavoriteDashboards.TabIndex = 1
        Me.gcFavoriteDashboards.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFavoriteDashboards})
        '
        'gvFavoriteDashboards
        '
        Me.gvFavoriteDashboards.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12})
        Me.gvFavoriteDashboards.GridControl = Me.gcFavoriteDashboards
        Me.gvFavoriteDashboards.GroupCount = 1
        Me.gvFavoriteDashboards.Name = "gvFavoriteDashboards"
        Me.gvFavoriteDashboards.OptionsBehavior.AutoExpandAllGroups = True
        Me.gvFavoriteDashboards.OptionsBehavior.Editable = False
        Me.gvFavoriteDashboards.OptionsBehavior.ReadOnly = True
        Me.gvFavoriteDashboards.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvFavoriteDashboards.OptionsView.ShowDetailButtons = False
        Me.gvFavoriteDashboards.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvFavoriteDashboards.OptionsView.ShowGroupedColumns = True
        Me.gvFavoriteDashboards.OptionsView.ShowGroupPanel = False
        Me.gvFavoriteDashboards.OptionsView.ShowIndicator = False
        Me.gvFavoriteDashboards.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn11, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn8, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Name"
        Me.GridColumn8.FieldName = "DashboardName"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        Me.GridColumn8.Width = 270
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Description"
        Me.GridColumn9.FieldName = "DashboardDescription"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        Me.GridColumn9.Width = 882
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Youtube"
        Me.GridColumn10.ColumnEdit = Me.RepositoryItemHyperLinkEdit5
        Me.GridColumn10.FieldName = "DashboardYouTube"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Width = 215
        '
        'RepositoryItemHyperLinkEdit5
        '
        Me.RepositoryItemHyperLinkEdit5.AutoHeight = False
        Me.RepositoryItemHyperLinkEdit5.Name = "RepositoryItemHyperLinkEdit5"
        Me.RepositoryItemHyperLinkEdit5.ReadOnly = True
        Me.RepositoryItemHyperLinkEdit5.SingleClick = True
        Me.RepositoryItemHyperLinkEdit5.StartKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Category"
        Me.GridColumn11.FieldName = "CategoryName"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.ReadOnly = True
        Me.GridColumn11.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 2
        Me.GridColumn11.Width = 262
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Favorite"
        Me.GridColumn12.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn12.FieldName = "IsFavorite"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.FixedWidth = True
        Me.GridColumn12.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 3
        Me.GridColumn12.Width = 65
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit1.ImageOptions.ImageChecked = CType(resources.GetObject("RepositoryItemCheckEdit1.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'SplitterControl3
        '
        Me.SplitterControl3.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitterControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl3.Location = New System.Drawing.Point(0, 321)
        Me.SplitterControl3.Name = "SplitterControl3"
        Me.SplitterControl3.Size = New System.Drawing.Size(1486, 5)
        Me.SplitterControl3.TabIndex = 6
        Me.SplitterControl3.TabStop = False
        '
        'MemoEditFavoriteDashDescription
        '
        Me.MemoEditFavoriteDashDescription.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MemoEditFavoriteDashDescription.Location = New System.Drawing.Point(0, 326)
        Me.MemoEditFavoriteDashDescription.MenuManager = Me.ribbonControl1
        Me.MemoEditFavoriteDashDescription.Name = "MemoEditFavoriteDashDescription"
        Me.MemoEditFavoriteDashDescription.Properties.ReadOnly = True
        Me.MemoEditFavoriteDashDescription.Size = New System.Drawing.Size(1486, 88)
        Me.MemoEditFavoriteDashDescription.TabIndex = 5
        '
        'tabpageReports
        '
        Me.tabpageReports.Controls.Add(Me.gcReports)
        Me.tabpageReports.Name = "tabpageReports"
        Me.tabpageReports.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageReports.Text = "Reports"
        '
        'gcReports
        '
        Me.gcReports.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcReports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcReports.Location = New System.Drawing.Point(0, 0)
        Me.gcReports.MainView = Me.gridViewReports
        Me.gcReports.MenuManager = Me.ribbonControl1
        Me.gcReports.Name = "gcReports"
        Me.gcReports.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemHyperLinkEdit2, Me.RepositoryItemCheckEdit2})
        Me.gcReports.Size = New System.Drawing.Size(1486, 414)
        Me.gcReports.TabIndex = 0
        Me.gcReports.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewReports})
        '
        'gridViewReports
        '
        Me.gridViewReports.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcReportName, Me.gcReportDescription, Me.gcReportYoutube, Me.GridColumn13, Me.GridColumn14})
        Me.gridViewReports.GridControl = Me.gcReports
        Me.gridViewReports.GroupCount = 1
        Me.gridViewReports.Name = "gridViewReports"
        Me.gridViewReports.OptionsBehavior.AutoExpandAllGroups = True
        Me.gridViewReports.OptionsBehavior.Editable = False
        Me.gridViewReports.OptionsBehavior.ReadOnly = True
        Me.gridViewReports.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridViewReports.OptionsView.ShowGroupedColumns = True
        Me.gridViewReports.OptionsView.ShowGroupPanel = False
        Me.gridViewReports.OptionsView.ShowIndicator = False
        Me.gridViewReports.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn13, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gcReportName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'gcReportName
        '
        Me.gcReportName.Caption = "Name"
        Me.gcReportName.FieldName = "ReportName"
        Me.gcReportName.Name = "gcReportName"
        Me.gcReportName.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.gcReportName.Visible = True
        Me.gcReportName.VisibleIndex = 0
        Me.gcReportName.Width = 176
        '
        'gcReportDescription
        '
        Me.gcReportDescription.Caption = "Description"
        Me.gcReportDescription.FieldName = "ReportDescription"
        Me.gcReportDescription.Name = "gcReportDescription"
        Me.gcReportDescription.Visible = True
        Me.gcReportDescription.VisibleIndex = 1
        Me.gcReportDescription.Width = 807
        '
        'gcReportYoutube
        '
        Me.gcReportYoutube.Caption = "Youtube"
        Me.gcReportYoutube.ColumnEdit = Me.RepositoryItemHyperLinkEdit2
        Me.gcReportYoutube.FieldName = "ReportYoutube"
        Me.gcReportYoutube.Name = "gcReportYoutube"
        '
        'RepositoryItemHyperLinkEdit2
        '
        Me.RepositoryItemHyperLinkEdit2.AutoHeight = False
        Me.RepositoryItemHyperLinkEdit2.Name = "RepositoryItemHyperLinkEdit2"
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Category"
        Me.GridColumn13.FieldName = "CategoryName"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 2
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Favorite"
        Me.GridColumn14.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.GridColumn14.FieldName = "IsFavorite"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 3
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit2.ImageOptions.ImageChecked = CType(resources.GetObject("RepositoryItemCheckEdit2.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        Me.RepositoryItemCheckEdit2.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'tabpageCustomReports
        '
        Me.tabpageCustomReports.Controls.Add(Me.gcCustomReports)
        Me.tabpageCustomReports.Name = "tabpageCustomReports"
        Me.tabpageCustomReports.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageCustomReports.Text = "Custom Reports"
        '
        'gcCustomReports
        '
        Me.gcCustomReports.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcCustomReports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcCustomReports.Location = New System.Drawing.Point(0, 0)
        Me.gcCustomReports.MainView = Me.gridviewCustomReports
        Me.gcCustomReports.MenuManager = Me.ribbonControl1
        Me.gcCustomReports.Name = "gcCustomReports"
        Me.gcCustomReports.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemHyperLinkEdit4, Me.RepositoryItemCheckEdit4})
        Me.gcCustomReports.Size = New System.Drawing.Size(1486, 414)
        Me.gcCustomReports.TabIndex = 1
        Me.gcCustomReports.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridviewCustomReports})
        '
        'gridviewCustomReports
        '
        Me.gridviewCustomReports.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn20, Me.GridColumn21})
        Me.gridviewCustomReports.GridControl = Me.gcCustomReports
        Me.gridviewCustomReports.GroupCount = 1
        Me.gridviewCustomReports.Name = "gridviewCustomReports"
        Me.gridviewCustomReports.OptionsBehavior.AutoExpandAllGroups = True
        Me.gridviewCustomReports.OptionsBehavior.Editable = False
        Me.gridviewCustomReports.OptionsBehavior.ReadOnly = True
        Me.gridviewCustomReports.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridviewCustomReports.OptionsView.ShowGroupedColumns = True
        Me.gridviewCustomReports.OptionsView.ShowGroupPanel = False
        Me.gridviewCustomReports.OptionsView.ShowIndicator = False
        Me.gridviewCustomReports.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn20, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn5, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Name"
        Me.GridColumn5.FieldName = "ReportName"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 0
        Me.GridColumn5.Width = 176
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Description"
        Me.GridColumn6.FieldName = "ReportDescription"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 1
        Me.GridColumn6.Width = 807
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Youtube"
        Me.GridColumn7.ColumnEdit = Me.RepositoryItemHyperLinkEdit4
        Me.GridColumn7.FieldName = "ReportYoutube"
        Me.GridColumn7.Name = "GridColumn7"
        '
        'RepositoryItemHyperLinkEdit4
        '
        Me.RepositoryItemHyperLinkEdit4.AutoHeight = False
        Me.RepositoryItemHyperLinkEdit4.Name = "RepositoryItemHyperLinkEdit4"
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Category"
        Me.GridColumn20.FieldName = "CategoryName"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 2
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Favorite"
        Me.GridColumn21.ColumnEdit = Me.RepositoryItemCheckEdit4
        Me.GridColumn21.FieldName = "IsFavorite"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 3
        '
        'RepositoryItemCheckEdit4
        '
        Me.RepositoryItemCheckEdit4.AutoHeight = False
        Me.RepositoryItemCheckEdit4.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit4.ImageOptions.ImageChecked = CType(resources.GetObject("RepositoryItemCheckEdit4.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEdit4.Name = "RepositoryItemCheckEdit4"
        Me.RepositoryItemCheckEdit4.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'tabpageFavoriteReports
        '
        Me.tabpageFavoriteReports.Controls.Add(Me.gcFavoriteReports)
        Me.tabpageFavoriteReports.Name = "tabpageFavoriteReports"
        Me.tabpageFavoriteReports.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageFavoriteReports.Text = "Favorite Reports"
        '
        'gcFavoriteReports
        '
        Me.gcFavoriteReports.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcFavoriteReports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFavoriteReports.Location = New System.Drawing.Point(0, 0)
        Me.gcFavoriteReports.MainView = Me.gridviewFavoriteReports
        Me.gcFavoriteReports.MenuManager = Me.ribbonControl1
        Me.gcFavoriteReports.Name = "gcFavoriteReports"
        Me.gcFavoriteReports.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemHyperLinkEdit6, Me.RepositoryItemCheckEdit3})
        Me.gcFavoriteReports.Size = New System.Drawing.Size(1486, 414)
        Me.gcFavoriteReports.TabIndex = 1
        Me.gcFavoriteReports.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridviewFavoriteReports})
        '
        'gridviewFavoriteReports
        '
        Me.gridviewFavoriteReports.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19})
        Me.gridviewFavoriteReports.GridControl = Me.gcFavoriteReports
        Me.gridviewFavoriteReports.GroupCount = 1
        Me.gridviewFavoriteReports.Name = "gridviewFavoriteReports"
        Me.gridviewFavoriteReports.OptionsBehavior.AutoExpandAllGroups = True
        Me.gridviewFavoriteReports.OptionsBehavior.Editable = False
        Me.gridviewFavoriteReports.OptionsBehavior.ReadOnly = True
        Me.gridviewFavoriteReports.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridviewFavoriteReports.OptionsView.ShowGroupedColumns = True
        Me.gridviewFavoriteReports.OptionsView.ShowGroupPanel = False
        Me.gridviewFavoriteReports.OptionsView.ShowIndicator = False
        Me.gridviewFavoriteReports.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn18, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn15, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Name"
        Me.GridColumn15.FieldName = "ReportName"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 0
        Me.GridColumn15.Width = 176
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Description"
        Me.GridColumn16.FieldName = "ReportDescription"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 1
        Me.GridColumn16.Width = 807
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Youtube"
        Me.GridColumn17.ColumnEdit = Me.RepositoryItemHyperLinkEdit6
        Me.GridColumn17.FieldName = "ReportYoutube"
        Me.GridColumn17.Name = "GridColumn17"
        '
        'RepositoryItemHyperLinkEdit6
        '
        Me.RepositoryItemHyperLinkEdit6.AutoHeight = False
        Me.RepositoryItemHyperLinkEdit6.Name = "RepositoryItemHyperLinkEdit6"
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Category"
        Me.GridColumn18.FieldName = "CategoryName"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 2
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Favorite"
        Me.GridColumn19.ColumnEdit = Me.RepositoryItemCheckEdit3
        Me.GridColumn19.FieldName = "IsFavorite"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 3
        '
        'RepositoryItemCheckEdit3
        '
        Me.RepositoryItemCheckEdit3.AutoHeight = False
        Me.RepositoryItemCheckEdit3.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit3.ImageOptions.ImageChecked = CType(resources.GetObject("RepositoryItemCheckEdit3.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        Me.RepositoryItemCheckEdit3.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'tabpageDatabaseViews
        '
        Me.tabpageDatabaseViews.Controls.Add(Me.gcViews)
        Me.tabpageDatabaseViews.Name = "tabpageDatabaseViews"
        Me.tabpageDatabaseViews.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageDatabaseViews.Text = "Database Views"
        '
        'gcViews
        '
        Me.gcViews.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode4.RelationName = "Level1"
        Me.gcViews.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode4})
        Me.gcViews.Location = New System.Drawing.Point(0, 0)
        Me.gcViews.MainView = Me.gridviewViews
        Me.gcViews.MenuManager = Me.ribbonControl1
        Me.gcViews.Name = "gcViews"
        Me.gcViews.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit6})
        Me.gcViews.Size = New System.Drawing.Size(1486, 414)
        Me.gcViews.TabIndex = 1
        Me.gcViews.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridviewViews})
        '
        'gridviewViews
        '
        Me.gridviewViews.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcViewName, Me.GridColumn26, Me.gcSQL, Me.gcIsCommon, Me.gcViewIsCustom, Me.GridColumn23, Me.GridColumn24})
        Me.gridviewViews.GridControl = Me.gcViews
        Me.gridviewViews.Name = "gridviewViews"
        Me.gridviewViews.OptionsBehavior.Editable = False
        Me.gridviewViews.OptionsBehavior.ReadOnly = True
        Me.gridviewViews.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridviewViews.OptionsView.ShowDetailButtons = False
        Me.gridviewViews.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gcViewName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'gcViewName
        '
        Me.gcViewName.Caption = "View Name"
        Me.gcViewName.FieldName = "ViewName"
        Me.gcViewName.Name = "gcViewName"
        Me.gcViewName.Visible = True
        Me.gcViewName.VisibleIndex = 0
        Me.gcViewName.Width = 161
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Linked Minimum Business System Versions"
        Me.GridColumn26.FieldName = "VersionListCSV"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 1
        '
        'gcSQL
        '
        Me.gcSQL.Caption = "SQL Code"
        Me.gcSQL.FieldName = "SQL"
        Me.gcSQL.Name = "gcSQL"
        Me.gcSQL.Width = 716
        '
        'gcIsCommon
        '
        Me.gcIsCommon.Caption = "Common View"
        Me.gcIsCommon.FieldName = "IsCommon"
        Me.gcIsCommon.Name = "gcIsCommon"
        Me.gcIsCommon.Visible = True
        Me.gcIsCommon.VisibleIndex = 2
        Me.gcIsCommon.Width = 106
        '
        'gcViewIsCustom
        '
        Me.gcViewIsCustom.Caption = "Is Custom View"
        Me.gcViewIsCustom.FieldName = "IsCustom"
        Me.gcViewIsCustom.Name = "gcViewIsCustom"
        Me.gcViewIsCustom.Visible = True
        Me.gcViewIsCustom.VisibleIndex = 3
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Need To Migrate"
        Me.GridColumn23.ColumnEdit = Me.RepositoryItemCheckEdit6
        Me.GridColumn23.FieldName = "Migrate"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 4
        '
        'RepositoryItemCheckEdit6
        '
        Me.RepositoryItemCheckEdit6.AutoHeight = False
        Me.RepositoryItemCheckEdit6.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit6.ImageOptions.ImageChecked = CType(resources.GetObject("RepositoryItemCheckEdit6.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEdit6.Name = "RepositoryItemCheckEdit6"
        Me.RepositoryItemCheckEdit6.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Customer Name"
        Me.GridColumn24.FieldName = "CustomerName"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 5
        '
        'tabpageDatabaseStoredProcs
        '
        Me.tabpageDatabaseStoredProcs.Controls.Add(Me.gcStoredProcs)
        Me.tabpageDatabaseStoredProcs.Name = "tabpageDatabaseStoredProcs"
        Me.tabpageDatabaseStoredProcs.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageDatabaseStoredProcs.Text = "Database Stored Procedures"
        '
        'gcStoredProcs
        '
        Me.gcStoredProcs.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode5.RelationName = "Level1"
        Me.gcStoredProcs.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode5})
        Me.gcStoredProcs.Location = New System.Drawing.Point(0, 0)
        Me.gcStoredProcs.MainView = Me.gvStoredProcs
        Me.gcStoredProcs.MenuManager = Me.ribbonControl1
        Me.gcStoredProcs.Name = "gcStoredProcs"
        Me.gcStoredProcs.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit9})
        Me.gcStoredProcs.Size = New System.Drawing.Size(1486, 414)
        Me.gcStoredProcs.TabIndex = 2
        Me.gcStoredProcs.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStoredProcs})
        '
        'gvStoredProcs
        '
        Me.gvStoredProcs.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn25, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32})
    End Sub
End Class
