Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddProductVersion As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItemProduct As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItemVersion As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiWebUpdateDashboards As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiManageLogins As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiWebUpdateReports As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddCustomer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditCustomer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGenerateLicenceFile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiViewLicense As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem4 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem5 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem6 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem7 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItemServerName As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiEditCustomDashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiViewCustomDashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCustomDashboardRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem8 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItemDatabaseName As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem10 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem9 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem11 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiEditCustomReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiViewCustomReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshCustomerReportList As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonGalleryBarItemSkinSelector As DevExpress.XtraBars.RibbonGalleryBarItem
End Class
