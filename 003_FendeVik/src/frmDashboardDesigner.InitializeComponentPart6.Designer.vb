Partial Class frmDashboardDesigner
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDashboardDesigner))
        Dim ribbonGalleryBarItemChartLegendPosition1_Gallery_Group1 As DevExpress.DashboardWin.Bars.ChartInsideHorizontalLegendGalleryGroup = New DevExpress.DashboardWin.Bars.ChartInsideHorizontalLegendGalleryGroup()
        Dim chartLegendInsideTopLeftHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopLeftHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopLeftHorizontalGalleryItem()
        Dim chartLegendInsideTopCenterHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopCenterHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopCenterHorizontalGalleryItem()
        Dim chartLegendInsideTopRightHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopRightHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopRightHorizontalGalleryItem()
        Dim chartLegendInsideBottomLeftHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomLeftHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomLeftHorizontalGalleryItem()
        Dim chartLegendInsideBottomCenterHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomCenterHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomCenterHorizontalGalleryItem()
        Dim chartLegendInsideBottomRightHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomRightHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomRightHorizontalGalleryItem()
        Dim ribbonGalleryBarItemChartLegendPosition1_Gallery_Group2 As DevExpress.DashboardWin.Bars.ChartInsideVerticalLegendGalleryGroup = New DevExpress.DashboardWin.Bars.ChartInsideVerticalLegendGalleryGroup()
        Dim chartLegendInsideTopLeftVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopLeftVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopLeftVerticalGalleryItem()
        Dim chartLegendInsideTopCenterVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopCenterVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopCenterVerticalGalleryItem()
        Dim chartLegendInsideTopRightVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopRightVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopRightVerticalGalleryItem()
        Dim chartLegendInsideBottomLeftVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomLeftVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomLeftVerticalGalleryItem()
        Dim chartLegendInsideBottomCenterVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomCenterVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomCenterVerticalGalleryItem()
        Dim chartLegendInsideBottomRightVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomRightVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomRightVerticalGalleryItem()
        Dim ribbonGalleryBarItemChartLegendPosition1_Gallery_Group3 As DevExpress.DashboardWin.Bars.ChartOutsideHorizontalLegendGalleryGroup = New DevExpress.DashboardWin.Bars.ChartOutsideHorizontalLegendGalleryGroup()
        Dim chartLegendOutsideTopLeftHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendOutsideTopLeftHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideTopLeftHorizontalGalleryItem()
        Dim chartLegendOutsideTopCenterHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendOutsideTopCenterHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideTopCenterHorizontalGalleryItem()
        Dim chartLegendOutsideTopRightHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendOutsideTopRightHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideTopRightHorizontalGalleryItem()
        Dim chartLegendOutsideBottomLeftHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomLeftHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomLeftHorizontalGalleryItem()
        Dim chartLegendOutsideBottomCenterHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomCenterHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomCenterHorizontalGalleryItem()
        Dim chartLegendOutsideBottomRightHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomRightHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomRightHorizontalGalleryItem()
        Dim ribbonGalleryBarItemChartLegendPosition1_Gallery_Group4 As DevExpress.DashboardWin.Bars.ChartOutsideVerticalLegendGalleryGroup = New DevExpress.DashboardWin.Bars.ChartOutsideVerticalLegendGalleryGroup()
        Dim chartLegendOutsideTopLeftVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendOutsideTopLeftVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideTopLeftVerticalGalleryItem()
        Dim chartLegendOutsideTopRightVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendOutsideTopRightVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideTopRightVerticalGalleryItem()
        Dim chartLegendOutsideBottomLeftVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomLeftVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomLeftVerticalGalleryItem()
        Dim chartLegendOutsideBottomRightVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomRightVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomRightVerticalGalleryItem()
        Dim ribbonGalleryBarItemChartSeriesType1_Gallery_Group1 As DevExpress.DashboardWin.Bars.ChartBarSeriesGalleryGroup = New DevExpress.DashboardWin.Bars.ChartBarSeriesGalleryGroup()
        Dim chartBarSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartBarSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartBarSeriesGalleryItem()
        Dim chartStackedBarSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartStackedBarSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartStackedBarSeriesGalleryItem()
        Dim chartFullStackedBarSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartFullStackedBarSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartFullStackedBarSeriesGalleryItem()
        Dim ribbonGalleryBarItemChartSeriesType1_Gallery_Group2 As DevExpress.DashboardWin.Bars.ChartPointLineSeriesGalleryGroup = New DevExpress.DashboardWin.Bars.ChartPointLineSeriesGalleryGroup()
        Dim chartPointSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartPointSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartPointSeriesGalleryItem()
        Dim chartLineSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartLineSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartLineSeriesGalleryItem()
        Dim chartStackedLineSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartStackedLineSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartStackedLineSeriesGalleryItem()
        Dim chartFullStackedLineSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartFullStackedLineSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartFullStackedLineSeriesGalleryItem()
        Dim chartStepLineSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartStepLineSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartStepLineSeriesGalleryItem()
        Dim chartSplineSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartSplineSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartSplineSeriesGalleryItem()
        Dim ribbonGalleryBarItemChartSeriesType1_Gallery_Group3 As DevExpress.DashboardWin.Bars.ChartAreaSeriesGalleryGroup = New DevExpress.DashboardWin.Bars.ChartAreaSeriesGalleryGroup()
        Dim chartAreaSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartAreaSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartAreaSeriesGalleryItem()
        Dim chartStackedAreaSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartStackedAreaSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartStackedAreaSeriesGalleryItem()
        Dim chartFullStackedAreaSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartFullStackedAreaSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartFullStackedAreaSeriesGalleryItem()
        Dim chartStepAreaSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartStepAreaSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartStepAreaSeriesGalleryItem()
        Dim chartSplineAreaSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartSplineAreaSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartSplineAreaSeriesGalleryItem()
        Dim chartStackedSplineAreaSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartStackedSplineAreaSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartStackedSplineAreaSeriesGalleryItem()
        Dim chartFullStackedSplineAreaSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartFullStackedSplineAreaSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartFullStackedSplineAreaSeriesGalleryItem()
        Dim ribbonGalleryBarItemChartSeriesType1_Gallery_Group4 As DevExpress.DashboardWin.Bars.ChartRangeSeriesGalleryGroup = New DevExpress.DashboardWin.Bars.ChartRangeSeriesGalleryGroup()
        Dim chartSideBySideRangeBarSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartSideBySideRangeBarSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartSideBySideRangeBarSeriesGalleryItem()
        Dim chartRangeAreaSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartRangeAreaSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartRangeAreaSeriesGalleryItem()
        Dim ribbonGalleryBarItemChartSeriesType1_Gallery_Group5 As DevExpress.DashboardWin.Bars.ChartBubbleSeriesGalleryGroup = New DevExpress.DashboardWin.Bars.ChartBubbleSeriesGalleryGroup()
        Dim chartWeightedSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartWeightedSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartWeightedSeriesGalleryItem()
        Dim ribbonGalleryBarItemChartSeriesType1_Gallery_Group6 As DevExpress.DashboardWin.Bars.ChartFinancialSeriesGalleryGroup = New DevExpress.DashboardWin.Bars.ChartFinancialSeriesGalleryGroup()
        Dim chartHighLowCloseSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartHighLowCloseSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartHighLowCloseSeriesGalleryItem()
        Dim chartCandleStickSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartCandleStickSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartCandleStickSeriesGalleryItem()
        Dim chartStockSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.ChartStockSeriesGalleryItem = New DevExpress.DashboardWin.Bars.ChartStockSeriesGalleryItem()
        Dim ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group1 As DevExpress.DashboardWin.Bars.ChartInsideHorizontalLegendGalleryGroup = New DevExpress.DashboardWin.Bars.ChartInsideHorizontalLegendGalleryGroup()
        Dim chartLegendInsideTopLeftHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopLeftHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopLeftHorizontalGalleryItem()
        Dim chartLegendInsideTopCenterHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopCenterHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopCenterHorizontalGalleryItem()
        Dim chartLegendInsideTopRightHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopRightHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopRightHorizontalGalleryItem()
        Dim chartLegendInsideBottomLeftHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomLeftHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomLeftHorizontalGalleryItem()
        Dim chartLegendInsideBottomCenterHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomCenterHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomCenterHorizontalGalleryItem()
        Dim chartLegendInsideBottomRightHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomRightHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomRightHorizontalGalleryItem()
        Dim ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group2 As DevExpress.DashboardWin.Bars.ChartInsideVerticalLegendGalleryGroup = New DevExpress.DashboardWin.Bars.ChartInsideVerticalLegendGalleryGroup()
        Dim chartLegendInsideTopLeftVerticalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopLeftVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopLeftVerticalGalleryItem()
        Dim chartLegendInsideTopCenterVerticalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopCenterVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopCenterVerticalGalleryItem()
        Dim chartLegendInsideTopRightVerticalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideTopRightVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideTopRightVerticalGalleryItem()
        Dim chartLegendInsideBottomLeftVerticalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomLeftVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomLeftVerticalGalleryItem()
        Dim chartLegendInsideBottomCenterVerticalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomCenterVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomCenterVerticalGalleryItem()
        Dim chartLegendInsideBottomRightVerticalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendInsideBottomRightVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendInsideBottomRightVerticalGalleryItem()
        Dim ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group3 As DevExpress.DashboardWin.Bars.ChartOutsideHorizontalLegendGalleryGroup = New DevExpress.DashboardWin.Bars.ChartOutsideHorizontalLegendGalleryGroup()
        Dim chartLegendOutsideTopLeftHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendOutsideTopLeftHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideTopLeftHorizontalGalleryItem()
        Dim chartLegendOutsideTopCenterHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendOutsideTopCenterHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideTopCenterHorizontalGalleryItem()
        Dim chartLegendOutsideTopRightHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendOutsideTopRightHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideTopRightHorizontalGalleryItem()
        Dim chartLegendOutsideBottomLeftHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomLeftHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomLeftHorizontalGalleryItem()
        Dim chartLegendOutsideBottomCenterHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomCenterHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomCenterHorizontalGalleryItem()
        Dim chartLegendOutsideBottomRightHorizontalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomRightHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomRightHorizontalGalleryItem()
        Dim ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group4 As DevExpress.DashboardWin.Bars.ChartOutsideVerticalLegendGalleryGroup = New DevExpress.DashboardWin.Bars.ChartOutsideVerticalLegendGalleryGroup()
        Dim chartLegendOutsideTopLeftVerticalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendOutsideTopLeftVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideTopLeftVerticalGalleryItem()
        Dim chartLegendOutsideTopRightVerticalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendOutsideTopRightVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideTopRightVerticalGalleryItem()
        Dim chartLegendOutsideBottomLeftVerticalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomLeftVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomLeftVerticalGalleryItem()
        Dim chartLegendOutsideBottomRightVerticalGalleryItem2 As DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomRightVerticalGalleryItem = New DevExpress.DashboardWin.Bars.ChartLegendOutsideBottomRightVerticalGalleryItem()
        Dim ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group1 As DevExpress.DashboardWin.Bars.RangePointLineSeriesGalleryGroup = New DevExpress.DashboardWin.Bars.RangePointLineSeriesGalleryGroup()
        Dim rangeLineSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.RangeLineSeriesGalleryItem = New DevExpress.DashboardWin.Bars.RangeLineSeriesGalleryItem()
        Dim rangeStackedLineSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.RangeStackedLineSeriesGalleryItem = New DevExpress.DashboardWin.Bars.RangeStackedLineSeriesGalleryItem()
        Dim rangeFullStackedLineSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.RangeFullStackedLineSeriesGalleryItem = New DevExpress.DashboardWin.Bars.RangeFullStackedLineSeriesGalleryItem()
        Dim ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group2 As DevExpress.DashboardWin.Bars.RangeAreaSeriesGalleryGroup = New DevExpress.DashboardWin.Bars.RangeAreaSeriesGalleryGroup()
        Dim rangeAreaSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.RangeAreaSeriesGalleryItem = New DevExpress.DashboardWin.Bars.RangeAreaSeriesGalleryItem()
        Dim rangeStackedAreaSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.RangeStackedAreaSeriesGalleryItem = New DevExpress.DashboardWin.Bars.RangeStackedAreaSeriesGalleryItem()
        Dim rangeFullStackedAreaSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.RangeFullStackedAreaSeriesGalleryItem = New DevExpress.DashboardWin.Bars.RangeFullStackedAreaSeriesGalleryItem()
        Dim ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group3 As DevExpress.DashboardWin.Bars.RangeBarSeriesGalleryGroup = New DevExpress.DashboardWin.Bars.RangeBarSeriesGalleryGroup()
        Dim rangeBarSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.RangeBarSeriesGalleryItem = New DevExpress.DashboardWin.Bars.RangeBarSeriesGalleryItem()
        Dim rangeStackedBarSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.RangeStackedBarSeriesGalleryItem = New DevExpress.DashboardWin.Bars.RangeStackedBarSeriesGalleryItem()
        Dim rangeFullStackedBarSeriesGalleryItem1 As DevExpress.DashboardWin.Bars.RangeFullStackedBarSeriesGalleryItem = New DevExpress.DashboardWin.Bars.RangeFullStackedBarSeriesGalleryItem()
        Dim ribbonGalleryBarItemMapLegendPosition_Gallery_Group1 As DevExpress.DashboardWin.Bars.MapVerticalLegendGalleryGroup = New DevExpress.DashboardWin.Bars.MapVerticalLegendGalleryGroup()
        Dim mapLegendTopLeftVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendTopLeftVerticalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendTopLeftVerticalGalleryItem()
        Dim mapLegendTopCenterVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendTopCenterVerticalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendTopCenterVerticalGalleryItem()
        Dim mapLegendTopRightVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendTopRightVerticalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendTopRightVerticalGalleryItem()
        Dim mapLegendBottomLeftVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendBottomLeftVerticalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendBottomLeftVerticalGalleryItem()
        Dim mapLegendBottomCenterVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendBottomCenterVerticalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendBottomCenterVerticalGalleryItem()
        Dim mapLegendBottomRightVerticalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendBottomRightVerticalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendBottomRightVerticalGalleryItem()
        Dim ribbonGalleryBarItemMapLegendPosition_Gallery_Group2 As DevExpress.DashboardWin.Bars.MapHorizontalLegendGalleryGroup = New DevExpress.DashboardWin.Bars.MapHorizontalLegendGalleryGroup()
        Dim mapLegendTopLeftHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendTopLeftHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendTopLeftHorizontalGalleryItem()
        Dim mapLegendTopCenterHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendTopCenterHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendTopCenterHorizontalGalleryItem()
        Dim mapLegendTopRightHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendTopRightHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendTopRightHorizontalGalleryItem()
        Dim mapLegendBottomLeftHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendBottomLeftHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendBottomLeftHorizontalGalleryItem()
        Dim mapLegendBottomCenterHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendBottomCenterHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendBottomCenterHorizontalGalleryItem()
        Dim mapLegendBottomRightHorizontalGalleryItem1 As DevExpress.DashboardWin.Bars.MapLegendBottomRightHorizontalGalleryItem = New DevExpress.DashboardWin.Bars.MapLegendBottomRightHorizontalGalleryItem()
        Dim ribbonGalleryBarItemMapWeightedLegendPosition_Gallery_Group1 As DevExpress.DashboardWin.Bars.MapWeightedLegendGalleryGroup = New DevExpress.DashboardWin.Bars.MapWeightedLegendGalleryGroup()
        Dim mapWeightedLegendTopLeftGalleryItem1 As DevExpress.DashboardWin.Bars.MapWeightedLegendTopLeftGalleryItem = New DevExpress.DashboardWin.Bars.MapWeightedLegendTopLeftGalleryItem()
        Dim mapWeightedLegendTopCenterGalleryItem1 As DevExpress.DashboardWin.Bars.MapWeightedLegendTopCenterGalleryItem = New DevExpress.DashboardWin.Bars.MapWeightedLegendTopCenterGalleryItem()
        Dim mapWeightedLegendTopRightGalleryItem1 As DevExpress.DashboardWin.Bars.MapWeightedLegendTopRightGalleryItem = New DevExpress.DashboardWin.Bars.MapWeightedLegendTopRightGalleryItem()
        Dim mapWeightedLegendBottomLeftGalleryItem1 As DevExpress.DashboardWin.Bars.MapWeightedLegendBottomLeftGalleryItem = New DevExpress.DashboardWin.Bars.MapWeightedLegendBottomLeftGalleryItem()
        Dim mapWeightedLegendBottomCenterGalleryItem1 As DevExpress.DashboardWin.Bars.MapWeightedLegendBottomCenterGalleryItem = New DevExpress.DashboardWin.Bars.MapWeightedLegendBottomCenterGalleryItem()
        Dim mapWeightedLegendBottomRightGalleryItem1 As DevExpress.DashboardWin.Bars.MapWeightedLegendBottomRightGalleryItem = New DevExpress.DashboardWin.Bars.MapWeightedLegendBottomRightGalleryItem()
        '
        'chartLegendInsideTopLeftHorizontalGalleryItem1
        '
        chartLegendInsideTopLeftHorizontalGalleryItem1.Caption = ""
        chartLegendInsideTopLeftHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        '
        'chartLegendInsideTopCenterHorizontalGalleryItem1
        '
        chartLegendInsideTopCenterHorizontalGalleryItem1.Caption = ""
        chartLegendInsideTopCenterHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        '
        'chartLegendInsideTopRightHorizontalGalleryItem1
        '
        chartLegendInsideTopRightHorizontalGalleryItem1.Caption = ""
        chartLegendInsideTopRightHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        '
        'chartLegendInsideBottomLeftHorizontalGalleryItem1
        '
        chartLegendInsideBottomLeftHorizontalGalleryItem1.Caption = ""
        chartLegendInsideBottomLeftHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        '
        'chartLegendInsideBottomCenterHorizontalGalleryItem1
        '
        chartLegendInsideBottomCenterHorizontalGalleryItem1.Caption = ""
        chartLegendInsideBottomCenterHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image4"), System.Drawing.Image)
        '
        'chartLegendInsideBottomRightHorizontalGalleryItem1
        '
        chartLegendInsideBottomRightHorizontalGalleryItem1.Caption = ""
        chartLegendInsideBottomRightHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image5"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemChartLegendPosition1_Gallery_Group1
        '
        ribbonGalleryBarItemChartLegendPosition1_Gallery_Group1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartLegendInsideTopLeftHorizontalGalleryItem1, chartLegendInsideTopCenterHorizontalGalleryItem1, chartLegendInsideTopRightHorizontalGalleryItem1, chartLegendInsideBottomLeftHorizontalGalleryItem1, chartLegendInsideBottomCenterHorizontalGalleryItem1, chartLegendInsideBottomRightHorizontalGalleryItem1})
        '
        'chartLegendInsideTopLeftVerticalGalleryItem1
        '
        chartLegendInsideTopLeftVerticalGalleryItem1.Caption = ""
        chartLegendInsideTopLeftVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image6"), System.Drawing.Image)
        '
        'chartLegendInsideTopCenterVerticalGalleryItem1
        '
        chartLegendInsideTopCenterVerticalGalleryItem1.Caption = ""
        chartLegendInsideTopCenterVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image7"), System.Drawing.Image)
        '
        'chartLegendInsideTopRightVerticalGalleryItem1
        '
        chartLegendInsideTopRightVerticalGalleryItem1.Caption = ""
        chartLegendInsideTopRightVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image8"), System.Drawing.Image)
        '
        'chartLegendInsideBottomLeftVerticalGalleryItem1
        '
        chartLegendInsideBottomLeftVerticalGalleryItem1.Caption = ""
        chartLegendInsideBottomLeftVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image9"), System.Drawing.Image)
        '
        'chartLegendInsideBottomCenterVerticalGalleryItem1
        '
        chartLegendInsideBottomCenterVerticalGalleryItem1.Caption = ""
        chartLegendInsideBottomCenterVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image10"), System.Drawing.Image)
        '
        'chartLegendInsideBottomRightVerticalGalleryItem1
        '
        chartLegendInsideBottomRightVerticalGalleryItem1.Caption = ""
        chartLegendInsideBottomRightVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image11"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemChartLegendPosition1_Gallery_Group2
        '
        ribbonGalleryBarItemChartLegendPosition1_Gallery_Group2.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartLegendInsideTopLeftVerticalGalleryItem1, chartLegendInsideTopCenterVerticalGalleryItem1, chartLegendInsideTopRightVerticalGalleryItem1, chartLegendInsideBottomLeftVerticalGalleryItem1, chartLegendInsideBottomCenterVerticalGalleryItem1, chartLegendInsideBottomRightVerticalGalleryItem1})
        '
        'chartLegendOutsideTopLeftHorizontalGalleryItem1
        '
        chartLegendOutsideTopLeftHorizontalGalleryItem1.Caption = ""
        chartLegendOutsideTopLeftHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image12"), System.Drawing.Image)
        '
        'chartLegendOutsideTopCenterHorizontalGalleryItem1
        '
        chartLegendOutsideTopCenterHorizontalGalleryItem1.Caption = ""
        chartLegendOutsideTopCenterHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image13"), System.Drawing.Image)
        '
        'chartLegendOutsideTopRightHorizontalGalleryItem1
        '
        chartLegendOutsideTopRightHorizontalGalleryItem1.Caption = ""
        chartLegendOutsideTopRightHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image14"), System.Drawing.Image)
        '
        'chartLegendOutsideBottomLeftHorizontalGalleryItem1
        '
        chartLegendOutsideBottomLeftHorizontalGalleryItem1.Caption = ""
        chartLegendOutsideBottomLeftHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image15"), System.Drawing.Image)
        '
        'chartLegendOutsideBottomCenterHorizontalGalleryItem1
        '
        chartLegendOutsideBottomCenterHorizontalGalleryItem1.Caption = ""
        chartLegendOutsideBottomCenterHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image16"), System.Drawing.Image)
        '
        'chartLegendOutsideBottomRightHorizontalGalleryItem1
        '
        chartLegendOutsideBottomRightHorizontalGalleryItem1.Caption = ""
        chartLegendOutsideBottomRightHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image17"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemChartLegendPosition1_Gallery_Group3
        '
        ribbonGalleryBarItemChartLegendPosition1_Gallery_Group3.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartLegendOutsideTopLeftHorizontalGalleryItem1, chartLegendOutsideTopCenterHorizontalGalleryItem1, chartLegendOutsideTopRightHorizontalGalleryItem1, chartLegendOutsideBottomLeftHorizontalGalleryItem1, chartLegendOutsideBottomCenterHorizontalGalleryItem1, chartLegendOutsideBottomRightHorizontalGalleryItem1})
        '
        'chartLegendOutsideTopLeftVerticalGalleryItem1
        '
        chartLegendOutsideTopLeftVerticalGalleryItem1.Caption = ""
        chartLegendOutsideTopLeftVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image18"), System.Drawing.Image)
        '
        'chartLegendOutsideTopRightVerticalGalleryItem1
        '
        chartLegendOutsideTopRightVerticalGalleryItem1.Caption = ""
        chartLegendOutsideTopRightVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image19"), System.Drawing.Image)
        '
        'chartLegendOutsideBottomLeftVerticalGalleryItem1
        '
        chartLegendOutsideBottomLeftVerticalGalleryItem1.Caption = ""
        chartLegendOutsideBottomLeftVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image20"), System.Drawing.Image)
        '
        'chartLegendOutsideBottomRightVerticalGalleryItem1
        '
        chartLegendOutsideBottomRightVerticalGalleryItem1.Caption = ""
        chartLegendOutsideBottomRightVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image21"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemChartLegendPosition1_Gallery_Group4
        '
        ribbonGalleryBarItemChartLegendPosition1_Gallery_Group4.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartLegendOutsideTopLeftVerticalGalleryItem1, chartLegendOutsideTopRightVerticalGalleryItem1, chartLegendOutsideBottomLeftVerticalGalleryItem1, chartLegendOutsideBottomRightVerticalGalleryItem1})
        '
        'GalleryChartLegendPositionItem1.Gallery
        '
        Me.GalleryChartLegendPositionItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ribbonGalleryBarItemChartLegendPosition1_Gallery_Group1, ribbonGalleryBarItemChartLegendPosition1_Gallery_Group2, ribbonGalleryBarItemChartLegendPosition1_Gallery_Group3, ribbonGalleryBarItemChartLegendPosition1_Gallery_Group4})
        Me.GalleryChartLegendPositionItem1.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.GalleryChartLegendPositionItem1.Gallery.RowCount = 8
        Me.GalleryChartLegendPositionItem1.Id = 520
        Me.GalleryChartLegendPositionItem1.Name = "GalleryChartLegendPositionItem1"
        '
        'chartBarSeriesGalleryItem1
        '
        chartBarSeriesGalleryItem1.Caption = ""
        chartBarSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image22"), System.Drawing.Image)
        '
        'chartStackedBarSeriesGalleryItem1
        '
        chartStackedBarSeriesGalleryItem1.Caption = ""
        chartStackedBarSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image23"), System.Drawing.Image)
        '
        'chartFullStackedBarSeriesGalleryItem1
        '
        chartFullStackedBarSeriesGalleryItem1.Caption = ""
        chartFullStackedBarSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image24"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemChartSeriesType1_Gallery_Group1
        '
        ribbonGalleryBarItemChartSeriesType1_Gallery_Group1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartBarSeriesGalleryItem1, chartStackedBarSeriesGalleryItem1, chartFullStackedBarSeriesGalleryItem1})
        '
        'chartPointSeriesGalleryItem1
        '
        chartPointSeriesGalleryItem1.Caption = ""
        chartPointSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image25"), System.Drawing.Image)
        '
        'chartLineSeriesGalleryItem1
        '
        chartLineSeriesGalleryItem1.Caption = ""
        chartLineSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image26"), System.Drawing.Image)
        '
        'chartStackedLineSeriesGalleryItem1
        '
        chartStackedLineSeriesGalleryItem1.Caption = ""
        chartStackedLineSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image27"), System.Drawing.Image)
        '
        'chartFullStackedLineSeriesGalleryItem1
        '
        chartFullStackedLineSeriesGalleryItem1.Caption = ""
        chartFullStackedLineSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image28"), System.Drawing.Image)
        '
        'chartStepLineSeriesGalleryItem1
        '
        chartStepLineSeriesGalleryItem1.Caption = ""
        chartStepLineSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image29"), System.Drawing.Image)
        '
        'chartSplineSeriesGalleryItem1
        '
        chartSplineSeriesGalleryItem1.Caption = ""
        chartSplineSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image30"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemChartSeriesType1_Gallery_Group2
        '
        ribbonGalleryBarItemChartSeriesType1_Gallery_Group2.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartPointSeriesGalleryItem1, chartLineSeriesGalleryItem1, chartStackedLineSeriesGalleryItem1, chartFullStackedLineSeriesGalleryItem1, chartStepLineSeriesGalleryItem1, chartSplineSeriesGalleryItem1})
        '
        'chartAreaSeriesGalleryItem1
        '
        chartAreaSeriesGalleryItem1.Caption = ""
        chartAreaSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image31"), System.Drawing.Image)
        '
        'chartStackedAreaSeriesGalleryItem1
        '
        chartStackedAreaSeriesGalleryItem1.Caption = ""
        chartStackedAreaSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image32"), System.Drawing.Image)
        '
        'chartFullStackedAreaSeriesGalleryItem1
        '
        chartFullStackedAreaSeriesGalleryItem1.Caption = ""
        chartFullStackedAreaSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image33"), System.Drawing.Image)
        '
        'chartStepAreaSeriesGalleryItem1
        '
        chartStepAreaSeriesGalleryItem1.Caption = ""
        chartStepAreaSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image34"), System.Drawing.Image)
        '
        'chartSplineAreaSeriesGalleryItem1
        '
        chartSplineAreaSeriesGalleryItem1.Caption = ""
        chartSplineAreaSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image35"), System.Drawing.Image)
        '
        'chartStackedSplineAreaSeriesGalleryItem1
        '
        chartStackedSplineAreaSeriesGalleryItem1.Caption = ""
        chartStackedSplineAreaSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image36"), System.Drawing.Image)
        '
        'chartFullStackedSplineAreaSeriesGalleryItem1
        '
        chartFullStackedSplineAreaSeriesGalleryItem1.Caption = ""
        chartFullStackedSplineAreaSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image37"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemChartSeriesType1_Gallery_Group3
        '
        ribbonGalleryBarItemChartSeriesType1_Gallery_Group3.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartAreaSeriesGalleryItem1, chartStackedAreaSeriesGalleryItem1, chartFullStackedAreaSeriesGalleryItem1, chartStepAreaSeriesGalleryItem1, chartSplineAreaSeriesGalleryItem1, chartStackedSplineAreaSeriesGalleryItem1, chartFullStackedSplineAreaSeriesGalleryItem1})
        '
        'chartSideBySideRangeBarSeriesGalleryItem1
        '
        chartSideBySideRangeBarSeriesGalleryItem1.Caption = ""
        chartSideBySideRangeBarSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image38"), System.Drawing.Image)
        '
        'chartRangeAreaSeriesGalleryItem1
        '
        chartRangeAreaSeriesGalleryItem1.Caption = ""
        chartRangeAreaSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image39"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemChartSeriesType1_Gallery_Group4
        '
        ribbonGalleryBarItemChartSeriesType1_Gallery_Group4.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartSideBySideRangeBarSeriesGalleryItem1, chartRangeAreaSeriesGalleryItem1})
        '
        'chartWeightedSeriesGalleryItem1
        '
        chartWeightedSeriesGalleryItem1.Caption = ""
        chartWeightedSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image40"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemChartSeriesType1_Gallery_Group5
        '
        ribbonGalleryBarItemChartSeriesType1_Gallery_Group5.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartWeightedSeriesGalleryItem1})
        '
        'chartHighLowCloseSeriesGalleryItem1
        '
        chartHighLowCloseSeriesGalleryItem1.Caption = ""
        chartHighLowCloseSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image41"), System.Drawing.Image)
        '
        'chartCandleStickSeriesGalleryItem1
        '
        chartCandleStickSeriesGalleryItem1.Caption = ""
        chartCandleStickSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image42"), System.Drawing.Image)
        '
        'chartStockSeriesGalleryItem1
        '
        chartStockSeriesGalleryItem1.Caption = ""
        chartStockSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image43"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemChartSeriesType1_Gallery_Group6
        '
        ribbonGalleryBarItemChartSeriesType1_Gallery_Group6.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartHighLowCloseSeriesGalleryItem1, chartCandleStickSeriesGalleryItem1, chartStockSeriesGalleryItem1})
        '
        'GalleryChartSeriesTypeItem1.Gallery
        '
        Me.GalleryChartSeriesTypeItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ribbonGalleryBarItemChartSeriesType1_Gallery_Group1, ribbonGalleryBarItemChartSeriesType1_Gallery_Group2, ribbonGalleryBarItemChartSeriesType1_Gallery_Group3, ribbonGalleryBarItemChartSeriesType1_Gallery_Group4, ribbonGalleryBarItemChartSeriesType1_Gallery_Group5, ribbonGalleryBarItemChartSeriesType1_Gallery_Group6})
        Me.GalleryChartSeriesTypeItem1.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.GalleryChartSeriesTypeItem1.Gallery.RowCount = 8
        Me.GalleryChartSeriesTypeItem1.Id = 521
        Me.GalleryChartSeriesTypeItem1.Name = "GalleryChartSeriesTypeItem1"
        '
        'GalleryScatterChartLegendPositionItem1.Gallery
        '
        Me.GalleryScatterChartLegendPositionItem1.Gallery.ColumnCount = 3
        '
        'chartLegendInsideTopLeftHorizontalGalleryItem2
        '
        chartLegendInsideTopLeftHorizontalGalleryItem2.Caption = ""
        chartLegendInsideTopLeftHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image44"), System.Drawing.Image)
        '
        'chartLegendInsideTopCenterHorizontalGalleryItem2
        '
        chartLegendInsideTopCenterHorizontalGalleryItem2.Caption = ""
        chartLegendInsideTopCenterHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image45"), System.Drawing.Image)
        '
        'chartLegendInsideTopRightHorizontalGalleryItem2
        '
        chartLegendInsideTopRightHorizontalGalleryItem2.Caption = ""
        chartLegendInsideTopRightHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image46"), System.Drawing.Image)
        '
        'chartLegendInsideBottomLeftHorizontalGalleryItem2
        '
        chartLegendInsideBottomLeftHorizontalGalleryItem2.Caption = ""
        chartLegendInsideBottomLeftHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image47"), System.Drawing.Image)
        '
        'chartLegendInsideBottomCenterHorizontalGalleryItem2
        '
        chartLegendInsideBottomCenterHorizontalGalleryItem2.Caption = ""
        chartLegendInsideBottomCenterHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image48"), System.Drawing.Image)
        '
        'chartLegendInsideBottomRightHorizontalGalleryItem2
        '
        chartLegendInsideBottomRightHorizontalGalleryItem2.Caption = ""
        chartLegendInsideBottomRightHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image49"), System.Drawing.Image)
        '
        'ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group1
        '
        ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartLegendInsideTopLeftHorizontalGalleryItem2, chartLegendInsideTopCenterHorizontalGalleryItem2, chartLegendInsideTopRightHorizontalGalleryItem2, chartLegendInsideBottomLeftHorizontalGalleryItem2, chartLegendInsideBottomCenterHorizontalGalleryItem2, chartLegendInsideBottomRightHorizontalGalleryItem2})
        '
        'chartLegendInsideTopLeftVerticalGalleryItem2
        '
        chartLegendInsideTopLeftVerticalGalleryItem2.Caption = ""
        chartLegendInsideTopLeftVerticalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image50"), System.Drawing.Image)
        '
        'chartLegendInsideTopCenterVerticalGalleryItem2
        '
        chartLegendInsideTopCenterVerticalGalleryItem2.Caption = ""
        chartLegendInsideTopCenterVerticalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image51"), System.Drawing.Image)
        '
        'chartLegendInsideTopRightVerticalGalleryItem2
        '
        chartLegendInsideTopRightVerticalGalleryItem2.Caption = ""
        chartLegendInsideTopRightVerticalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image52"), System.Drawing.Image)
        '
        'chartLegendInsideBottomLeftVerticalGalleryItem2
        '
        chartLegendInsideBottomLeftVerticalGalleryItem2.Caption = ""
        chartLegendInsideBottomLeftVerticalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image53"), System.Drawing.Image)
        '
        'chartLegendInsideBottomCenterVerticalGalleryItem2
        '
        chartLegendInsideBottomCenterVerticalGalleryItem2.Caption = ""
        chartLegendInsideBottomCenterVerticalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image54"), System.Drawing.Image)
        '
        'chartLegendInsideBottomRightVerticalGalleryItem2
        '
        chartLegendInsideBottomRightVerticalGalleryItem2.Caption = ""
        chartLegendInsideBottomRightVerticalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image55"), System.Drawing.Image)
        '
        'ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group2
        '
        ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group2.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartLegendInsideTopLeftVerticalGalleryItem2, chartLegendInsideTopCenterVerticalGalleryItem2, chartLegendInsideTopRightVerticalGalleryItem2, chartLegendInsideBottomLeftVerticalGalleryItem2, chartLegendInsideBottomCenterVerticalGalleryItem2, chartLegendInsideBottomRightVerticalGalleryItem2})
        '
        'chartLegendOutsideTopLeftHorizontalGalleryItem2
        '
        chartLegendOutsideTopLeftHorizontalGalleryItem2.Caption = ""
        chartLegendOutsideTopLeftHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image56"), System.Drawing.Image)
        '
        'chartLegendOutsideTopCenterHorizontalGalleryItem2
        '
        chartLegendOutsideTopCenterHorizontalGalleryItem2.Caption = ""
        chartLegendOutsideTopCenterHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image57"), System.Drawing.Image)
        '
        'chartLegendOutsideTopRightHorizontalGalleryItem2
        '
        chartLegendOutsideTopRightHorizontalGalleryItem2.Caption = ""
        chartLegendOutsideTopRightHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image58"), System.Drawing.Image)
        '
        'chartLegendOutsideBottomLeftHorizontalGalleryItem2
        '
        chartLegendOutsideBottomLeftHorizontalGalleryItem2.Caption = ""
        chartLegendOutsideBottomLeftHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image59"), System.Drawing.Image)
        '
        'chartLegendOutsideBottomCenterHorizontalGalleryItem2
        '
        chartLegendOutsideBottomCenterHorizontalGalleryItem2.Caption = ""
        chartLegendOutsideBottomCenterHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image60"), System.Drawing.Image)
        '
        'chartLegendOutsideBottomRightHorizontalGalleryItem2
        '
        chartLegendOutsideBottomRightHorizontalGalleryItem2.Caption = ""
        chartLegendOutsideBottomRightHorizontalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image61"), System.Drawing.Image)
        '
        'ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group3
        '
        ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group3.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartLegendOutsideTopLeftHorizontalGalleryItem2, chartLegendOutsideTopCenterHorizontalGalleryItem2, chartLegendOutsideTopRightHorizontalGalleryItem2, chartLegendOutsideBottomLeftHorizontalGalleryItem2, chartLegendOutsideBottomCenterHorizontalGalleryItem2, chartLegendOutsideBottomRightHorizontalGalleryItem2})
        '
        'chartLegendOutsideTopLeftVerticalGalleryItem2
        '
        chartLegendOutsideTopLeftVerticalGalleryItem2.Caption = ""
        chartLegendOutsideTopLeftVerticalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image62"), System.Drawing.Image)
        '
        'chartLegendOutsideTopRightVerticalGalleryItem2
        '
        chartLegendOutsideTopRightVerticalGalleryItem2.Caption = ""
        chartLegendOutsideTopRightVerticalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image63"), System.Drawing.Image)
        '
        'chartLegendOutsideBottomLeftVerticalGalleryItem2
        '
        chartLegendOutsideBottomLeftVerticalGalleryItem2.Caption = ""
        chartLegendOutsideBottomLeftVerticalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image64"), System.Drawing.Image)
        '
        'chartLegendOutsideBottomRightVerticalGalleryItem2
        '
        chartLegendOutsideBottomRightVerticalGalleryItem2.Caption = ""
        chartLegendOutsideBottomRightVerticalGalleryItem2.ImageOptions.Image = CType(resources.GetObject("resource.Image65"), System.Drawing.Image)
        '
        'ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group4
        '
        ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group4.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {chartLegendOutsideTopLeftVerticalGalleryItem2, chartLegendOutsideTopRightVerticalGalleryItem2, chartLegendOutsideBottomLeftVerticalGalleryItem2, chartLegendOutsideBottomRightVerticalGalleryItem2})
        '
        'GalleryScatterChartLegendPositionItem1.Gallery
        '
        Me.GalleryScatterChartLegendPositionItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group1, ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group2, ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group3, ribbonGallerBarItemScatterChartLegendPosition1_Gallery_Group4})
        Me.GalleryScatterChartLegendPositionItem1.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.GalleryScatterChartLegendPositionItem1.Gallery.RowCount = 8
        Me.GalleryScatterChartLegendPositionItem1.Id = 522
        Me.GalleryScatterChartLegendPositionItem1.Name = "GalleryScatterChartLegendPositionItem1"
        '
        'GalleryRangeFilterSeriesTypeItem1.Gallery
        '
        Me.GalleryRangeFilterSeriesTypeItem1.Gallery.ColumnCount = 3
        '
        'rangeLineSeriesGalleryItem1
        '
        rangeLineSeriesGalleryItem1.Caption = ""
        rangeLineSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image66"), System.Drawing.Image)
        '
        'rangeStackedLineSeriesGalleryItem1
        '
        rangeStackedLineSeriesGalleryItem1.Caption = ""
        rangeStackedLineSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image67"), System.Drawing.Image)
        '
        'rangeFullStackedLineSeriesGalleryItem1
        '
        rangeFullStackedLineSeriesGalleryItem1.Caption = ""
        rangeFullStackedLineSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image68"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group1
        '
        ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {rangeLineSeriesGalleryItem1, rangeStackedLineSeriesGalleryItem1, rangeFullStackedLineSeriesGalleryItem1})
        '
        'rangeAreaSeriesGalleryItem1
        '
        rangeAreaSeriesGalleryItem1.Caption = ""
        rangeAreaSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image69"), System.Drawing.Image)
        '
        'rangeStackedAreaSeriesGalleryItem1
        '
        rangeStackedAreaSeriesGalleryItem1.Caption = ""
        rangeStackedAreaSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image70"), System.Drawing.Image)
        '
        'rangeFullStackedAreaSeriesGalleryItem1
        '
        rangeFullStackedAreaSeriesGalleryItem1.Caption = ""
        rangeFullStackedAreaSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image71"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group2
        '
        ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group2.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {rangeAreaSeriesGalleryItem1, rangeStackedAreaSeriesGalleryItem1, rangeFullStackedAreaSeriesGalleryItem1})
        '
        'rangeBarSeriesGalleryItem1
        '
        rangeBarSeriesGalleryItem1.Caption = ""
        rangeBarSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image72"), System.Drawing.Image)
        '
        'rangeStackedBarSeriesGalleryItem1
        '
        rangeStackedBarSeriesGalleryItem1.Caption = ""
        rangeStackedBarSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image73"), System.Drawing.Image)
        '
        'rangeFullStackedBarSeriesGalleryItem1
        '
        rangeFullStackedBarSeriesGalleryItem1.Caption = ""
        rangeFullStackedBarSeriesGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image74"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group3
        '
        ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group3.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {rangeBarSeriesGalleryItem1, rangeStackedBarSeriesGalleryItem1, rangeFullStackedBarSeriesGalleryItem1})
        '
        'GalleryRangeFilterSeriesTypeItem1.Gallery
        '
        Me.GalleryRangeFilterSeriesTypeItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group1, ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group2, ribbonGalleryBarItemRangeFilterSeriesType1_Gallery_Group3})
        Me.GalleryRangeFilterSeriesTypeItem1.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.GalleryRangeFilterSeriesTypeItem1.Id = 523
        Me.GalleryRangeFilterSeriesTypeItem1.Name = "GalleryRangeFilterSeriesTypeItem1"
        '
        'GalleryMapLegendPositionItem1.Gallery
        '
        Me.GalleryMapLegendPositionItem1.Gallery.ColumnCount = 3
        '
        'mapLegendTopLeftVerticalGalleryItem1
        '
        mapLegendTopLeftVerticalGalleryItem1.Caption = ""
        mapLegendTopLeftVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image75"), System.Drawing.Image)
        '
        'mapLegendTopCenterVerticalGalleryItem1
        '
        mapLegendTopCenterVerticalGalleryItem1.Caption = ""
        mapLegendTopCenterVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image76"), System.Drawing.Image)
        '
        'mapLegendTopRightVerticalGalleryItem1
        '
        mapLegendTopRightVerticalGalleryItem1.Caption = ""
        mapLegendTopRightVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image77"), System.Drawing.Image)
        '
        'mapLegendBottomLeftVerticalGalleryItem1
        '
        mapLegendBottomLeftVerticalGalleryItem1.Caption = ""
        mapLegendBottomLeftVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image78"), System.Drawing.Image)
        '
        'mapLegendBottomCenterVerticalGalleryItem1
        '
        mapLegendBottomCenterVerticalGalleryItem1.Caption = ""
        mapLegendBottomCenterVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image79"), System.Drawing.Image)
        '
        'mapLegendBottomRightVerticalGalleryItem1
        '
        mapLegendBottomRightVerticalGalleryItem1.Caption = ""
        mapLegendBottomRightVerticalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image80"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemMapLegendPosition_Gallery_Group1
        '
        ribbonGalleryBarItemMapLegendPosition_Gallery_Group1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {mapLegendTopLeftVerticalGalleryItem1, mapLegendTopCenterVerticalGalleryItem1, mapLegendTopRightVerticalGalleryItem1, mapLegendBottomLeftVerticalGalleryItem1, mapLegendBottomCenterVerticalGalleryItem1, mapLegendBottomRightVerticalGalleryItem1})
        '
        'mapLegendTopLeftHorizontalGalleryItem1
        '
        mapLegendTopLeftHorizontalGalleryItem1.Caption = ""
        mapLegendTopLeftHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image81"), System.Drawing.Image)
        '
        'mapLegendTopCenterHorizontalGalleryItem1
        '
        mapLegendTopCenterHorizontalGalleryItem1.Caption = ""
        mapLegendTopCenterHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image82"), System.Drawing.Image)
        '
        'mapLegendTopRightHorizontalGalleryItem1
        '
        mapLegendTopRightHorizontalGalleryItem1.Caption = ""
        mapLegendTopRightHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image83"), System.Drawing.Image)
        '
        'mapLegendBottomLeftHorizontalGalleryItem1
        '
        mapLegendBottomLeftHorizontalGalleryItem1.Caption = ""
        mapLegendBottomLeftHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image84"), System.Drawing.Image)
        '
        'mapLegendBottomCenterHorizontalGalleryItem1
        '
        mapLegendBottomCenterHorizontalGalleryItem1.Caption = ""
        mapLegendBottomCenterHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image85"), System.Drawing.Image)
        '
        'mapLegendBottomRightHorizontalGalleryItem1
        '
        mapLegendBottomRightHorizontalGalleryItem1.Caption = ""
        mapLegendBottomRightHorizontalGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image86"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemMapLegendPosition_Gallery_Group2
        '
        ribbonGalleryBarItemMapLegendPosition_Gallery_Group2.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {mapLegendTopLeftHorizontalGalleryItem1, mapLegendTopCenterHorizontalGalleryItem1, mapLegendTopRightHorizontalGalleryItem1, mapLegendBottomLeftHorizontalGalleryItem1, mapLegendBottomCenterHorizontalGalleryItem1, mapLegendBottomRightHorizontalGalleryItem1})
        '
        'GalleryMapLegendPositionItem1.Gallery
        '
        Me.GalleryMapLegendPositionItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ribbonGalleryBarItemMapLegendPosition_Gallery_Group1, ribbonGalleryBarItemMapLegendPosition_Gallery_Group2})
        Me.GalleryMapLegendPositionItem1.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.GalleryMapLegendPositionItem1.Gallery.RowCount = 4
        Me.GalleryMapLegendPositionItem1.Id = 524
        Me.GalleryMapLegendPositionItem1.Name = "GalleryMapLegendPositionItem1"
        '
        'GalleryWeightedLegendPositionItem1.Gallery
        '
        Me.GalleryWeightedLegendPositionItem1.Gallery.ColumnCount = 3
        '
        'mapWeightedLegendTopLeftGalleryItem1
        '
        mapWeightedLegendTopLeftGalleryItem1.Caption = ""
        mapWeightedLegendTopLeftGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image87"), System.Drawing.Image)
        '
        'mapWeightedLegendTopCenterGalleryItem1
        '
        mapWeightedLegendTopCenterGalleryItem1.Caption = ""
        mapWeightedLegendTopCenterGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image88"), System.Drawing.Image)
        '
        'mapWeightedLegendTopRightGalleryItem1
        '
        mapWeightedLegendTopRightGalleryItem1.Caption = ""
        mapWeightedLegendTopRightGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image89"), System.Drawing.Image)
        '
        'mapWeightedLegendBottomLeftGalleryItem1
        '
        mapWeightedLegendBottomLeftGalleryItem1.Caption = ""
        mapWeightedLegendBottomLeftGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image90"), System.Drawing.Image)
        '
        'mapWeightedLegendBottomCenterGalleryItem1
        '
        mapWeightedLegendBottomCenterGalleryItem1.Caption = ""
        mapWeightedLegendBottomCenterGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image91"), System.Drawing.Image)
        '
        'mapWeightedLegendBottomRightGalleryItem1
        '
        mapWeightedLegendBottomRightGalleryItem1.Caption = ""
        mapWeightedLegendBottomRightGalleryItem1.ImageOptions.Image = CType(resources.GetObject("resource.Image92"), System.Drawing.Image)
        '
        'ribbonGalleryBarItemMapWeightedLegendPosition_Gallery_Group1
        '
        ribbonGalleryBarItemMapWeightedLegendPosition_Gallery_Group1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {mapWeightedLegendTopLeftGalleryItem1, mapWeightedLegendTopCenterGalleryItem1, mapWeightedLegendTopRightGalleryItem1, mapWeightedLegendBottomLeftGalleryItem1, mapWeightedLegendBottomCenterGalleryItem1, mapWeightedLegendBottomRightGalleryItem1})
        '
        'GalleryWeightedLegendPositionItem1.Gallery
        '
        Me.GalleryWeightedLegendPositionItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ribbonGalleryBarItemMapWeightedLegendPosition_Gallery_Group1})
        Me.GalleryWeightedLegendPositionItem1.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.GalleryWeightedLegendPositionItem1.Gallery.RowCount = 2
        Me.GalleryWeightedLegendPositionItem1.Id = 525
        Me.GalleryWeightedLegendPositionItem1.Name = "GalleryWeightedLegendPositionItem1"
        '
        'PivotToolsRibbonPageCategory1
        '
        Me.PivotToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        Me.PivotToolsRibbonPageCategory1.Name = "PivotToolsRibbonPageCategory1"
        Me.PivotToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DataRibbonPage1, Me.DashboardItemDesignRibbonPage9})
        Me.PivotToolsRibbonPageCategory1.Visible = False
        '
        'DataRibbonPage1
        '
        Me.DataRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FilteringRibbonPageGroup1, Me.InteractivitySettingsRibbonPageGroup1})
        Me.DataRibbonPage1.Name = "DataRibbonPage1"
        Me.DataRibbonPage1.Visible = False
        '
        'FilteringRibbonPageGroup1
        '
        Me.FilteringRibbonPageGroup1.ItemLinks.Add(Me.EditFilterBarItem1)
        Me.FilteringRibbonPageGroup1.ItemLinks.Add(Me.ClearFilterBarItem1)
        Me.FilteringRibbonPageGroup1.Name = "FilteringRibbonPageGroup1"
        '
        'InteractivitySettingsRibbonPageGroup1
        '
        Me.InteractivitySettingsRibbonPageGroup1.ItemLinks.Add(Me.IgnoreMasterFiltersBarItem1)
        Me.InteractivitySettingsRibbonPageGroup1.Name = "InteractivitySettingsRibbonPageGroup1"
        '
        'DashboardItemDesignRibbonPage9
        '
        Me.DashboardItemDesignRibbonPage9.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonItemDesignRibbonPageGroup9, Me.PivotInitialStateRibbonPageGroup1, Me.PivotLayoutRibbonPageGroup1})
        Me.DashboardItemDesignRibbonPage9.Name = "DashboardItemDesignRibbonPage9"
        Me.DashboardItemDesignRibbonPage9.Visible = False
        '
        'CommonItemDesignRibbonPageGroup9
        '
        Me.CommonItemDesignRibbonPageGroup9.ItemLinks.Add(Me.ShowItemCaptionBarItem1)
    End Sub

End Class
