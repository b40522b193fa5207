Public Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bbiCDGeneralLedger As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCDInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCDSales As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCDPurchasing As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCDJobCosting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCDAssembly As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCDLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem19 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCDIncidents As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCDService As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem22 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCDALL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem24 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem25 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDALL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDGeneralLedger As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDInventory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDSales As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDPurchasing As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDJobCosting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDAssembly As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDLabour As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDIncidents As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDService As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarCheckItem1 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarToggleSwitchItem1 As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents BarCheckItem2 As DevExpress.XtraBars.BarCheckItem
End Class
