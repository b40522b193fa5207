Partial Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bbiManagePermissions As DevExpress.XtraBars.BarButtonItem

End Class
