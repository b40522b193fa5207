Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents gcExpiryDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ribbonControl1 As RibbonBase
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.gcExpiryDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ribbonControl1 = New FendeVik.RibbonBase()
        Me.bbiUpdateSnapshotDB = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiUpdateBusSysDB = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNewReport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNewDashboard = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNewCustomReport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNewCustomDashboard = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiViewDashboard = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditDashboard = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditReport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiViewReport = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshReportList = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshDashboards = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddProductVersion = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItemProduct = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItemVersion = New DevExpress.XtraBars.BarStaticItem()
        Me.bbiWebUpdateDashboards = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageLogins = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManagePermissions = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiWebUpdateReports = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddCustomer = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditCustomer = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGenerateLicenceFile = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiViewLicense = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem4 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem5 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem6 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem7 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItemServerName = New DevExpress.XtraBars.BarStaticItem()
        Me.bbiEditCustomDashboard = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiViewCustomDashboard = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCustomDashboardRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItem8 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItemDatabaseName = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem10 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem9 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem11 = New DevExpress.XtraBars.BarStaticItem()
        Me.bbiEditCustomReport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiViewCustomReport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshCustomerReportList = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonGalleryBarItemSkinSelector = New DevExpress.XtraBars.RibbonGalleryBarItem()
        Me.bbiCDGeneralLedger = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCDInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCDSales = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCDPurchasing = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCDJobCosting = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCDAssembly = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCDLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem19 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCDIncidents = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCDService = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem22 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCDALL = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem24 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem25 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDALL = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDGeneralLedger = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDSales = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDPurchasing = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDJobCosting = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDAssembly = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDIncidents = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDService = New DevExpress.XtraBars.BarButtonItem()
        Me.BarCheckItem1 = New DevExpress.XtraBars.BarCheckItem()
        Me.BarToggleSwitchItem1 = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.BarCheckItem2 = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiFavoriteDashboardViewDashboard = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFavoriteDashboardsAllDashboards = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFavoriteDashboardsGeneralLedger = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFavoriteDashboardsInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFavoriteDashboardsSales = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFavoriteDashboardsPurchasing = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFavoriteDashboardsJobCosting = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFavoriteDashboardsAssemblyBOM = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFavoriteDashboardsLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFavoriteDashboardsIncidentsCRM = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFavoriteDashboardsService = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFavoriteDashboardsRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCopyCustomerNameAndSerialClipboard = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRequestDashboard = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGenerateLicenceEmail = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCustomConnectionStrings = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddToVision = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem15 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFRAll = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFRGeneralLedger = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFRInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFRSales = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFRPurchasing = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFRJobCosting = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFRAssemblyBOM = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFRLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFRIncidentsCRM = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFRService = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem30 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRALL = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRGeneralLedger = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRSales = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRPurchasing = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRJobCosting = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRAssemblyBOM = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRIncidentsCRM = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRService = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem41 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCRAll = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCRGeneralLedger = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCRInventory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCRSales = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCRPurchasing = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCRJobCosting = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCRAssemblyBOM = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCRLabour = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCRIncidentsCRM = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCRService = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItemBusinessSystemDatabase = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem12 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonItem16 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem17 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem18 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemViewsRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemViewsCopy = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemMigrateView = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemCommunityMigrate = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiManageRolePermissions = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStoredProcMigrate = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStoredProcNew = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStoredProcEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStoredProcDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStoredProcAddToDB = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStoredProcRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStoredProcCopy = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemDeleteCustomDashboard = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemDeleteCommunityDashboard = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemCustomDashboardCopy = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem20 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshHomeDashboard = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiViewDashboardHome = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiRefreshHome = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClearHome = New DevExpress.XtraBars.BarButtonItem()
        Me.txtRefreshTimeBar = New DevExpress.XtraBars.BarEditItem()
        Me.txtRefreshTime = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.chkAutoRefreshBar = New DevExpress.XtraBars.BarEditItem()
        Me.chkAutoRefresh = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.PurchaseBtn = New DevExpress.XtraBars.BarButtonItem()
        Me.rpHome = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup33 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup34 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpDashboards = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgDFavorites = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgDCategories = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup9 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroupCommunityMigrate = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpCustomDashboards = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup17 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup16 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup29 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpFavoriteDashboards = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup18 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup20 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup21 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpReports = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup7 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup25 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup26 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup8 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpCustomReports = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup27 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup28 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpFavoriteReports = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup22 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup23 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup24 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpDatabaseViews = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup10 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup30 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpDatabaseStoredProcs = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup31 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup32 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpProductVersions = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup11 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpCustomers = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgCustomers = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpSettings = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup13 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgGeneral = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup15 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup12 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSettingsOther = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup35 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemPopupContainerEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tabpageHome = New DevExpress.XtraTab.XtraTabPage()
        Me.PopupContainerSearch = New DevExpress.XtraEditors.PopupContainerControl()
        Me.GridControlDashboardHome = New DevExpress.XtraGrid.GridControl()
        Me.GridViewDashboardHome = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemHyperLinkEdit9 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.RepositoryItemCheckEdit14 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit15 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.LblNoDefault = New DevExpress.XtraEditors.LabelControl()
        Me.HomeDashboardViewer = New DevExpress.DashboardWin.DashboardViewer()
        Me.tabpageDashboards = New DevExpress.XtraTab.XtraTabPage()
        Me.gcDashboards = New DevExpress.XtraGrid.GridControl()
        Me.gridViewDashboards = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcDashboardName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcDashboardDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcYoutube = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemHyperLinkEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.gcCategoryName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcDashboardFavorite = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEditDashboardFavorite = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumnCommunityIsCompatible = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit7 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.MemoEditCommonDashDescription = New DevExpress.XtraEditors.MemoEdit()
        Me.tabpageCustomDashboards = New DevExpress.XtraTab.XtraTabPage()
        Me.gcCustomDashboards = New DevExpress.XtraGrid.GridControl()
        Me.gridviewCustomDashboards = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemHyperLinkEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcCustomDashboardFavorite = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEditCustomDashboardFavorite = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumnCustomIsCompatible = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit8 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SplitterControl2 = New DevExpress.XtraEditors.SplitterControl()
        Me.MemoEditCustomDashDescription = New DevExpress.XtraEditors.MemoEdit()
        Me.tabpageFavoriteDashboards = New DevExpress.XtraTab.XtraTabPage()
        Me.gcFavoriteDashboards = New DevExpress.XtraGrid.GridControl()
        Me.gvFavoriteDashboards = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemHyperLinkEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SplitterControl3 = New DevExpress.XtraEditors.SplitterControl()
        Me.MemoEditFavoriteDashDescription = New DevExpress.XtraEditors.MemoEdit()
        Me.tabpageReports = New DevExpress.XtraTab.XtraTabPage()
        Me.gcReports = New DevExpress.XtraGrid.GridControl()
        Me.gridViewReports = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcReportName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReportDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReportYoutube = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemHyperLinkEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.tabpageCustomReports = New DevExpress.XtraTab.XtraTabPage()
        Me.gcCustomReports = New DevExpress.XtraGrid.GridControl()
        Me.gridviewCustomReports = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemHyperLinkEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.tabpageFavoriteReports = New DevExpress.XtraTab.XtraTabPage()
        Me.gcFavoriteReports = New DevExpress.XtraGrid.GridControl()
        Me.gridviewFavoriteReports = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemHyperLinkEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.tabpageDatabaseViews = New DevExpress.XtraTab.XtraTabPage()
        Me.gcViews = New DevExpress.XtraGrid.GridControl()
        Me.gridviewViews = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcViewName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSQL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcIsCommon = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcViewIsCustom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabpageDatabaseStoredProcs = New DevExpress.XtraTab.XtraTabPage()
        Me.gcStoredProcs = New DevExpress.XtraGrid.GridControl()
        Me.gvStoredProcs = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit9 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabpageProductVersions = New DevExpress.XtraTab.XtraTabPage()
        Me.gcProductVersions = New DevExpress.XtraGrid.GridControl()
        Me.gvProductVersions = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcProductVersionVersionString = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabpageCustomers = New DevExpress.XtraTab.XtraTabPage()
        Me.gcCustomers = New DevExpress.XtraGrid.GridControl()
        Me.gvCustomers = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcCustomerName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcServerName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSerialNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSubscriptionType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSubscriptionMonthly = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSubscriptionYearly = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcPartnerName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcIsPartner = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEditIsPartner = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.gcIsActive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tabpageSettings = New DevExpress.XtraTab.XtraTabPage()
        Me.btnPopupClear = New DevExpress.XtraEditors.SimpleButton()
        Me.PopupSearch = New DevExpress.XtraEditors.PopupContainerEdit()
        Me.RibbonPageGroup14 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem()
        Me.contextMenuStripDashboards = New System.Windows.Forms.ContextMenuStrip()
        Me.ToolStripMenuItemViewDashboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemNewDashboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEditDashboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemDeleteDashboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripMenuItemDashboardFavorites = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemDashboardRemoveFavorite = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetHomeDashboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExpandAllGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContractAllGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup19 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.contextMenuStripReports = New System.Windows.Forms.ContextMenuStrip()
        Me.toolStripMenuItemReportFavorites = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemReportRemoveFavorite = New System.Windows.Forms.ToolStripMenuItem()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.RepositoryItemHyperLinkEdit8 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.RepositoryItemCheckEdit12 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit13 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.timerRefresh = New System.Windows.Forms.Timer()
        CType(Me.ribbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRefreshTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAutoRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tabpageHome.SuspendLayout()
        CType(Me.PopupContainerSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopupContainerSearch.SuspendLayout()
        CType(Me.GridControlDashboardHome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewDashboardHome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HomeDashboardViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpageDashboards.SuspendLayout()
        CType(Me.gcDashboards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewDashboards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditDashboardFavorite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEditCommonDashDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpageCustomDashboards.SuspendLayout()
        CType(Me.gcCustomDashboards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridviewCustomDashboards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditCustomDashboardFavorite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEditCustomDashDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpageFavoriteDashboards.SuspendLayout()
        CType(Me.gcFavoriteDashboards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvFavoriteDashboards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEditFavoriteDashDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpageReports.SuspendLayout()
        CType(Me.gcReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpageCustomReports.SuspendLayout()
        CType(Me.gcCustomReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridviewCustomReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpageFavoriteReports.SuspendLayout()
        CType(Me.gcFavoriteReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridviewFavoriteReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpageDatabaseViews.SuspendLayout()
        CType(Me.gcViews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridviewViews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpageDatabaseStoredProcs.SuspendLayout()
        CType(Me.gcStoredProcs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStoredProcs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpageProductVersions.SuspendLayout()
        CType(Me.gcProductVersions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvProductVersions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpageCustomers.SuspendLayout()
        CType(Me.gcCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditIsPartner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuStripDashboards.SuspendLayout()
        Me.contextMenuStripReports.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcExpiryDate
        '
        Me.gcExpiryDate.Caption = "Expiry Date"
        Me.gcExpiryDate.FieldName = "ExpiryDate"
        Me.gcExpiryDate.Name = "gcExpiryDate"
        Me.gcExpiryDate.OptionsColumn.FixedWidth = True
        Me.gcExpiryDate.Visible = True
        Me.gcExpiryDate.VisibleIndex = 1
        Me.gcExpiryDate.Width = 73
        '
        'ribbonControl1
        '
        Me.ribbonControl1.ExpandCollapseItem.Id = 0
        Me.ribbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ribbonControl1.ExpandCollapseItem, Me.bbiUpdateSnapshotDB, Me.bbiUpdateBusSysDB, Me.bbiNewReport, Me.bbiNewDashboard, Me.bbiNewCustomReport, Me.bbiNewCustomDashboard, Me.bbiViewDashboard, Me.bbiEditDashboard, Me.bbiEditReport, Me.bbiViewReport, Me.BarButtonItem4, Me.BarButtonItem5, Me.bbiRefreshReportList, Me.bbiRefreshDashboards, Me.BarButtonItem6, Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItem9, Me.BarButtonItem10, Me.BarStaticItem1, Me.BarStaticItem2, Me.BarButtonItem11, Me.bbiAddProductVersion, Me.BarStaticItemProduct, Me.BarStaticItemVersion, Me.bbiWebUpdateDashboards, Me.bbiManageLogins, Me.bbiManagePermissions, Me.bbiWebUpdateReports, Me.bbiAddCustomer, Me.bbiEditCustomer, Me.bbiGenerateLicenceFile, Me.bbiViewLicense, Me.BarStaticItem3, Me.BarStaticItem4, Me.BarStaticItem5, Me.BarStaticItem6, Me.BarStaticItem7, Me.BarStaticItemServerName, Me.bbiEditCustomDashboard, Me.bbiViewCustomDashboard, Me.bbiCustomDashboardRefresh, Me.BarStaticItem8, Me.BarStaticItemDatabaseName, Me.BarStaticItem10, Me.BarStaticItem9, Me.BarStaticItem11, Me.bbiEditCustomReport, Me.bbiViewCustomReport, Me.bbiRefreshCustomerReportList, Me.RibbonGalleryBarItemSkinSelector, Me.bbiCDGeneralLedger, Me.BarButtonItem2, Me.bbiCDInventory, Me.bbiCDSales, Me.bbiCDPurchasing, Me.bbiCDJobCosting, Me.bbiCDAssembly, Me.bbiCDLabour, Me.BarButtonItem19, Me.bbiCDIncidents, Me.bbiCDService, Me.BarButtonItem22, Me.bbiCDALL, Me.BarButtonItem24, Me.BarButtonItem25, Me.bbiDALL, Me.bbiDGeneralLedger, Me.bbiDInventory, Me.bbiDSales, Me.bbiDPurchasing, Me.bbiDJobCosting, Me.bbiDAssembly, Me.bbiDLabour, Me.bbiDIncidents, Me.bbiDService, Me.BarCheckItem1, Me.BarToggleSwitchItem1, Me.BarCheckItem2, Me.bbiFavoriteDashboardViewDashboard, Me.bbiFavoriteDashboardsAllDashboards, Me.bbiFavoriteDashboardsGeneralLedger, Me.bbiFavoriteDashboardsInventory, Me.bbiFavoriteDashboardsSales, Me.bbiFavoriteDashboardsPurchasing, Me.bbiFavoriteDashboardsJobCosting, Me.bbiFavoriteDashboardsAssemblyBOM, Me.bbiFavoriteDashboardsLabour, Me.bbiFavoriteDashboardsIncidentsCRM, Me.bbiFavoriteDashboardsService, Me.bbiFavoriteDashboardsRefresh, Me.bbiCopyCustomerNameAndSerialClipboard, Me.bbiRequestDashboard, Me.bbiGenerateLicenceEmail, Me.bbiCustomConnectionStrings, Me.bbiAddToVision, Me.BarButtonItem14, Me.BarButtonItem15, Me.bbiFRAll, Me.bbiFRGeneralLedger, Me.bbiFRInventory, Me.bbiFRSales, Me.bbiFRPurchasing, Me.bbiFRJobCosting, Me.bbiFRAssemblyBOM, Me.bbiFRLabour, Me.bbiFRIncidentsCRM, Me.bbiFRService, Me.BarButtonItem30, Me.bbiRALL, Me.bbiRGeneralLedger, Me.bbiRInventory, Me.bbiRSales, Me.bbiRPurchasing, Me.bbiRJobCosting, Me.bbiRAssemblyBOM, Me.bbiRLabour, Me.bbiRIncidentsCRM, Me.bbiRService, Me.BarButtonItem41, Me.bbiCRAll, Me.bbiCRGeneralLedger, Me.bbiCRInventory, Me.bbiCRSales, Me.bbiCRPurchasing, Me.bbiCRJobCosting, Me.bbiCRAssemblyBOM, Me.bbiCRLabour, Me.bbiCRIncidentsCRM, Me.bbiCRService, Me.BarStaticItemBusinessSystemDatabase, Me.BarStaticItem12, Me.BarButtonItem16, Me.BarButtonItem17, Me.BarButtonItem18, Me.BarButtonItemViewsRefresh, Me.BarButtonItemViewsCopy, Me.BarButtonItemMigrateView, Me.BarButtonItemCommunityMigrate, Me.bbiManageRolePermissions, Me.bbiStoredProcMigrate, Me.bbiStoredProcNew, Me.bbiStoredProcEdit, Me.bbiStoredProcDelete, Me.bbiStoredProcAddToDB, Me.bbiStoredProcRefresh, Me.bbiStoredProcCopy, Me.BarButtonItemDeleteCustomDashboard, Me.BarButtonItemDeleteCommunityDashboard, Me.BarButtonItemCustomDashboardCopy, Me.BarButtonItem20, Me.bbiRefreshHomeDashboard, Me.bbiViewDashboardHome, Me.bbiRefreshHome, Me.bbiClearHome, Me.txtRefreshTimeBar, Me.chkAutoRefreshBar, Me.PurchaseBtn})
        Me.ribbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.ribbonControl1.MaxItemId = 183
        Me.ribbonControl1.Name = "ribbonControl1"
        Me.ribbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpHome, Me.rpDashboards, Me.rpCustomDashboards, Me.rpFavoriteDashboards, Me.rpReports, Me.rpCustomReports, Me.rpFavoriteReports, Me.rpDatabaseViews, Me.rpDatabaseStoredProcs, Me.rpProductVersions, Me.rpCustomers, Me.rpSettings})
        Me.ribbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.RepositoryItemPopupContainerEdit1, Me.txtRefreshTime, Me.chkAutoRefresh})
        Me.ribbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.ribbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.False
        Me.ribbonControl1.Size = New System.Drawing.Size(1492, 143)
        Me.ribbonControl1.StatusBar = Me.RibbonStatusBar1
        '
        'bbiUpdateSnapshotDB
        '
        Me.bbiUpdateSnapshotDB.Caption = "Update Snapshot Database Connection"
        Me.bbiUpdateSnapshotDB.Enabled = False
        Me.bbiUpdateSnapshotDB.Id = 3
        Me.bbiUpdateSnapshotDB.ImageOptions.Image = CType(resources.GetObject("bbiUpdateSnapshotDB.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiUpdateSnapshotDB.ImageOptions.LargeImage = CType(resources.GetObject("bbiUpdateSnapshotDB.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiUpdateSnapshotDB.Name = "bbiUpdateSnapshotDB"
        Me.bbiUpdateSnapshotDB.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiUpdateBusSysDB
        '
        Me.bbiUpdateBusSysDB.Caption = "Update Business System Database Connection"
        Me.bbiUpdateBusSysDB.Id = 4
        Me.bbiUpdateBusSysDB.ImageOptions.Image = CType(resources.GetObject("bbiUpdateBusSysDB.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiUpdateBusSysDB.ImageOptions.LargeImage = CType(resources.GetObject("bbiUpdateBusSysDB.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiUpdateBusSysDB.Name = "bbiUpdateBusSysDB"
        '
        'bbiNewReport
        '
        Me.bbiNewReport.Caption = "New Report"
        Me.bbiNewReport.Enabled = False
        Me.bbiNewReport.Id = 5
        Me.bbiNewReport.ImageOptions.Image = CType(resources.GetObject("bbiNewReport.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiNewReport.ImageOptions.LargeImage = CType(resources.GetObject("bbiNewReport.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiNewReport.Name = "bbiNewReport"
        Me.bbiNewReport.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiNewDashboard
        '
        Me.bbiNewDashboard.Caption = "New Dashboard"
        Me.bbiNewDashboard.Enabled = False
        Me.bbiNewDashboard.Id = 6
        Me.bbiNewDashboard.ImageOptions.Image = CType(resources.GetObject("bbiNewDashboard.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiNewDashboard.ImageOptions.LargeImage = CType(resources.GetObject("bbiNewDashboard.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiNewDashboard.LargeWidth = 80
        Me.bbiNewDashboard.Name = "bbiNewDashboard"
        Me.bbiNewDashboard.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiNewCustomReport
        '
        Me.bbiNewCustomReport.Caption = "New Customer Report"
        Me.bbiNewCustomReport.Enabled = False
        Me.bbiNewCustomReport.Id = 7
        Me.bbiNewCustomReport.ImageOptions.Image = CType(resources.GetObject("bbiNewCustomReport.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiNewCustomReport.ImageOptions.LargeImage = CType(resources.GetObject("bbiNewCustomReport.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiNewCustomReport.Name = "bbiNewCustomReport"
        Me.bbiNewCustomReport.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiNewCustomDashboard
        '
        Me.bbiNewCustomDashboard.Caption = "New Custom Dashboard"
        Me.bbiNewCustomDashboard.Enabled = False
        Me.bbiNewCustomDashboard.Id = 8
        Me.bbiNewCustomDashboard.ImageOptions.Image = CType(resources.GetObject("bbiNewCustomDashboard.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiNewCustomDashboard.ImageOptions.LargeImage = CType(resources.GetObject("bbiNewCustomDashboard.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiNewCustomDashboard.LargeWidth = 80
        Me.bbiNewCustomDashboard.Name = "bbiNewCustomDashboard"
        Me.bbiNewCustomDashboard.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiViewDashboard
        '
        Me.bbiViewDashboard.Caption = "View Dashboard"
        Me.bbiViewDashboard.Id = 9
        Me.bbiViewDashboard.ImageOptions.Image = My.Resources.Resources._1404126069_255874
        Me.bbiViewDashboard.ImageOptions.LargeImage = My.Resources.Resources._1404126069_255874
        Me.bbiViewDashboard.LargeWidth = 80
        Me.bbiViewDashboard.Name = "bbiViewDashboard"
        '
        'bbiEditDashboard
        '
        Me.bbiEditDashboard.Caption = "Edit Dashboard"
        Me.bbiEditDashboard.Enabled = False
        Me.bbiEditDashboard.Id = 10
        Me.bbiEditDashboard.ImageOptions.Image = CType(resources.GetObject("bbiEditDashboard.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiEditDashboard.ImageOptions.LargeImage = CType(resources.GetObject("bbiEditDashboard.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiEditDashboard.LargeWidth = 80
        Me.bbiEditDashboard.Name = "bbiEditDashboard"
        Me.bbiEditDashboard.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiEditReport
        '
        Me.bbiEditReport.Caption = "Edit Report"
        Me.bbiEditReport.Enabled = False
        Me.bbiEditReport.Id = 11
        Me.bbiEditReport.ImageOptions.Image = CType(resources.GetObject("bbiEditReport.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiEditReport.ImageOptions.LargeImage = CType(resources.GetObject("bbiEditReport.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiEditReport.Name = "bbiEditReport"
        Me.bbiEditReport.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiViewReport
        '
        Me.bbiViewReport.Caption = "View Report"
        Me.bbiViewReport.Id = 12
        Me.bbiViewReport.ImageOptions.Image = CType(resources.GetObject("bbiViewReport.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiViewReport.ImageOptions.LargeImage = My.Resources.Resources._1404126069_255874
        Me.bbiViewReport.Name = "bbiViewReport"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "test button to load report into db"
        Me.BarButtonItem4.Enabled = False
        Me.BarButtonItem4.Id = 13
        Me.BarButtonItem4.Name = "BarButtonItem4"
        Me.BarButtonItem4.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "test button to load dashboard into database"
        Me.BarButtonItem5.Enabled = False
        Me.BarButtonItem5.Id = 14
        Me.BarButtonItem5.LargeWidth = 80
        Me.BarButtonItem5.Name = "BarButtonItem5"
        Me.BarButtonItem5.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiRefreshReportList
        '
        Me.bbiRefreshReportList.Caption = "Refresh"
        Me.bbiRefreshReportList.Id = 16
        Me.bbiRefreshReportList.ImageOptions.Image = CType(resources.GetObject("bbiRefreshReportList.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiRefreshReportList.ImageOptions.LargeImage = CType(resources.GetObject("bbiRefreshReportList.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiRefreshReportList.Name = "bbiRefreshReportList"
        '
        'bbiRefreshDashboards
        '
        Me.bbiRefreshDashboards.Caption = "Refresh"
        Me.bbiRefreshDashboards.Id = 17
        Me.bbiRefreshDashboards.ImageOptions.Image = CType(resources.GetObject("bbiRefreshDashboards.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiRefreshDashboards.ImageOptions.LargeImage = CType(resources.GetObject("bbiRefreshDashboards.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiRefreshDashboards.LargeWidth = 80
        Me.bbiRefreshDashboards.Name = "bbiRefreshDashboards"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "New View"
        Me.BarButtonItem6.Id = 18
        Me.BarButtonItem6.ImageOptions.Image = CType(resources.GetObject("BarButtonItem6.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem6.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem6.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem6.LargeWidth = 80
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "Edit View"
        Me.BarButtonItem7.Enabled = False
        Me.BarButtonItem7.Id = 19
        Me.BarButtonItem7.ImageOptions.Image = CType(resources.GetObject("BarButtonItem7.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem7.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem7.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem7.LargeWidth = 80
        Me.BarButtonItem7.Name = "BarButtonItem7"
        Me.BarButtonItem7.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "Delete View"
        Me.BarButtonItem8.Enabled = False
        Me.BarButtonItem8.Id = 20
        Me.BarButtonItem8.ImageOptions.Image = CType(resources.GetObject("BarButtonItem8.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem8.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem8.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem8.LargeWidth = 80
        Me.BarButtonItem8.Name = "BarButtonItem8"
        Me.BarButtonItem8.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "BarButtonItem9"
        Me.BarButtonItem9.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItem9.Id = 21
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "BarButtonItem10"
        Me.BarButtonItem10.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarButtonItem10.Id = 22
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "BarStaticItem1"
        Me.BarStaticItem1.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BarStaticItem1.Id = 23
        Me.BarStaticItem1.Name = "BarStaticItem1"
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.BarStaticItem2.Caption = "v0.0.0.0"
        Me.BarStaticItem2.Id = 24
        Me.BarStaticItem2.Name = "BarStaticItem2"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "Add View to Database"
        Me.BarButtonItem11.Enabled = False
        Me.BarButtonItem11.Id = 25
        Me.BarButtonItem11.ImageOptions.Image = CType(resources.GetObject("BarButtonItem11.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem11.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem11.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem11.LargeWidth = 80
        Me.BarButtonItem11.Name = "BarButtonItem11"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
    Friend WithEvents BarButtonItem14 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem15 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFRAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFRGeneralLedger As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFRInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFRSales As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFRPurchasing As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFRJobCosting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFRAssemblyBOM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFRLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFRIncidentsCRM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFRService As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem30 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRALL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRGeneralLedger As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRSales As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRPurchasing As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRJobCosting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRAssemblyBOM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRIncidentsCRM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRService As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem41 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCRAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCRGeneralLedger As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCRInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCRSales As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCRPurchasing As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCRJobCosting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCRAssemblyBOM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCRLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCRIncidentsCRM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCRService As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItemBusinessSystemDatabase As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem12 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarButtonItem16 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem17 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem18 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemViewsRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemViewsCopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemMigrateView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemCommunityMigrate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiManageRolePermissions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStoredProcMigrate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStoredProcNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStoredProcEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStoredProcDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStoredProcAddToDB As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStoredProcRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStoredProcCopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemDeleteCustomDashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemDeleteCommunityDashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemCustomDashboardCopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem20 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshHomeDashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiViewDashboardHome As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshHome As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClearHome As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtRefreshTimeBar As DevExpress.XtraBars.BarEditItem
    Friend WithEvents txtRefreshTime As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents chkAutoRefreshBar As DevExpress.XtraBars.BarEditItem
    Friend WithEvents chkAutoRefresh As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents PurchaseBtn As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpHome As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup33 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup34 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpDashboards As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup6 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgDFavorites As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgDCategories As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup9 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroupCommunityMigrate As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpCustomDashboards As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup17 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup16 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup29 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpFavoriteDashboards As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup18 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup20 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup21 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpReports As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup7 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup25 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup26 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup8 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpCustomReports As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup27 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup28 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpFavoriteReports As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup22 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup23 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup24 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpDatabaseViews As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup10 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup30 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpDatabaseStoredProcs As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup31 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup32 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpProductVersions As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup11 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpCustomers As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgCustomers As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpSettings As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup13 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgGeneral As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup15 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup12 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSettingsOther As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup35 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemPopupContainerEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents RibbonStatusBar1 As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabpageHome As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PopupContainerSearch As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents GridControlDashboardHome As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewDashboardHome As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn45 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemHyperLinkEdit9 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents RepositoryItemCheckEdit14 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit15 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LblNoDefault As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HomeDashboardViewer As DevExpress.DashboardWin.DashboardViewer
    Friend WithEvents tabpageDashboards As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcDashboards As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewDashboards As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDashboardName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcDashboardDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcYoutube As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemHyperLinkEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents gcCategoryName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcDashboardFavorite As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEditDashboardFavorite As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumnCommunityIsCompatible As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit7 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents MemoEditCommonDashDescription As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents tabpageCustomDashboards As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcCustomDashboards As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridviewCustomDashboards As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemHyperLinkEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcCustomDashboardFavorite As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEditCustomDashboardFavorite As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumnCustomIsCompatible As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit8 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents SplitterControl2 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents MemoEditCustomDashDescription As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents tabpageFavoriteDashboards As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcFavoriteDashboards As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFavoriteDashboards As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemHyperLinkEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents SplitterControl3 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents MemoEditFavoriteDashDescription As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents tabpageReports As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcReports As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewReports As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcReportName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReportDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReportYoutube As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemHyperLinkEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents tabpageCustomReports As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcCustomReports As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridviewCustomReports As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemHyperLinkEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents tabpageFavoriteReports As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcFavoriteReports As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridviewFavoriteReports As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemHyperLinkEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents tabpageDatabaseViews As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcViews As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridviewViews As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcViewName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcSQL As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcIsCommon As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcViewIsCustom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tabpageDatabaseStoredProcs As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcStoredProcs As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStoredProcs As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit9 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tabpageProductVersions As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcProductVersions As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvProductVersions As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcProductVersionVersionString As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tabpageCustomers As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcCustomers As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCustomers As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcCustomerName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcServerName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcSerialNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcSubscriptionType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcSubscriptionMonthly As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcSubscriptionYearly As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcPartnerName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcIsPartner As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEditIsPartner As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents gcIsActive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tabpageSettings As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnPopupClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PopupSearch As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents RibbonPageGroup14 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem13 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents contextMenuStripDashboards As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemViewDashboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNewDashboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEditDashboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemDeleteDashboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripMenuItemDashboardFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripMenuItemDashboardRemoveFavorite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetHomeDashboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExpandAllGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContractAllGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup19 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents contextMenuStripReports As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents toolStripMenuItemReportFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripMenuItemReportRemoveFavorite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents RepositoryItemHyperLinkEdit8 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents RepositoryItemCheckEdit12 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit13 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn39 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn40 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn41 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn42 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn43 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn44 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents timerRefresh As System.Windows.Forms.Timer
End Class
