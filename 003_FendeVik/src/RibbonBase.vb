''' <summary>The main form's ribbon, drawn through RibbonBaseViewInfo.</summary>
Public Class RibbonBase
    Inherits DevExpress.XtraBars.Ribbon.RibbonControl

    Protected Overrides Function CreateViewInfo() As DevExpress.XtraBars.Ribbon.ViewInfo.RibbonViewInfo
        Return New RibbonBaseViewInfo(Me)
    End Function

End Class
