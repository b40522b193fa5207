Partial Class frmDashboardDesigner
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        Me.DashboardBarController1.BarItems.Add(Me.ImageLoadBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageImportBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeClipBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeStretchBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeSqueezeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeZoomBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentTopLeftBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentCenterLeftBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentBottomLeftBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentTopCenterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentCenterCenterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentBottomCenterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentTopRightBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentCenterRightBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentBottomRightBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapShowLegendBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapLoadBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapImportBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapDefaultShapefileBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapWorldCountriesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapEuropeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapAsiaBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapNorthAmericaBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapSouthAmericaBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapAfricaBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapUSABarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapCanadaBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.QuickAccessUndoBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.QuickAccessRedoBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RenameDataSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ServerModeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertGeoPointMapBarSubItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertGeoPointMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertBubbleMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertPieMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RemoveDataItemsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TransposeItemBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GeoPointMapClusterizationBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapLockNavigationBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChangeWeightedLegendTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.WeightedLegendNoneBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.WeightedLegendLinearBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.WeightedLegendNestedBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieMapIsWeightedBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertFilterElementSubItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertComboBoxBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertListBoxBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertTreeViewBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertGroupBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPivotBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGridBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToChartBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPieBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGaugeBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToCardBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToChoroplethMapBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertGeoPointMapBaseBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGeoPointMapBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToBubbleMapBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPieMapBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToRangeFilterBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.DeleteGroupBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DashboardColorSchemeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GroupMasterFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GroupIgnoreMasterFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridHorizontalLinesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridVerticalLinesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridBandedRowsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridMergeCellsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridColumnHeadersBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridWordWrapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridAutoFitToContentsColumnWidthModeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridAutoFitToGridColumnWidthModeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ManualGridColumnWidthModeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ComboBoxStandardTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ComboBoxCheckedTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ListBoxCheckedTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ListBoxRadioTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreeViewAutoExpandBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FilterElementShowAllValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapFullExtentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChoroplethMapShapeLabelsAttributeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapShapeTitleAttributeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.UseGlobalColorsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.UseLocalColorsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditActualColorsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditSqlConnectionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditOlapConnectionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditObjectDataSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditExcelDataSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditEFDataSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.AddQueryBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditQueryBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RenameQueryBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditQueryFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DeleteQueryBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertScatterChartBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPivotBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGridBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToChartBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPieBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGaugeBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToCardBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToChoroplethMapBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertGeoPointMapBaseBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGeoPointMapBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToBubbleMapBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPieMapBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToRangeFilterBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToComboBoxBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToListBoxBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToTreeViewBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.EditRulesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DashboardAutomaticUpdatesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.UpdateDataBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChartTargetDimensionsPointsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieTargetDimensionsPointsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ScatterChartRotateBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ScatterChartXAxisSettingsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ScatterChartYAxisSettingsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ScatterChartPointLabelOptionsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ScatterChartShowLegendBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditExtractOptionsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.UpateDataExtractBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditExtractSourceConnectionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditExtractSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditExtractSourceQueryBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertTreemapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertImagesBarSubItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertImageBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertBoundImageBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPivotBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGridBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToChartBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToScatterChartBarItem2)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPieBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGaugeBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToCardBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToChoroplethMapBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertGeoPointMapBaseBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGeoPointMapBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToBubbleMapBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPieMapBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToRangeFilterBarItem4)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToComboBoxBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToListBoxBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToTreeViewBarItem3)
        Me.DashboardBarController1.BarItems.Add(Me.TextBoxEditTextBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TextBoxInsertFieldBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterEditDateTimePeriodsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapSliceAndDiceLayoutAlgorithmBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapSquarifiedLayoutAlgorithmBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapStripedLayoutAlgorithmBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapLayoutDirectionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapBottomLeftToTopRightLayoutDirectionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapBottomRightToTopLeftLayoutDirectionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTopLeftToBottomRightLayoutDirectionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTopRightToBottomLeftLayoutDirectionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTileLabelsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTileLabelsNoneBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTileLabelsArgumentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTileLabelsValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTileLabelsArgumentAndValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTileTooltipsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTileTooltipsNoneBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTileTooltipsArgumentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTileTooltipsValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapTileTooltipsArgumentAndValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapGroupLabelsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapGroupLabelsNoneBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapGroupLabelsArgumentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapGroupLabelsValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapGroupLabelsArgumentAndValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapGroupTooltipsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapGroupTooltipsNoneBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapGroupTooltipsArgumentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapGroupTooltipsValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreemapGroupTooltipsArgumentAndValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotInitialStateBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotAutoExpandColumnBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotAutoExpandRowBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelPositionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelPositionOutsideBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelPositionInsideBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FilterElementEnableSearchBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertDashboardItemTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPivotBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGridBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToChartBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToScatterChartBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPieBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGaugeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToCardBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToTreemapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToChoroplethMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertGeoPointMapBaseBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGeoPointMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToBubbleMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPieMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToRangeFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToFilterElementsBaseBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToComboBoxBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToListBoxBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToTreeViewBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToBoundImageBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToTextBoxBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DashboardParametersBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.AddCalculatedFieldBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotShowTotalsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotShowColumnTotalsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotShowRowTotalsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotShowGrandTotalsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotShowColumnGrandTotalsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotShowRowGrandTotalsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotLayoutTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotLayoutTypeCompactBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotLayoutTypeTabularBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotRowTotalsPositionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotRowTotalsPositionTopBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotRowTotalsPositionBottomBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotColumnTotalsPositionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotColumnTotalsPositionNearBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotColumnTotalsPositionFarBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotValuesPositionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotValuesPositionColumnsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotValuesPositionRowsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotResetLayoutOptionsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GalleryChartLegendPositionItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GalleryChartSeriesTypeItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GalleryScatterChartLegendPositionItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GalleryRangeFilterSeriesTypeItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GalleryMapLegendPositionItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GalleryWeightedLegendPositionItem1)
        Me.DashboardBarController1.Control = Me.DashboardDesigner1
        '
        'ConvertToPivotBarItem2
        '
        Me.ConvertToPivotBarItem2.Id = -1
        Me.ConvertToPivotBarItem2.Name = "ConvertToPivotBarItem2"
        '
        'ConvertToGridBarItem2
        '
        Me.ConvertToGridBarItem2.Id = -1
        Me.ConvertToGridBarItem2.Name = "ConvertToGridBarItem2"
        '
        'ConvertToChartBarItem2
        '
        Me.ConvertToChartBarItem2.Id = -1
        Me.ConvertToChartBarItem2.Name = "ConvertToChartBarItem2"
        '
        'ConvertToPieBarItem2
        '
        Me.ConvertToPieBarItem2.Id = -1
        Me.ConvertToPieBarItem2.Name = "ConvertToPieBarItem2"
        '
        'ConvertToGaugeBarItem2
        '
        Me.ConvertToGaugeBarItem2.Id = -1
        Me.ConvertToGaugeBarItem2.Name = "ConvertToGaugeBarItem2"
        '
        'ConvertToCardBarItem2
        '
        Me.ConvertToCardBarItem2.Id = -1
        Me.ConvertToCardBarItem2.Name = "ConvertToCardBarItem2"
        '
        'ConvertToChoroplethMapBarItem2
        '
        Me.ConvertToChoroplethMapBarItem2.Id = -1
        Me.ConvertToChoroplethMapBarItem2.Name = "ConvertToChoroplethMapBarItem2"
        '
        'ConvertGeoPointMapBaseBarItem2
        '
        Me.ConvertGeoPointMapBaseBarItem2.Id = -1
        Me.ConvertGeoPointMapBaseBarItem2.Name = "ConvertGeoPointMapBaseBarItem2"
        '
        'ConvertToGeoPointMapBarItem2
        '
        Me.ConvertToGeoPointMapBarItem2.Id = -1
        Me.ConvertToGeoPointMapBarItem2.Name = "ConvertToGeoPointMapBarItem2"
        '
        'ConvertToBubbleMapBarItem2
        '
        Me.ConvertToBubbleMapBarItem2.Id = -1
        Me.ConvertToBubbleMapBarItem2.Name = "ConvertToBubbleMapBarItem2"
        '
        'ConvertToPieMapBarItem2
        '
        Me.ConvertToPieMapBarItem2.Id = -1
        Me.ConvertToPieMapBarItem2.Name = "ConvertToPieMapBarItem2"
        '
        'ConvertToRangeFilterBarItem2
        '
        Me.ConvertToRangeFilterBarItem2.Id = -1
        Me.ConvertToRangeFilterBarItem2.Name = "ConvertToRangeFilterBarItem2"
        '
        'ConvertToPivotBarItem3
        '
        Me.ConvertToPivotBarItem3.Id = -1
        Me.ConvertToPivotBarItem3.Name = "ConvertToPivotBarItem3"
        '
        'ConvertToGridBarItem3
        '
        Me.ConvertToGridBarItem3.Id = -1
        Me.ConvertToGridBarItem3.Name = "ConvertToGridBarItem3"
        '
        'ConvertToChartBarItem3
        '
        Me.ConvertToChartBarItem3.Id = -1
        Me.ConvertToChartBarItem3.Name = "ConvertToChartBarItem3"
        '
        'ConvertToPieBarItem3
        '
        Me.ConvertToPieBarItem3.Id = -1
        Me.ConvertToPieBarItem3.Name = "ConvertToPieBarItem3"
        '
        'ConvertToGaugeBarItem3
        '
        Me.ConvertToGaugeBarItem3.Id = -1
        Me.ConvertToGaugeBarItem3.Name = "ConvertToGaugeBarItem3"
        '
        'ConvertToCardBarItem3
        '
        Me.ConvertToCardBarItem3.Id = -1
        Me.ConvertToCardBarItem3.Name = "ConvertToCardBarItem3"
        '
        'ConvertToChoroplethMapBarItem3
        '
        Me.ConvertToChoroplethMapBarItem3.Id = -1
        Me.ConvertToChoroplethMapBarItem3.Name = "ConvertToChoroplethMapBarItem3"
        '
        'ConvertGeoPointMapBaseBarItem3
        '
        Me.ConvertGeoPointMapBaseBarItem3.Id = -1
        Me.ConvertGeoPointMapBaseBarItem3.Name = "ConvertGeoPointMapBaseBarItem3"
        '
        'ConvertToGeoPointMapBarItem3
        '
        Me.ConvertToGeoPointMapBarItem3.Id = -1
        Me.ConvertToGeoPointMapBarItem3.Name = "ConvertToGeoPointMapBarItem3"
        '
        'ConvertToBubbleMapBarItem3
        '
        Me.ConvertToBubbleMapBarItem3.Id = -1
        Me.ConvertToBubbleMapBarItem3.Name = "ConvertToBubbleMapBarItem3"
        '
        'ConvertToPieMapBarItem3
        '
        Me.ConvertToPieMapBarItem3.Id = -1
        Me.ConvertToPieMapBarItem3.Name = "ConvertToPieMapBarItem3"
        '
        'ConvertToRangeFilterBarItem3
        '
        Me.ConvertToRangeFilterBarItem3.Id = -1
        Me.ConvertToRangeFilterBarItem3.Name = "ConvertToRangeFilterBarItem3"
        '
        'ConvertToComboBoxBarItem2
        '
        Me.ConvertToComboBoxBarItem2.Id = -1
        Me.ConvertToComboBoxBarItem2.Name = "ConvertToComboBoxBarItem2"
        '
        'ConvertToListBoxBarItem2
        '
        Me.ConvertToListBoxBarItem2.Id = -1
        Me.ConvertToListBoxBarItem2.Name = "ConvertToListBoxBarItem2"
        '
        'ConvertToTreeViewBarItem2
        '
        Me.ConvertToTreeViewBarItem2.Id = -1
        Me.ConvertToTreeViewBarItem2.Name = "ConvertToTreeViewBarItem2"
        '
        'ConvertToPivotBarItem4
        '
        Me.ConvertToPivotBarItem4.Id = -1
        Me.ConvertToPivotBarItem4.Name = "ConvertToPivotBarItem4"
        '
        'ConvertToGridBarItem4
        '
        Me.ConvertToGridBarItem4.Id = -1
        Me.ConvertToGridBarItem4.Name = "ConvertToGridBarItem4"
        '
        'ConvertToChartBarItem4
        '
        Me.ConvertToChartBarItem4.Id = -1
        Me.ConvertToChartBarItem4.Name = "ConvertToChartBarItem4"
        '
        'ConvertToScatterChartBarItem2
        '
        Me.ConvertToScatterChartBarItem2.Id = -1
        Me.ConvertToScatterChartBarItem2.Name = "ConvertToScatterChartBarItem2"
        '
        'ConvertToPieBarItem4
        '
        Me.ConvertToPieBarItem4.Id = -1
        Me.ConvertToPieBarItem4.Name = "ConvertToPieBarItem4"
        '
        'ConvertToGaugeBarItem4
        '
        Me.ConvertToGaugeBarItem4.Id = -1
        Me.ConvertToGaugeBarItem4.Name = "ConvertToGaugeBarItem4"
        '
        'ConvertToCardBarItem4
        '
        Me.ConvertToCardBarItem4.Id = -1
        Me.ConvertToCardBarItem4.Name = "ConvertToCardBarItem4"
        '
        'ConvertToChoroplethMapBarItem4
        '
        Me.ConvertToChoroplethMapBarItem4.Id = -1
        Me.ConvertToChoroplethMapBarItem4.Name = "ConvertToChoroplethMapBarItem4"
        '
        'ConvertGeoPointMapBaseBarItem4
        '
        Me.ConvertGeoPointMapBaseBarItem4.Id = -1
        Me.ConvertGeoPointMapBaseBarItem4.Name = "ConvertGeoPointMapBaseBarItem4"
        '
        'ConvertToGeoPointMapBarItem4
        '
        Me.ConvertToGeoPointMapBarItem4.Id = -1
        Me.ConvertToGeoPointMapBarItem4.Name = "ConvertToGeoPointMapBarItem4"
        '
        'ConvertToBubbleMapBarItem4
        '
        Me.ConvertToBubbleMapBarItem4.Id = -1
        Me.ConvertToBubbleMapBarItem4.Name = "ConvertToBubbleMapBarItem4"
        '
        'ConvertToPieMapBarItem4
        '
        Me.ConvertToPieMapBarItem4.Id = -1
        Me.ConvertToPieMapBarItem4.Name = "ConvertToPieMapBarItem4"
        '
        'ConvertToRangeFilterBarItem4
        '
        Me.ConvertToRangeFilterBarItem4.Id = -1
        Me.ConvertToRangeFilterBarItem4.Name = "ConvertToRangeFilterBarItem4"
        '
        'ConvertToComboBoxBarItem3
        '
        Me.ConvertToComboBoxBarItem3.Id = -1
        Me.ConvertToComboBoxBarItem3.Name = "ConvertToComboBoxBarItem3"
        '
        'ConvertToListBoxBarItem3
        '
        Me.ConvertToListBoxBarItem3.Id = -1
        Me.ConvertToListBoxBarItem3.Name = "ConvertToListBoxBarItem3"
        '
        'ConvertToTreeViewBarItem3
        '
        Me.ConvertToTreeViewBarItem3.Id = -1
        Me.ConvertToTreeViewBarItem3.Name = "ConvertToTreeViewBarItem3"
        '
        'TextBoxEditorBarController1
        '
        Me.TextBoxEditorBarController1.BarItems.Add(Me.UndoItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.RedoItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.FileOpenItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.PasteItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.CutItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.CopyItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.PasteSpecialItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ChangeFontNameItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ChangeFontSizeItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.FontSizeIncreaseItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.FontSizeDecreaseItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleFontBoldItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleFontItalicItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleFontUnderlineItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleFontDoubleUnderlineItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleFontStrikeoutItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleFontDoubleStrikeoutItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleFontSuperscriptItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleFontSubscriptItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ChangeFontColorItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ChangeFontHighlightColorItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ChangeTextCaseItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.MakeTextUpperCaseItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.MakeTextLowerCaseItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.CapitalizeEachWordCaseItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleTextCaseItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ClearFormattingItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleBulletedListItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleNumberingListItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleMultiLevelListItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.DecreaseIndentItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.IncreaseIndentItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleParagraphAlignmentLeftItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleParagraphAlignmentCenterItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleParagraphAlignmentRightItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleParagraphAlignmentJustifyItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ToggleShowWhitespaceItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ChangeParagraphLineSpacingItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.SetSingleParagraphSpacingItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.SetSesquialteralParagraphSpacingItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.SetDoubleParagraphSpacingItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ShowLineSpacingFormItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.AddSpacingBeforeParagraphItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.RemoveSpacingBeforeParagraphItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.AddSpacingAfterParagraphItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.RemoveSpacingAfterParagraphItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ChangeParagraphBackColorItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.GalleryChangeStyleItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.FindItem1)
        Me.TextBoxEditorBarController1.BarItems.Add(Me.ReplaceItem1)
    End Sub
End Class
