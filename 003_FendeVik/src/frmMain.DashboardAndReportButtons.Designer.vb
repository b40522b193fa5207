Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bbiUpdateSnapshotDB As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiUpdateBusSysDB As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNewReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNewDashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNewCustomReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNewCustomDashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiViewDashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditDashboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiViewReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshReportList As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiRefreshDashboards As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
End Class
