Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bbiFavoriteDashboardViewDashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFavoriteDashboardsAllDashboards As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFavoriteDashboardsGeneralLedger As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFavoriteDashboardsInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFavoriteDashboardsSales As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFavoriteDashboardsPurchasing As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFavoriteDashboardsJobCosting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFavoriteDashboardsAssemblyBOM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFavoriteDashboardsLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFavoriteDashboardsIncidentsCRM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFavoriteDashboardsService As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFavoriteDashboardsRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCopyCustomerNameAndSerialClipboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRequestDashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiGenerateLicenceEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCustomConnectionStrings As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddToVision As DevExpress.XtraBars.BarButtonItem
End Class
