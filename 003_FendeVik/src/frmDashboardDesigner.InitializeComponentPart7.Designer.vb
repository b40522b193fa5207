Partial Class frmDashboardDesigner
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        CommonItemDesignRibbonPageGroup9.ItemLinks.Add(Me.EditItemNamesBarItem1)
        CommonItemDesignRibbonPageGroup9.Name = "CommonItemDesignRibbonPageGroup9"
        PivotInitialStateRibbonPageGroup1.ItemLinks.Add(Me.PivotInitialStateBarItem1)
        PivotInitialStateRibbonPageGroup1.Name = "PivotInitialStateRibbonPageGroup1"
        PivotLayoutRibbonPageGroup1.ItemLinks.Add(Me.PivotShowTotalsBarItem1)
        PivotLayoutRibbonPageGroup1.ItemLinks.Add(Me.PivotShowGrandTotalsBarItem1)
        PivotLayoutRibbonPageGroup1.ItemLinks.Add(Me.PivotLayoutTypeBarItem1)
        PivotLayoutRibbonPageGroup1.ItemLinks.Add(Me.PivotRowTotalsPositionBarItem1)
        PivotLayoutRibbonPageGroup1.ItemLinks.Add(Me.PivotColumnTotalsPositionBarItem1)
        PivotLayoutRibbonPageGroup1.ItemLinks.Add(Me.PivotValuesPositionBarItem1)
        PivotLayoutRibbonPageGroup1.ItemLinks.Add(Me.PivotResetLayoutOptionsBarItem1)
        PivotLayoutRibbonPageGroup1.Name = "PivotLayoutRibbonPageGroup1"
        GridToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        GridToolsRibbonPageCategory1.Name = "GridToolsRibbonPageCategory1"
        GridToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage2, Me.DashboardItemDesignRibbonPage1})
        GridToolsRibbonPageCategory1.Visible = False
        DataRibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup2, Me.MasterFilterRibbonPageGroup1, Me.InteractivitySettingsRibbonPageGroup2})
        DataRibbonPage2.Name = "DataRibbonPage2"
        DataRibbonPage2.Visible = False
        FilteringRibbonPageGroup2.ItemLinks.Add(Me.EditFilterBarItem1)
        FilteringRibbonPageGroup2.ItemLinks.Add(Me.ClearFilterBarItem1)
        FilteringRibbonPageGroup2.Name = "FilteringRibbonPageGroup2"
        MasterFilterRibbonPageGroup1.ItemLinks.Add(Me.MasterFilterBarItem1)
        MasterFilterRibbonPageGroup1.ItemLinks.Add(Me.MultipleValuesMasterFilterBarItem1)
        MasterFilterRibbonPageGroup1.ItemLinks.Add(Me.DrillDownBarItem1)
        MasterFilterRibbonPageGroup1.Name = "MasterFilterRibbonPageGroup1"
        InteractivitySettingsRibbonPageGroup2.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        InteractivitySettingsRibbonPageGroup2.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        InteractivitySettingsRibbonPageGroup2.Name = "InteractivitySettingsRibbonPageGroup2"
        DashboardItemDesignRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonItemDesignRibbonPageGroup1, Me.GridStyleRibbonPageGroup1, Me.GridLayoutRibbonPageGroup1, Me.GridColumnWidthModeRibbonPageGroup1})
        DashboardItemDesignRibbonPage1.Name = "DashboardItemDesignRibbonPage1"
        DashboardItemDesignRibbonPage1.Visible = False
        CommonItemDesignRibbonPageGroup1.ItemLinks.Add(Me.ShowItemCaptionBarItem1)
        CommonItemDesignRibbonPageGroup1.ItemLinks.Add(Me.EditItemNamesBarItem1)
        CommonItemDesignRibbonPageGroup1.Name = "CommonItemDesignRibbonPageGroup1"
        GridStyleRibbonPageGroup1.ItemLinks.Add(Me.GridHorizontalLinesBarItem1)
        GridStyleRibbonPageGroup1.ItemLinks.Add(Me.GridVerticalLinesBarItem1)
        GridStyleRibbonPageGroup1.ItemLinks.Add(Me.GridBandedRowsBarItem1)
        GridStyleRibbonPageGroup1.Name = "GridStyleRibbonPageGroup1"
        GridLayoutRibbonPageGroup1.ItemLinks.Add(Me.GridMergeCellsBarItem1)
        GridLayoutRibbonPageGroup1.ItemLinks.Add(Me.GridColumnHeadersBarItem1)
        GridLayoutRibbonPageGroup1.ItemLinks.Add(Me.GridWordWrapBarItem1)
        GridLayoutRibbonPageGroup1.Name = "GridLayoutRibbonPageGroup1"
        GridColumnWidthModeRibbonPageGroup1.ItemLinks.Add(Me.GridAutoFitToContentsColumnWidthModeBarItem1)
        GridColumnWidthModeRibbonPageGroup1.ItemLinks.Add(Me.GridAutoFitToGridColumnWidthModeBarItem1)
        GridColumnWidthModeRibbonPageGroup1.ItemLinks.Add(Me.ManualGridColumnWidthModeBarItem1)
        GridColumnWidthModeRibbonPageGroup1.Name = "GridColumnWidthModeRibbonPageGroup1"
        ChartToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        ChartToolsRibbonPageCategory1.Name = "ChartToolsRibbonPageCategory1"
        ChartToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage3, Me.DashboardItemDesignRibbonPage2})
        ChartToolsRibbonPageCategory1.Visible = False
        DataRibbonPage3.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup3, Me.MasterFilterRibbonPageGroup2, Me.InteractivitySettingsRibbonPageGroup3, Me.TargetDimensionsRibbonPageGroup1})
        DataRibbonPage3.Name = "DataRibbonPage3"
        DataRibbonPage3.Visible = False
        FilteringRibbonPageGroup3.ItemLinks.Add(Me.EditFilterBarItem1)
        FilteringRibbonPageGroup3.ItemLinks.Add(Me.ClearFilterBarItem1)
        FilteringRibbonPageGroup3.Name = "FilteringRibbonPageGroup3"
        MasterFilterRibbonPageGroup2.ItemLinks.Add(Me.MasterFilterBarItem1)
        MasterFilterRibbonPageGroup2.ItemLinks.Add(Me.MultipleValuesMasterFilterBarItem1)
        MasterFilterRibbonPageGroup2.ItemLinks.Add(Me.DrillDownBarItem1)
        MasterFilterRibbonPageGroup2.Name = "MasterFilterRibbonPageGroup2"
        InteractivitySettingsRibbonPageGroup3.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        InteractivitySettingsRibbonPageGroup3.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        InteractivitySettingsRibbonPageGroup3.Name = "InteractivitySettingsRibbonPageGroup3"
        TargetDimensionsRibbonPageGroup1.ItemLinks.Add(Me.ChartTargetDimensionsArgumentsBarItem1)
        TargetDimensionsRibbonPageGroup1.ItemLinks.Add(Me.ChartTargetDimensionsSeriesBarItem1)
        TargetDimensionsRibbonPageGroup1.ItemLinks.Add(Me.ChartTargetDimensionsPointsBarItem1)
        TargetDimensionsRibbonPageGroup1.Name = "TargetDimensionsRibbonPageGroup1"
        DashboardItemDesignRibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonItemDesignRibbonPageGroup2, Me.ChartLayoutPageGroup1, Me.ChartLegendPositionPageGroup1, Me.ChartStylePageGroup1, Me.ColoringOptionsRibbonPageGroup1})
        DashboardItemDesignRibbonPage2.Name = "DashboardItemDesignRibbonPage2"
        DashboardItemDesignRibbonPage2.Visible = False
        CommonItemDesignRibbonPageGroup2.ItemLinks.Add(Me.ShowItemCaptionBarItem1)
        CommonItemDesignRibbonPageGroup2.ItemLinks.Add(Me.EditItemNamesBarItem1)
        CommonItemDesignRibbonPageGroup2.Name = "CommonItemDesignRibbonPageGroup2"
        ChartLayoutPageGroup1.ItemLinks.Add(Me.ChartRotateBarItem1)
        ChartLayoutPageGroup1.ItemLinks.Add(Me.ChartXAxisSettingsBarItem1)
        ChartLayoutPageGroup1.ItemLinks.Add(Me.ChartYAxisSettingsBarItem1)
        ChartLayoutPageGroup1.Name = "ChartLayoutPageGroup1"
        ChartLegendPositionPageGroup1.ItemLinks.Add(Me.ChartShowLegendBarItem1)
        ChartLegendPositionPageGroup1.ItemLinks.Add(Me.GalleryChartLegendPositionItem1)
        ChartLegendPositionPageGroup1.Name = "ChartLegendPositionPageGroup1"
        ChartStylePageGroup1.ItemLinks.Add(Me.GalleryChartSeriesTypeItem1)
        ChartStylePageGroup1.Name = "ChartStylePageGroup1"
        ColoringOptionsRibbonPageGroup1.ItemLinks.Add(Me.UseGlobalColorsBarItem1)
        ColoringOptionsRibbonPageGroup1.ItemLinks.Add(Me.UseLocalColorsBarItem1)
        ColoringOptionsRibbonPageGroup1.ItemLinks.Add(Me.EditActualColorsBarItem1)
        ColoringOptionsRibbonPageGroup1.Name = "ColoringOptionsRibbonPageGroup1"
        PiesToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        PiesToolsRibbonPageCategory1.Name = "PiesToolsRibbonPageCategory1"
        PiesToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage4, Me.DashboardItemDesignRibbonPage3})
        PiesToolsRibbonPageCategory1.Visible = False
        DataRibbonPage4.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup4, Me.MasterFilterRibbonPageGroup3, Me.InteractivitySettingsRibbonPageGroup4, Me.TargetDimensionsRibbonPageGroup2})
        DataRibbonPage4.Name = "DataRibbonPage4"
        DataRibbonPage4.Visible = False
        FilteringRibbonPageGroup4.ItemLinks.Add(Me.EditFilterBarItem1)
        FilteringRibbonPageGroup4.ItemLinks.Add(Me.ClearFilterBarItem1)
        FilteringRibbonPageGroup4.Name = "FilteringRibbonPageGroup4"
        MasterFilterRibbonPageGroup3.ItemLinks.Add(Me.MasterFilterBarItem1)
        MasterFilterRibbonPageGroup3.ItemLinks.Add(Me.MultipleValuesMasterFilterBarItem1)
        MasterFilterRibbonPageGroup3.ItemLinks.Add(Me.DrillDownBarItem1)
        MasterFilterRibbonPageGroup3.Name = "MasterFilterRibbonPageGroup3"
        InteractivitySettingsRibbonPageGroup4.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        InteractivitySettingsRibbonPageGroup4.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        InteractivitySettingsRibbonPageGroup4.Name = "InteractivitySettingsRibbonPageGroup4"
        TargetDimensionsRibbonPageGroup2.ItemLinks.Add(Me.PieTargetDimensionsArgumentsBarItem1)
        TargetDimensionsRibbonPageGroup2.ItemLinks.Add(Me.PieTargetDimensionsSeriesBarItem1)
        TargetDimensionsRibbonPageGroup2.ItemLinks.Add(Me.PieTargetDimensionsPointsBarItem1)
        TargetDimensionsRibbonPageGroup2.Name = "TargetDimensionsRibbonPageGroup2"
        DashboardItemDesignRibbonPage3.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonItemDesignRibbonPageGroup3, Me.ContentArrangementRibbonPageGroup1, Me.PieLabelsRibbonPageGroup1, Me.PieStyleRibbonPageGroup1, Me.ColoringOptionsRibbonPageGroup2})
        DashboardItemDesignRibbonPage3.Name = "DashboardItemDesignRibbonPage3"
        DashboardItemDesignRibbonPage3.Visible = False
        CommonItemDesignRibbonPageGroup3.ItemLinks.Add(Me.ShowItemCaptionBarItem1)
        CommonItemDesignRibbonPageGroup3.ItemLinks.Add(Me.EditItemNamesBarItem1)
        CommonItemDesignRibbonPageGroup3.Name = "CommonItemDesignRibbonPageGroup3"
        ContentArrangementRibbonPageGroup1.ItemLinks.Add(Me.ContentAutoArrangeBarItem1)
        ContentArrangementRibbonPageGroup1.ItemLinks.Add(Me.ContentArrangeInColumnsBarItem1)
        ContentArrangementRibbonPageGroup1.ItemLinks.Add(Me.ContentArrangeInRowsBarItem1)
        ContentArrangementRibbonPageGroup1.ItemLinks.Add(Me.ContentArrangementCountBarItem1)
        ContentArrangementRibbonPageGroup1.Name = "ContentArrangementRibbonPageGroup1"
        PieLabelsRibbonPageGroup1.ItemLinks.Add(Me.PieLabelsDataLabelsBarItem1)
        PieLabelsRibbonPageGroup1.ItemLinks.Add(Me.PieTooltipsBarItem1)
        PieLabelsRibbonPageGroup1.ItemLinks.Add(Me.PieShowCaptionsBarItem1)
        PieLabelsRibbonPageGroup1.ItemLinks.Add(Me.PieLabelPositionBarItem1)
        PieLabelsRibbonPageGroup1.Name = "PieLabelsRibbonPageGroup1"
        PieStyleRibbonPageGroup1.ItemLinks.Add(Me.PieStylePieBarItem1)
        PieStyleRibbonPageGroup1.ItemLinks.Add(Me.PieStyleDonutBarItem1)
        PieStyleRibbonPageGroup1.Name = "PieStyleRibbonPageGroup1"
        ColoringOptionsRibbonPageGroup2.ItemLinks.Add(Me.UseGlobalColorsBarItem1)
        ColoringOptionsRibbonPageGroup2.ItemLinks.Add(Me.UseLocalColorsBarItem1)
        ColoringOptionsRibbonPageGroup2.ItemLinks.Add(Me.EditActualColorsBarItem1)
        ColoringOptionsRibbonPageGroup2.Name = "ColoringOptionsRibbonPageGroup2"
        GaugesToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        GaugesToolsRibbonPageCategory1.Name = "GaugesToolsRibbonPageCategory1"
        GaugesToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage5, Me.DashboardItemDesignRibbonPage4})
        GaugesToolsRibbonPageCategory1.Visible = False
        DataRibbonPage5.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup5, Me.MasterFilterRibbonPageGroup4, Me.InteractivitySettingsRibbonPageGroup5})
        DataRibbonPage5.Name = "DataRibbonPage5"
        DataRibbonPage5.Visible = False
        FilteringRibbonPageGroup5.ItemLinks.Add(Me.EditFilterBarItem1)
        FilteringRibbonPageGroup5.ItemLinks.Add(Me.ClearFilterBarItem1)
        FilteringRibbonPageGroup5.Name = "FilteringRibbonPageGroup5"
        MasterFilterRibbonPageGroup4.ItemLinks.Add(Me.MasterFilterBarItem1)
        MasterFilterRibbonPageGroup4.ItemLinks.Add(Me.MultipleValuesMasterFilterBarItem1)
        MasterFilterRibbonPageGroup4.ItemLinks.Add(Me.DrillDownBarItem1)
        MasterFilterRibbonPageGroup4.Name = "MasterFilterRibbonPageGroup4"
        InteractivitySettingsRibbonPageGroup5.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        InteractivitySettingsRibbonPageGroup5.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        InteractivitySettingsRibbonPageGroup5.Name = "InteractivitySettingsRibbonPageGroup5"
        DashboardItemDesignRibbonPage4.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonItemDesignRibbonPageGroup4, Me.ContentArrangementRibbonPageGroup2, Me.GaugeStyleRibbonPageGroup1, Me.GaugesLabelsRibbonPageGroup1})
        DashboardItemDesignRibbonPage4.Name = "DashboardItemDesignRibbonPage4"
        DashboardItemDesignRibbonPage4.Visible = False
        CommonItemDesignRibbonPageGroup4.ItemLinks.Add(Me.ShowItemCaptionBarItem1)
        CommonItemDesignRibbonPageGroup4.ItemLinks.Add(Me.EditItemNamesBarItem1)
        CommonItemDesignRibbonPageGroup4.Name = "CommonItemDesignRibbonPageGroup4"
        ContentArrangementRibbonPageGroup2.ItemLinks.Add(Me.ContentAutoArrangeBarItem1)
        ContentArrangementRibbonPageGroup2.ItemLinks.Add(Me.ContentArrangeInColumnsBarItem1)
        ContentArrangementRibbonPageGroup2.ItemLinks.Add(Me.ContentArrangeInRowsBarItem1)
        ContentArrangementRibbonPageGroup2.ItemLinks.Add(Me.ContentArrangementCountBarItem1)
        ContentArrangementRibbonPageGroup2.Name = "ContentArrangementRibbonPageGroup2"
        GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleFullCircularBarItem1)
        GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleHalfCircularBarItem1)
        GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleLeftQuarterCircularBarItem1)
        GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleRightQuarterCircularBarItem1)
        GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleThreeForthCircularBarItem1)
        GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleLinearHorizontalBarItem1)
        GaugeStyleRibbonPageGroup1.ItemLinks.Add(Me.GaugeStyleLinearVerticalBarItem1)
        GaugeStyleRibbonPageGroup1.Name = "GaugeStyleRibbonPageGroup1"
        GaugesLabelsRibbonPageGroup1.ItemLinks.Add(Me.GaugeShowCaptionsBarItem1)
        GaugesLabelsRibbonPageGroup1.Name = "GaugesLabelsRibbonPageGroup1"
        CardsToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        CardsToolsRibbonPageCategory1.Name = "CardsToolsRibbonPageCategory1"
        CardsToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage6, Me.DashboardItemDesignRibbonPage5})
        CardsToolsRibbonPageCategory1.Visible = False
        DataRibbonPage6.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup6, Me.MasterFilterRibbonPageGroup5, Me.InteractivitySettingsRibbonPageGroup6})
        DataRibbonPage6.Name = "DataRibbonPage6"
        DataRibbonPage6.Visible = False
        FilteringRibbonPageGroup6.ItemLinks.Add(Me.EditFilterBarItem1)
        FilteringRibbonPageGroup6.ItemLinks.Add(Me.ClearFilterBarItem1)
        FilteringRibbonPageGroup6.Name = "FilteringRibbonPageGroup6"
        MasterFilterRibbonPageGroup5.ItemLinks.Add(Me.MasterFilterBarItem1)
        MasterFilterRibbonPageGroup5.ItemLinks.Add(Me.MultipleValuesMasterFilterBarItem1)
        MasterFilterRibbonPageGroup5.ItemLinks.Add(Me.DrillDownBarItem1)
        MasterFilterRibbonPageGroup5.Name = "MasterFilterRibbonPageGroup5"
        InteractivitySettingsRibbonPageGroup6.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        InteractivitySettingsRibbonPageGroup6.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        InteractivitySettingsRibbonPageGroup6.Name = "InteractivitySettingsRibbonPageGroup6"
        DashboardItemDesignRibbonPage5.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonItemDesignRibbonPageGroup5, Me.ContentArrangementRibbonPageGroup3})
        DashboardItemDesignRibbonPage5.Name = "DashboardItemDesignRibbonPage5"
        DashboardItemDesignRibbonPage5.Visible = False
        CommonItemDesignRibbonPageGroup5.ItemLinks.Add(Me.ShowItemCaptionBarItem1)
        CommonItemDesignRibbonPageGroup5.ItemLinks.Add(Me.EditItemNamesBarItem1)
        CommonItemDesignRibbonPageGroup5.Name = "CommonItemDesignRibbonPageGroup5"
        ContentArrangementRibbonPageGroup3.ItemLinks.Add(Me.ContentAutoArrangeBarItem1)
        ContentArrangementRibbonPageGroup3.ItemLinks.Add(Me.ContentArrangeInColumnsBarItem1)
        ContentArrangementRibbonPageGroup3.ItemLinks.Add(Me.ContentArrangeInRowsBarItem1)
        ContentArrangementRibbonPageGroup3.ItemLinks.Add(Me.ContentArrangementCountBarItem1)
        ContentArrangementRibbonPageGroup3.Name = "ContentArrangementRibbonPageGroup3"
        RangeFilterToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        RangeFilterToolsRibbonPageCategory1.Name = "RangeFilterToolsRibbonPageCategory1"
        RangeFilterToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage7, Me.DashboardItemDesignRibbonPage8})
        RangeFilterToolsRibbonPageCategory1.Visible = False
        DataRibbonPage7.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup7, Me.InteractivitySettingsRibbonPageGroup7})
        DataRibbonPage7.Name = "DataRibbonPage7"
        DataRibbonPage7.Visible = False
        FilteringRibbonPageGroup7.ItemLinks.Add(Me.EditFilterBarItem1)
        FilteringRibbonPageGroup7.ItemLinks.Add(Me.ClearFilterBarItem1)
        FilteringRibbonPageGroup7.Name = "FilteringRibbonPageGroup7"
        InteractivitySettingsRibbonPageGroup7.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        InteractivitySettingsRibbonPageGroup7.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        InteractivitySettingsRibbonPageGroup7.Name = "InteractivitySettingsRibbonPageGroup7"
        DashboardItemDesignRibbonPage8.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonItemDesignRibbonPageGroup8, Me.RangeFilterSeriesTypeRibbonPageGroup1, Me.RangeFilterInteractivityRibbonPageGroup1, Me.ColoringOptionsRibbonPageGroup4})
        DashboardItemDesignRibbonPage8.Name = "DashboardItemDesignRibbonPage8"
        DashboardItemDesignRibbonPage8.Visible = False
        CommonItemDesignRibbonPageGroup8.ItemLinks.Add(Me.ShowItemCaptionBarItem1)
        CommonItemDesignRibbonPageGroup8.ItemLinks.Add(Me.EditItemNamesBarItem1)
        CommonItemDesignRibbonPageGroup8.Name = "CommonItemDesignRibbonPageGroup8"
        RangeFilterSeriesTypeRibbonPageGroup1.ItemLinks.Add(Me.GalleryRangeFilterSeriesTypeItem1)
        RangeFilterSeriesTypeRibbonPageGroup1.Name = "RangeFilterSeriesTypeRibbonPageGroup1"
        RangeFilterInteractivityRibbonPageGroup1.ItemLinks.Add(Me.RangeFilterEditDateTimePeriodsBarItem1)
        RangeFilterInteractivityRibbonPageGroup1.Name = "RangeFilterInteractivityRibbonPageGroup1"
        ColoringOptionsRibbonPageGroup4.ItemLinks.Add(Me.UseGlobalColorsBarItem1)
        ColoringOptionsRibbonPageGroup4.ItemLinks.Add(Me.UseLocalColorsBarItem1)
        ColoringOptionsRibbonPageGroup4.ItemLinks.Add(Me.EditActualColorsBarItem1)
        ColoringOptionsRibbonPageGroup4.Name = "ColoringOptionsRibbonPageGroup4"
        ChoroplethMapToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        ChoroplethMapToolsRibbonPageCategory1.Name = "ChoroplethMapToolsRibbonPageCategory1"
        ChoroplethMapToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage8, Me.DashboardItemDesignRibbonPage10})
        ChoroplethMapToolsRibbonPageCategory1.Visible = False
        DataRibbonPage8.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup8, Me.MasterFilterRibbonPageGroup6, Me.InteractivitySettingsRibbonPageGroup8})
        DataRibbonPage8.Name = "DataRibbonPage8"
        DataRibbonPage8.Visible = False
        FilteringRibbonPageGroup8.ItemLinks.Add(Me.EditFilterBarItem1)
        FilteringRibbonPageGroup8.ItemLinks.Add(Me.ClearFilterBarItem1)
        FilteringRibbonPageGroup8.Name = "FilteringRibbonPageGroup8"
        MasterFilterRibbonPageGroup6.ItemLinks.Add(Me.MasterFilterBarItem1)
        MasterFilterRibbonPageGroup6.ItemLinks.Add(Me.MultipleValuesMasterFilterBarItem1)
        MasterFilterRibbonPageGroup6.Name = "MasterFilterRibbonPageGroup6"
        InteractivitySettingsRibbonPageGroup8.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        InteractivitySettingsRibbonPageGroup8.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        InteractivitySettingsRibbonPageGroup8.Name = "InteractivitySettingsRibbonPageGroup8"
        DashboardItemDesignRibbonPage10.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonItemDesignRibbonPageGroup10, Me.MapLegendPositionPageGroup1, Me.MapShapefileRibbonPageGroup1, Me.MapNavigationPageGroup1, Me.MapShapeLabelsAttributePageGroup1})
        DashboardItemDesignRibbonPage10.Name = "DashboardItemDesignRibbonPage10"
        DashboardItemDesignRibbonPage10.Visible = False
        CommonItemDesignRibbonPageGroup10.ItemLinks.Add(Me.ShowItemCaptionBarItem1)
        CommonItemDesignRibbonPageGroup10.ItemLinks.Add(Me.EditItemNamesBarItem1)
        CommonItemDesignRibbonPageGroup10.Name = "CommonItemDesignRibbonPageGroup10"
        MapLegendPositionPageGroup1.ItemLinks.Add(Me.MapShowLegendBarItem1)
        MapLegendPositionPageGroup1.ItemLinks.Add(Me.GalleryMapLegendPositionItem1)
        MapLegendPositionPageGroup1.Name = "MapLegendPositionPageGroup1"
        MapShapefileRibbonPageGroup1.ItemLinks.Add(Me.MapLoadBarItem1)
        MapShapefileRibbonPageGroup1.ItemLinks.Add(Me.MapImportBarItem1)
        MapShapefileRibbonPageGroup1.ItemLinks.Add(Me.MapDefaultShapefileBarItem1)
        MapShapefileRibbonPageGroup1.Name = "MapShapefileRibbonPageGroup1"
        MapNavigationPageGroup1.ItemLinks.Add(Me.MapLockNavigationBarItem1)
        MapNavigationPageGroup1.ItemLinks.Add(Me.MapFullExtentBarItem1)
        MapNavigationPageGroup1.Name = "MapNavigationPageGroup1"
        MapShapeLabelsAttributePageGroup1.ItemLinks.Add(Me.ChoroplethMapShapeLabelsAttributeBarItem1)
        MapShapeLabelsAttributePageGroup1.Name = "MapShapeLabelsAttributePageGroup1"
        GeoPointMapToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        GeoPointMapToolsRibbonPageCategory1.Name = "GeoPointMapToolsRibbonPageCategory1"
        GeoPointMapToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage9, Me.DashboardItemDesignRibbonPage11})
        GeoPointMapToolsRibbonPageCategory1.Visible = False
        DataRibbonPage9.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup9, Me.MasterFilterRibbonPageGroup7, Me.InteractivitySettingsRibbonPageGroup9, Me.GeoPointMapClusterizationRibbonPageGroup1})
        DataRibbonPage9.Name = "DataRibbonPage9"
        DataRibbonPage9.Visible = False
        FilteringRibbonPageGroup9.ItemLinks.Add(Me.EditFilterBarItem1)
        FilteringRibbonPageGroup9.ItemLinks.Add(Me.ClearFilterBarItem1)
        FilteringRibbonPageGroup9.Name = "FilteringRibbonPageGroup9"
        MasterFilterRibbonPageGroup7.ItemLinks.Add(Me.MasterFilterBarItem1)
        MasterFilterRibbonPageGroup7.ItemLinks.Add(Me.MultipleValuesMasterFilterBarItem1)
        MasterFilterRibbonPageGroup7.Name = "MasterFilterRibbonPageGroup7"
        InteractivitySettingsRibbonPageGroup9.ItemLinks.Add(Me.CrossDataSourceFilteringBarItem1)
        InteractivitySettingsRibbonPageGroup9.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        InteractivitySettingsRibbonPageGroup9.Name = "InteractivitySettingsRibbonPageGroup9"
        GeoPointMapClusterizationRibbonPageGroup1.ItemLinks.Add(Me.GeoPointMapClusterizationBarItem1)
        GeoPointMapClusterizationRibbonPageGroup1.Name = "GeoPointMapClusterizationRibbonPageGroup1"
        DashboardItemDesignRibbonPage11.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonItemDesignRibbonPageGroup11, Me.MapShapefileRibbonPageGroup2, Me.MapNavigationPageGroup2, Me.MapShapeLabelsAttributePageGroup2})
        DashboardItemDesignRibbonPage11.Name = "DashboardItemDesignRibbonPage11"
        DashboardItemDesignRibbonPage11.Visible = False
        CommonItemDesignRibbonPageGroup11.ItemLinks.Add(Me.ShowItemCaptionBarItem1)
        CommonItemDesignRibbonPageGroup11.ItemLinks.Add(Me.EditItemNamesBarItem1)
    End Sub

End Class
