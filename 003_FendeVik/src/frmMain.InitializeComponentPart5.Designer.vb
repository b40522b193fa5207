Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        '
        'gvStoredProcs
        '
        Me.gvStoredProcs.GridControl = Me.gcStoredProcs
        Me.gvStoredProcs.Name = "gvStoredProcs"
        Me.gvStoredProcs.OptionsBehavior.Editable = False
        Me.gvStoredProcs.OptionsBehavior.ReadOnly = True
        Me.gvStoredProcs.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvStoredProcs.OptionsView.ShowDetailButtons = False
        Me.gvStoredProcs.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn25, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Stored Procedure Name"
        Me.GridColumn25.FieldName = "StoredProcName"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 0
        Me.GridColumn25.Width = 161
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Linked Minimum Business System Versions"
        Me.GridColumn27.FieldName = "VersionListCSV"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 1
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "SQL Code"
        Me.GridColumn28.FieldName = "SQL"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Width = 716
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "Common Stored Procedure"
        Me.GridColumn29.FieldName = "IsCommon"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 2
        Me.GridColumn29.Width = 106
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "Is Custom Stored Procedure"
        Me.GridColumn30.FieldName = "IsCustom"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 3
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Need To Migrate"
        Me.GridColumn31.ColumnEdit = Me.RepositoryItemCheckEdit9
        Me.GridColumn31.FieldName = "Migrate"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 4
        '
        'RepositoryItemCheckEdit9
        '
        Me.RepositoryItemCheckEdit9.AutoHeight = False
        Me.RepositoryItemCheckEdit9.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit9.ImageOptions.ImageChecked = CType(resources.GetObject("RepositoryItemCheckEdit9.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEdit9.Name = "RepositoryItemCheckEdit9"
        Me.RepositoryItemCheckEdit9.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "Customer Name"
        Me.GridColumn32.FieldName = "CustomerName"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 5
        '
        'tabpageProductVersions
        '
        Me.tabpageProductVersions.Controls.Add(Me.gcProductVersions)
        Me.tabpageProductVersions.Name = "tabpageProductVersions"
        Me.tabpageProductVersions.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageProductVersions.Text = "Product Versions"
        '
        'gcProductVersions
        '
        Me.gcProductVersions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcProductVersions.Location = New System.Drawing.Point(0, 0)
        Me.gcProductVersions.MainView = Me.gvProductVersions
        Me.gcProductVersions.MenuManager = Me.ribbonControl1
        Me.gcProductVersions.Name = "gcProductVersions"
        Me.gcProductVersions.Size = New System.Drawing.Size(1486, 414)
        Me.gcProductVersions.TabIndex = 2
        Me.gcProductVersions.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvProductVersions})
        '
        'gvProductVersions
        '
        Me.gvProductVersions.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcProductVersionVersionString})
        Me.gvProductVersions.GridControl = Me.gcProductVersions
        Me.gvProductVersions.Name = "gvProductVersions"
        Me.gvProductVersions.OptionsBehavior.Editable = False
        Me.gvProductVersions.OptionsBehavior.ReadOnly = True
        Me.gvProductVersions.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvProductVersions.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gcProductVersionVersionString, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'gcProductVersionVersionString
        '
        Me.gcProductVersionVersionString.Caption = "Version String"
        Me.gcProductVersionVersionString.FieldName = "VersionString"
        Me.gcProductVersionVersionString.Name = "gcProductVersionVersionString"
        Me.gcProductVersionVersionString.Visible = True
        Me.gcProductVersionVersionString.VisibleIndex = 0
        '
        'tabpageCustomers
        '
        Me.tabpageCustomers.Controls.Add(Me.gcCustomers)
        Me.tabpageCustomers.Name = "tabpageCustomers"
        Me.tabpageCustomers.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageCustomers.Text = "Customers"
        '
        'gcCustomers
        '
        Me.gcCustomers.Cursor = System.Windows.Forms.Cursors.Default
        Me.gcCustomers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcCustomers.Location = New System.Drawing.Point(0, 0)
        Me.gcCustomers.MainView = Me.gvCustomers
        Me.gcCustomers.MenuManager = Me.ribbonControl1
        Me.gcCustomers.Name = "gcCustomers"
        Me.gcCustomers.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEditIsPartner})
        Me.gcCustomers.Size = New System.Drawing.Size(1486, 414)
        Me.gcCustomers.TabIndex = 3
        Me.gcCustomers.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvCustomers})
        '
        'gvCustomers
        '
        Me.gvCustomers.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcCustomerName, Me.gcExpiryDate, Me.gcServerName, Me.gcSerialNumber, Me.gcSubscriptionType, Me.gcSubscriptionMonthly, Me.gcSubscriptionYearly, Me.gcPartnerName, Me.gcIsPartner, Me.gcIsActive})
        StyleFormatCondition2.Appearance.BackColor = System.Drawing.Color.Tomato
        StyleFormatCondition2.Appearance.Options.UseBackColor = True
        StyleFormatCondition2.Column = Me.gcExpiryDate
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.Expression
        StyleFormatCondition2.Expression = "[ExpiryDate] <= GetDate(Now())"
        StyleFormatCondition2.Name = "Expired"
        StyleFormatCondition2.Tag = "Expired"
        StyleFormatCondition2.Value1 = ""
        StyleFormatCondition2.Value2 = ""
        Me.gvCustomers.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition2})
        Me.gvCustomers.GridControl = Me.gcCustomers
        Me.gvCustomers.Name = "gvCustomers"
        Me.gvCustomers.OptionsBehavior.Editable = False
        Me.gvCustomers.OptionsBehavior.ReadOnly = True
        Me.gvCustomers.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvCustomers.OptionsView.ShowFooter = True
        Me.gvCustomers.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gcCustomerName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'gcCustomerName
        '
        Me.gcCustomerName.Caption = "Name"
        Me.gcCustomerName.FieldName = "CustomerName"
        Me.gcCustomerName.Name = "gcCustomerName"
        Me.gcCustomerName.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "CustomerName", "Number of customers: {0:n0}")})
        Me.gcCustomerName.Visible = True
        Me.gcCustomerName.VisibleIndex = 0
        Me.gcCustomerName.Width = 345
        '
        'gcServerName
        '
        Me.gcServerName.Caption = "SQL Server Name"
        Me.gcServerName.FieldName = "ServerAndInstanceName"
        Me.gcServerName.Name = "gcServerName"
        Me.gcServerName.Visible = True
        Me.gcServerName.VisibleIndex = 2
        Me.gcServerName.Width = 181
        '
        'gcSerialNumber
        '
        Me.gcSerialNumber.Caption = "Serial Number"
        Me.gcSerialNumber.FieldName = "SerialNumber"
        Me.gcSerialNumber.Name = "gcSerialNumber"
        Me.gcSerialNumber.OptionsColumn.FixedWidth = True
        Me.gcSerialNumber.Visible = True
        Me.gcSerialNumber.VisibleIndex = 3
        Me.gcSerialNumber.Width = 260
        '
        'gcSubscriptionType
        '
        Me.gcSubscriptionType.Caption = "Subscription Type"
        Me.gcSubscriptionType.FieldName = "gcSubscriptionType"
        Me.gcSubscriptionType.Name = "gcSubscriptionType"
        Me.gcSubscriptionType.OptionsColumn.FixedWidth = True
        Me.gcSubscriptionType.UnboundExpression = "Iif([SubscriptionType]=0,'Monthly', iif([SubscriptionType]=1, 'Yearly', 'Error'))"
        Me.gcSubscriptionType.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.gcSubscriptionType.Visible = True
        Me.gcSubscriptionType.VisibleIndex = 4
        Me.gcSubscriptionType.Width = 95
        '
        'gcSubscriptionMonthly
        '
        Me.gcSubscriptionMonthly.Caption = "Monthly Amount"
        Me.gcSubscriptionMonthly.DisplayFormat.FormatString = "c"
        Me.gcSubscriptionMonthly.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.gcSubscriptionMonthly.FieldName = "SubscriptionAmountMonthly"
        Me.gcSubscriptionMonthly.Name = "gcSubscriptionMonthly"
        Me.gcSubscriptionMonthly.OptionsColumn.FixedWidth = True
        Me.gcSubscriptionMonthly.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SubscriptionAmountMonthly", "{0:c2}")})
        Me.gcSubscriptionMonthly.Visible = True
        Me.gcSubscriptionMonthly.VisibleIndex = 5
        Me.gcSubscriptionMonthly.Width = 90
        '
        'gcSubscriptionYearly
        '
        Me.gcSubscriptionYearly.Caption = "Yearly Amount"
        Me.gcSubscriptionYearly.DisplayFormat.FormatString = "c"
        Me.gcSubscriptionYearly.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.gcSubscriptionYearly.FieldName = "SubscriptionAmountYearly"
        Me.gcSubscriptionYearly.Name = "gcSubscriptionYearly"
        Me.gcSubscriptionYearly.OptionsColumn.FixedWidth = True
        Me.gcSubscriptionYearly.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SubscriptionAmountYearly", "{0:c2}")})
        Me.gcSubscriptionYearly.Visible = True
        Me.gcSubscriptionYearly.VisibleIndex = 6
        Me.gcSubscriptionYearly.Width = 90
        '
        'gcPartnerName
        '
        Me.gcPartnerName.Caption = "Partner Name"
        Me.gcPartnerName.FieldName = "PartnerName"
        Me.gcPartnerName.Name = "gcPartnerName"
        Me.gcPartnerName.Visible = True
        Me.gcPartnerName.VisibleIndex = 7
        Me.gcPartnerName.Width = 202
        '
        'gcIsPartner
        '
        Me.gcIsPartner.Caption = "Is Partner"
        Me.gcIsPartner.ColumnEdit = Me.RepositoryItemCheckEditIsPartner
        Me.gcIsPartner.FieldName = "gcIsPartner"
        Me.gcIsPartner.Name = "gcIsPartner"
        Me.gcIsPartner.OptionsColumn.FixedWidth = True
        Me.gcIsPartner.UnboundExpression = "[CustomerType]"
        Me.gcIsPartner.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.gcIsPartner.Visible = True
        Me.gcIsPartner.VisibleIndex = 8
        Me.gcIsPartner.Width = 65
        '
        'RepositoryItemCheckEditIsPartner
        '
        Me.RepositoryItemCheckEditIsPartner.AutoHeight = False
        Me.RepositoryItemCheckEditIsPartner.Name = "RepositoryItemCheckEditIsPartner"
        Me.RepositoryItemCheckEditIsPartner.ValueGrayed = False
        '
        'gcIsActive
        '
        Me.gcIsActive.Caption = "Is Active"
        Me.gcIsActive.FieldName = "isActive"
        Me.gcIsActive.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.gcIsActive.Name = "gcIsActive"
        Me.gcIsActive.OptionsColumn.FixedWidth = True
        Me.gcIsActive.Visible = True
        Me.gcIsActive.VisibleIndex = 9
        Me.gcIsActive.Width = 65
        '
        'tabpageSettings
        '
        Me.tabpageSettings.Name = "tabpageSettings"
        Me.tabpageSettings.Size = New System.Drawing.Size(1486, 414)
        Me.tabpageSettings.Text = "Settings"
        '
        'btnPopupClear
        '
        Me.btnPopupClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPopupClear.Location = New System.Drawing.Point(1460, 85)
        Me.btnPopupClear.Name = "btnPopupClear"
        Me.btnPopupClear.Size = New System.Drawing.Size(20, 20)
        Me.btnPopupClear.TabIndex = 17
        Me.btnPopupClear.Text = "X"
        '
        'PopupSearch
        '
        Me.PopupSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PopupSearch.Location = New System.Drawing.Point(1152, 85)
        Me.PopupSearch.MenuManager = Me.ribbonControl1
        Me.PopupSearch.Name = "PopupSearch"
        Me.PopupSearch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.PopupSearch.Properties.NullText = "Search Dashboards"
        Me.PopupSearch.Properties.PopupControl = Me.PopupContainerSearch
        Me.PopupSearch.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.PopupSearch.Size = New System.Drawing.Size(328, 20)
        Me.PopupSearch.TabIndex = 14
        '
        'RibbonPageGroup14
        '
        Me.RibbonPageGroup14.ItemLinks.Add(Me.bbiWebUpdateDashboards)
        Me.RibbonPageGroup14.Name = "RibbonPageGroup14"
        Me.RibbonPageGroup14.ShowCaptionButton = False
        Me.RibbonPageGroup14.Text = "Web Update"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "Check for new dashboards"
        Me.BarButtonItem13.Id = 30
        Me.BarButtonItem13.ImageOptions.Image = CType(resources.GetObject("BarButtonItem13.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem13.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem13.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'contextMenuStripDashboards
        '
        Me.contextMenuStripDashboards.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemViewDashboard, Me.ToolStripMenuItemNewDashboard, Me.ToolStripMenuItemEditDashboard, Me.ToolStripMenuItemDeleteDashboard, Me.ToolStripSeparator2, Me.toolStripMenuItemDashboardFavorites, Me.toolStripMenuItemDashboardRemoveFavorite, Me.SetHomeDashboardToolStripMenuItem, Me.ToolStripSeparator1, Me.ExpandAllGroupsToolStripMenuItem, Me.ContractAllGroupsToolStripMenuItem})
        Me.contextMenuStripDashboards.Name = "ContextMenuStrip1"
        Me.contextMenuStripDashboards.Size = New System.Drawing.Size(195, 214)
        '
        'ToolStripMenuItemViewDashboard
        '
        Me.ToolStripMenuItemViewDashboard.Name = "ToolStripMenuItemViewDashboard"
        Me.ToolStripMenuItemViewDashboard.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItemViewDashboard.Text = "View Dashboard"
        '
        'ToolStripMenuItemNewDashboard
        '
        Me.ToolStripMenuItemNewDashboard.Name = "ToolStripMenuItemNewDashboard"
        Me.ToolStripMenuItemNewDashboard.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItemNewDashboard.Text = "New Dashboard"
        '
        'ToolStripMenuItemEditDashboard
        '
        Me.ToolStripMenuItemEditDashboard.Name = "ToolStripMenuItemEditDashboard"
        Me.ToolStripMenuItemEditDashboard.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItemEditDashboard.Text = "Edit Dashboard"
        '
        'ToolStripMenuItemDeleteDashboard
        '
        Me.ToolStripMenuItemDeleteDashboard.Name = "ToolStripMenuItemDeleteDashboard"
        Me.ToolStripMenuItemDeleteDashboard.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItemDeleteDashboard.Text = "Delete Dashboard"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(191, 6)
        '
        'toolStripMenuItemDashboardFavorites
        '
        Me.toolStripMenuItemDashboardFavorites.Name = "toolStripMenuItemDashboardFavorites"
        Me.toolStripMenuItemDashboardFavorites.Size = New System.Drawing.Size(194, 22)
        Me.toolStripMenuItemDashboardFavorites.Text = "Add to favorites"
        '
        'toolStripMenuItemDashboardRemoveFavorite
        '
        Me.toolStripMenuItemDashboardRemoveFavorite.Name = "toolStripMenuItemDashboardRemoveFavorite"
        Me.toolStripMenuItemDashboardRemoveFavorite.Size = New System.Drawing.Size(194, 22)
        Me.toolStripMenuItemDashboardRemoveFavorite.Text = "Remove from favorites"
        '
        'SetHomeDashboardToolStripMenuItem
        '
        Me.SetHomeDashboardToolStripMenuItem.Name = "SetHomeDashboardToolStripMenuItem"
        Me.SetHomeDashboardToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SetHomeDashboardToolStripMenuItem.Text = "Set Home Dashboard"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(191, 6)
        '
        'ExpandAllGroupsToolStripMenuItem
        '
        Me.ExpandAllGroupsToolStripMenuItem.Name = "ExpandAllGroupsToolStripMenuItem"
        Me.ExpandAllGroupsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ExpandAllGroupsToolStripMenuItem.Text = "Expand all groups"
        '
        'ContractAllGroupsToolStripMenuItem
        '
        Me.ContractAllGroupsToolStripMenuItem.Name = "ContractAllGroupsToolStripMenuItem"
        Me.ContractAllGroupsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ContractAllGroupsToolStripMenuItem.Text = "Collapse all groups"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "View Dashboard"
        Me.BarButtonItem1.Id = 9
        Me.BarButtonItem1.ImageOptions.Image = My.Resources.Resources._1404126069_255874
        Me.BarButtonItem1.ImageOptions.LargeImage = My.Resources.Resources._1404126069_255874
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "View Dashboard"
        Me.BarButtonItem12.Id = 9
        Me.BarButtonItem12.ImageOptions.Image = My.Resources.Resources._1404126069_255874
        Me.BarButtonItem12.ImageOptions.LargeImage = My.Resources.Resources._1404126069_255874
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'RibbonPageGroup19
        '
        Me.RibbonPageGroup19.AllowTextClipping = False
        Me.RibbonPageGroup19.ItemLinks.Add(Me.bbiDALL)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.bbiDGeneralLedger)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.bbiDInventory)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.bbiDSales)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.bbiDPurchasing)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.bbiDJobCosting)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.bbiDAssembly)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.bbiDLabour)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.bbiDIncidents)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.bbiDService)
        Me.RibbonPageGroup19.Name = "RibbonPageGroup19"
        Me.RibbonPageGroup19.Text = "Categories"
        '
        'contextMenuStripReports
        '
        Me.contextMenuStripReports.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItemReportFavorites, Me.toolStripMenuItemReportRemoveFavorite})
        Me.contextMenuStripReports.Name = "ContextMenuStrip1"
        Me.contextMenuStripReports.Size = New System.Drawing.Size(195, 48)
        '
        'toolStripMenuItemReportFavorites
        '
        Me.toolStripMenuItemReportFavorites.Name = "toolStripMenuItemReportFavorites"
        Me.toolStripMenuItemReportFavorites.Size = New System.Drawing.Size(194, 22)
        Me.toolStripMenuItemReportFavorites.Text = "Add to favorites"
        '
        'toolStripMenuItemReportRemoveFavorite
        '
        Me.toolStripMenuItemReportRemoveFavorite.Name = "toolStripMenuItemReportRemoveFavorite"
        Me.toolStripMenuItemReportRemoveFavorite.Size = New System.Drawing.Size(194, 22)
        Me.toolStripMenuItemReportRemoveFavorite.Text = "Remove from favorites"
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 199)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1486, 215)
        Me.SplitContainerControl2.SplitterPosition = 84
        Me.SplitContainerControl2.TabIndex = 1
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'RepositoryItemHyperLinkEdit8
        '
        Me.RepositoryItemHyperLinkEdit8.AutoHeight = False
        Me.RepositoryItemHyperLinkEdit8.Name = "RepositoryItemHyperLinkEdit8"
        Me.RepositoryItemHyperLinkEdit8.ReadOnly = True
        Me.RepositoryItemHyperLinkEdit8.SingleClick = True
        Me.RepositoryItemHyperLinkEdit8.StartKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None)
        '
        'RepositoryItemCheckEdit12
        '
        Me.RepositoryItemCheckEdit12.AutoHeight = False
        Me.RepositoryItemCheckEdit12.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit12.ImageOptions.ImageChecked = CType(resources.GetObject("RepositoryItemCheckEdit12.ImageOptions.ImageChecked"), System.Drawing.Image)
        Me.RepositoryItemCheckEdit12.Name = "RepositoryItemCheckEdit12"
        Me.RepositoryItemCheckEdit12.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'RepositoryItemCheckEdit13
        '
        Me.RepositoryItemCheckEdit13.AutoHeight = False
        Me.RepositoryItemCheckEdit13.Name = "RepositoryItemCheckEdit13"
        '
        'GridColumn39
        '
        Me.GridColumn39.Caption = "Name"
        Me.GridColumn39.FieldName = "DashboardName"
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 0
        Me.GridColumn39.Width = 270
        '
        'GridColumn40
        '
        Me.GridColumn40.Caption = "Description"
        Me.GridColumn40.FieldName = "DashboardDescription"
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 1
        Me.GridColumn40.Width = 882
        '
        'GridColumn41
        '
        Me.GridColumn41.Caption = "Youtube"
        Me.GridColumn41.FieldName = "DashboardYouTube"
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Width = 215
        '
        'GridColumn42
        '
        Me.GridColumn42.Caption = "Category"
        Me.GridColumn42.FieldName = "CategoryName"
        Me.GridColumn42.Name = "GridColumn42"
        Me.GridColumn42.OptionsColumn.ReadOnly = True
        Me.GridColumn42.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.GridColumn42.Visible = True
        Me.GridColumn42.VisibleIndex = 2
        Me.GridColumn42.Width = 262
        '
        'GridColumn43
        '
        Me.GridColumn43.Caption = "Favorite"
        Me.GridColumn43.FieldName = "IsFavorite"
        Me.GridColumn43.Name = "GridColumn43"
        Me.GridColumn43.OptionsColumn.FixedWidth = True
        Me.GridColumn43.Visible = True
        Me.GridColumn43.VisibleIndex = 3
        Me.GridColumn43.Width = 65
        '
        'GridColumn44
        '
        Me.GridColumn44.Caption = "Is Compatible"
        Me.GridColumn44.FieldName = "IsCompatibleWithBusinessSystemVersion"
        Me.GridColumn44.Name = "GridColumn44"
        '
        'frmMain
        '
        Me.AllowFormGlass = DevExpress.Utils.DefaultBoolean.[False]
        Me.ClientSize = New System.Drawing.Size(1492, 616)
        Me.Controls.Add(Me.btnPopupClear)
        Me.Controls.Add(Me.PopupSearch)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.ribbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Ribbon = Me.ribbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Visible
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar1
        Me.Text = Me.ApplicationLicenseName
        CType(Me.ribbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRefreshTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutoRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tabpageHome.ResumeLayout(False)
        CType(Me.PopupContainerSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupContainerSearch.ResumeLayout(False)
        CType(Me.GridControlDashboardHome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewDashboardHome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HomeDashboardViewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpageDashboards.ResumeLayout(False)
        CType(Me.gcDashboards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewDashboards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditDashboardFavorite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEditCommonDashDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpageCustomDashboards.ResumeLayout(False)
        CType(Me.gcCustomDashboards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridviewCustomDashboards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditCustomDashboardFavorite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEditCustomDashDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpageFavoriteDashboards.ResumeLayout(False)
        CType(Me.gcFavoriteDashboards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvFavoriteDashboards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEditFavoriteDashDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpageReports.ResumeLayout(False)
        CType(Me.gcReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpageCustomReports.ResumeLayout(False)
        CType(Me.gcCustomReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridviewCustomReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpageFavoriteReports.ResumeLayout(False)
        CType(Me.gcFavoriteReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridviewFavoriteReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpageDatabaseViews.ResumeLayout(False)
        CType(Me.gcViews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridviewViews, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpageDatabaseStoredProcs.ResumeLayout(False)
        CType(Me.gcStoredProcs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStoredProcs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpageProductVersions.ResumeLayout(False)
        CType(Me.gcProductVersions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvProductVersions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpageCustomers.ResumeLayout(False)
        CType(Me.gcCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditIsPartner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuStripDashboards.ResumeLayout(False)
        Me.contextMenuStripReports.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
