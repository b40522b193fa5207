' Subclasses RibbonViewInfo without changes, forwarding the ribbon control to the base
' constructor.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.VisualEffects
Imports DevExpress.XtraBars.Ribbon.ViewInfo

Public Class RibbonBaseViewInfo
    Inherits RibbonViewInfo

    Public Sub New(ByVal ribbon As RibbonControl)
        MyBase.New(ribbon)
    End Sub
End Class
