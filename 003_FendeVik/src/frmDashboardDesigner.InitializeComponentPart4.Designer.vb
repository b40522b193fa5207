Partial Class frmDashboardDesigner
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        '
        'QuickAccessRedoBarItem1
        '
        Me.QuickAccessRedoBarItem1.Name = "QuickAccessRedoBarItem1"
        '
        'RenameDataSourceBarItem1
        '
        Me.RenameDataSourceBarItem1.Id = 127
        Me.RenameDataSourceBarItem1.Name = "RenameDataSourceBarItem1"
        '
        'ServerModeBarItem1
        '
        Me.ServerModeBarItem1.Id = 128
        Me.ServerModeBarItem1.Name = "ServerModeBarItem1"
        '
        'InsertGeoPointMapBarSubItem1
        '
        Me.InsertGeoPointMapBarSubItem1.Id = 129
        Me.InsertGeoPointMapBarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertGeoPointMapBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertBubbleMapBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertPieMapBarItem1)})
        Me.InsertGeoPointMapBarSubItem1.Name = "InsertGeoPointMapBarSubItem1"
        Me.InsertGeoPointMapBarSubItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.InsertGeoPointMapBarSubItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'InsertGeoPointMapBarItem1
        '
        Me.InsertGeoPointMapBarItem1.Id = 130
        Me.InsertGeoPointMapBarItem1.Name = "InsertGeoPointMapBarItem1"
        '
        'InsertBubbleMapBarItem1
        '
        Me.InsertBubbleMapBarItem1.Id = 131
        Me.InsertBubbleMapBarItem1.Name = "InsertBubbleMapBarItem1"
        '
        'InsertPieMapBarItem1
        '
        Me.InsertPieMapBarItem1.Id = 132
        Me.InsertPieMapBarItem1.Name = "InsertPieMapBarItem1"
        '
        'GeoPointMapClusterizationBarItem1
        '
        Me.GeoPointMapClusterizationBarItem1.Id = 148
        Me.GeoPointMapClusterizationBarItem1.Name = "GeoPointMapClusterizationBarItem1"
        '
        'MapLockNavigationBarItem1
        '
        Me.MapLockNavigationBarItem1.Id = 149
        Me.MapLockNavigationBarItem1.Name = "MapLockNavigationBarItem1"
        '
        'ChangeWeightedLegendTypeBarItem1
        '
        Me.ChangeWeightedLegendTypeBarItem1.Id = 150
        Me.ChangeWeightedLegendTypeBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.WeightedLegendNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.WeightedLegendLinearBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.WeightedLegendNestedBarItem1)})
        Me.ChangeWeightedLegendTypeBarItem1.Name = "ChangeWeightedLegendTypeBarItem1"
        Me.ChangeWeightedLegendTypeBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'WeightedLegendNoneBarItem1
        '
        Me.WeightedLegendNoneBarItem1.Id = 151
        Me.WeightedLegendNoneBarItem1.Name = "WeightedLegendNoneBarItem1"
        '
        'WeightedLegendLinearBarItem1
        '
        Me.WeightedLegendLinearBarItem1.Id = 152
        Me.WeightedLegendLinearBarItem1.Name = "WeightedLegendLinearBarItem1"
        '
        'WeightedLegendNestedBarItem1
        '
        Me.WeightedLegendNestedBarItem1.Id = 153
        Me.WeightedLegendNestedBarItem1.Name = "WeightedLegendNestedBarItem1"
        '
        'PieMapIsWeightedBarItem1
        '
        Me.PieMapIsWeightedBarItem1.Id = 155
        Me.PieMapIsWeightedBarItem1.Name = "PieMapIsWeightedBarItem1"
        '
        'InsertFilterElementSubItem1
        '
        Me.InsertFilterElementSubItem1.Id = 156
        Me.InsertFilterElementSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertComboBoxBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertListBoxBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertTreeViewBarItem1)})
        Me.InsertFilterElementSubItem1.Name = "InsertFilterElementSubItem1"
        Me.InsertFilterElementSubItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'InsertComboBoxBarItem1
        '
        Me.InsertComboBoxBarItem1.Id = 157
        Me.InsertComboBoxBarItem1.Name = "InsertComboBoxBarItem1"
        '
        'InsertListBoxBarItem1
        '
        Me.InsertListBoxBarItem1.Id = 158
        Me.InsertListBoxBarItem1.Name = "InsertListBoxBarItem1"
        '
        'InsertTreeViewBarItem1
        '
        Me.InsertTreeViewBarItem1.Id = 159
        Me.InsertTreeViewBarItem1.Name = "InsertTreeViewBarItem1"
        '
        'InsertGroupBarItem1
        '
        Me.InsertGroupBarItem1.Id = 160
        Me.InsertGroupBarItem1.Name = "InsertGroupBarItem1"
        '
        'DashboardColorSchemeBarItem1
        '
        Me.DashboardColorSchemeBarItem1.Id = 166
        Me.DashboardColorSchemeBarItem1.Name = "DashboardColorSchemeBarItem1"
        '
        'GroupMasterFilterBarItem1
        '
        Me.GroupMasterFilterBarItem1.Id = 167
        Me.GroupMasterFilterBarItem1.Name = "GroupMasterFilterBarItem1"
        '
        'GroupIgnoreMasterFilterBarItem1
        '
        Me.GroupIgnoreMasterFilterBarItem1.Id = 168
        Me.GroupIgnoreMasterFilterBarItem1.Name = "GroupIgnoreMasterFilterBarItem1"
        '
        'GridHorizontalLinesBarItem1
        '
        Me.GridHorizontalLinesBarItem1.Id = 169
        Me.GridHorizontalLinesBarItem1.Name = "GridHorizontalLinesBarItem1"
        '
        'GridVerticalLinesBarItem1
        '
        Me.GridVerticalLinesBarItem1.Id = 170
        Me.GridVerticalLinesBarItem1.Name = "GridVerticalLinesBarItem1"
        '
        'GridBandedRowsBarItem1
        '
        Me.GridBandedRowsBarItem1.Id = 171
        Me.GridBandedRowsBarItem1.Name = "GridBandedRowsBarItem1"
        '
        'GridMergeCellsBarItem1
        '
        Me.GridMergeCellsBarItem1.Id = 172
        Me.GridMergeCellsBarItem1.Name = "GridMergeCellsBarItem1"
        '
        'GridColumnHeadersBarItem1
        '
        Me.GridColumnHeadersBarItem1.Id = 173
        Me.GridColumnHeadersBarItem1.Name = "GridColumnHeadersBarItem1"
        '
        'GridWordWrapBarItem1
        '
        Me.GridWordWrapBarItem1.Id = 174
        Me.GridWordWrapBarItem1.Name = "GridWordWrapBarItem1"
        '
        'GridAutoFitToContentsColumnWidthModeBarItem1
        '
        Me.GridAutoFitToContentsColumnWidthModeBarItem1.Id = 175
        Me.GridAutoFitToContentsColumnWidthModeBarItem1.Name = "GridAutoFitToContentsColumnWidthModeBarItem1"
        '
        'GridAutoFitToGridColumnWidthModeBarItem1
        '
        Me.GridAutoFitToGridColumnWidthModeBarItem1.Id = 176
        Me.GridAutoFitToGridColumnWidthModeBarItem1.Name = "GridAutoFitToGridColumnWidthModeBarItem1"
        '
        'ManualGridColumnWidthModeBarItem1
        '
        Me.ManualGridColumnWidthModeBarItem1.Id = 177
        Me.ManualGridColumnWidthModeBarItem1.Name = "ManualGridColumnWidthModeBarItem1"
        '
        'ComboBoxStandardTypeBarItem1
        '
        Me.ComboBoxStandardTypeBarItem1.Id = 178
        Me.ComboBoxStandardTypeBarItem1.Name = "ComboBoxStandardTypeBarItem1"
        '
        'ComboBoxCheckedTypeBarItem1
        '
        Me.ComboBoxCheckedTypeBarItem1.Id = 179
        Me.ComboBoxCheckedTypeBarItem1.Name = "ComboBoxCheckedTypeBarItem1"
        '
        'ListBoxCheckedTypeBarItem1
        '
        Me.ListBoxCheckedTypeBarItem1.Id = 180
        Me.ListBoxCheckedTypeBarItem1.Name = "ListBoxCheckedTypeBarItem1"
        '
        'ListBoxRadioTypeBarItem1
        '
        Me.ListBoxRadioTypeBarItem1.Id = 181
        Me.ListBoxRadioTypeBarItem1.Name = "ListBoxRadioTypeBarItem1"
        '
        'TreeViewAutoExpandBarItem1
        '
        Me.TreeViewAutoExpandBarItem1.Id = 182
        Me.TreeViewAutoExpandBarItem1.Name = "TreeViewAutoExpandBarItem1"
        '
        'FilterElementShowAllValueBarItem1
        '
        Me.FilterElementShowAllValueBarItem1.Id = 183
        Me.FilterElementShowAllValueBarItem1.Name = "FilterElementShowAllValueBarItem1"
        '
        'ChoroplethMapShapeLabelsAttributeBarItem1
        '
        Me.ChoroplethMapShapeLabelsAttributeBarItem1.Id = 185
        Me.ChoroplethMapShapeLabelsAttributeBarItem1.Name = "ChoroplethMapShapeLabelsAttributeBarItem1"
        '
        'MapShapeTitleAttributeBarItem1
        '
        Me.MapShapeTitleAttributeBarItem1.Id = 186
        Me.MapShapeTitleAttributeBarItem1.Name = "MapShapeTitleAttributeBarItem1"
        '
        'UseGlobalColorsBarItem1
        '
        Me.UseGlobalColorsBarItem1.Id = 187
        Me.UseGlobalColorsBarItem1.Name = "UseGlobalColorsBarItem1"
        '
        'UseLocalColorsBarItem1
        '
        Me.UseLocalColorsBarItem1.Id = 188
        Me.UseLocalColorsBarItem1.Name = "UseLocalColorsBarItem1"
        '
        'EditActualColorsBarItem1
        '
        Me.EditActualColorsBarItem1.Id = 189
        Me.EditActualColorsBarItem1.Name = "EditActualColorsBarItem1"
        '
        'EditSqlConnectionBarItem1
        '
        Me.EditSqlConnectionBarItem1.Id = 190
        Me.EditSqlConnectionBarItem1.Name = "EditSqlConnectionBarItem1"
        '
        'EditOlapConnectionBarItem1
        '
        Me.EditOlapConnectionBarItem1.Id = 191
        Me.EditOlapConnectionBarItem1.Name = "EditOlapConnectionBarItem1"
        '
        'EditObjectDataSourceBarItem1
        '
        Me.EditObjectDataSourceBarItem1.Id = 192
        Me.EditObjectDataSourceBarItem1.Name = "EditObjectDataSourceBarItem1"
        '
        'EditExcelDataSourceBarItem1
        '
        Me.EditExcelDataSourceBarItem1.Id = 193
        Me.EditExcelDataSourceBarItem1.Name = "EditExcelDataSourceBarItem1"
        '
        'EditEFDataSourceBarItem1
        '
        Me.EditEFDataSourceBarItem1.Id = 194
        Me.EditEFDataSourceBarItem1.Name = "EditEFDataSourceBarItem1"
        '
        'AddQueryBarItem1
        '
        Me.AddQueryBarItem1.Id = 196
        Me.AddQueryBarItem1.Name = "AddQueryBarItem1"
        '
        'EditQueryBarItem1
        '
        Me.EditQueryBarItem1.Id = 197
        Me.EditQueryBarItem1.Name = "EditQueryBarItem1"
        '
        'RenameQueryBarItem1
        '
        Me.RenameQueryBarItem1.Id = 198
        Me.RenameQueryBarItem1.Name = "RenameQueryBarItem1"
        '
        'EditQueryFilterBarItem1
        '
        Me.EditQueryFilterBarItem1.Id = 199
        Me.EditQueryFilterBarItem1.Name = "EditQueryFilterBarItem1"
        '
        'DeleteQueryBarItem1
        '
        Me.DeleteQueryBarItem1.Id = 200
        Me.DeleteQueryBarItem1.Name = "DeleteQueryBarItem1"
        '
        'InsertScatterChartBarItem1
        '
        Me.InsertScatterChartBarItem1.Id = 201
        Me.InsertScatterChartBarItem1.Name = "InsertScatterChartBarItem1"
        '
        'DashboardAutomaticUpdatesBarItem1
        '
        Me.DashboardAutomaticUpdatesBarItem1.Id = 206
        Me.DashboardAutomaticUpdatesBarItem1.Name = "DashboardAutomaticUpdatesBarItem1"
        '
        'ChartTargetDimensionsPointsBarItem1
        '
        Me.ChartTargetDimensionsPointsBarItem1.Id = 208
        Me.ChartTargetDimensionsPointsBarItem1.Name = "ChartTargetDimensionsPointsBarItem1"
        '
        'PieTargetDimensionsPointsBarItem1
        '
        Me.PieTargetDimensionsPointsBarItem1.Id = 209
        Me.PieTargetDimensionsPointsBarItem1.Name = "PieTargetDimensionsPointsBarItem1"
        '
        'ScatterChartRotateBarItem1
        '
        Me.ScatterChartRotateBarItem1.Id = 210
        Me.ScatterChartRotateBarItem1.Name = "ScatterChartRotateBarItem1"
        '
        'ScatterChartXAxisSettingsBarItem1
        '
        Me.ScatterChartXAxisSettingsBarItem1.Id = 211
        Me.ScatterChartXAxisSettingsBarItem1.Name = "ScatterChartXAxisSettingsBarItem1"
        '
        'ScatterChartYAxisSettingsBarItem1
        '
        Me.ScatterChartYAxisSettingsBarItem1.Id = 212
        Me.ScatterChartYAxisSettingsBarItem1.Name = "ScatterChartYAxisSettingsBarItem1"
        '
        'ScatterChartPointLabelOptionsBarItem1
        '
        Me.ScatterChartPointLabelOptionsBarItem1.Id = 213
        Me.ScatterChartPointLabelOptionsBarItem1.Name = "ScatterChartPointLabelOptionsBarItem1"
        '
        'ScatterChartShowLegendBarItem1
        '
        Me.ScatterChartShowLegendBarItem1.Id = 214
        Me.ScatterChartShowLegendBarItem1.Name = "ScatterChartShowLegendBarItem1"
        '
        'EditExtractOptionsBarItem1
        '
        Me.EditExtractOptionsBarItem1.Id = 223
        Me.EditExtractOptionsBarItem1.Name = "EditExtractOptionsBarItem1"
        '
        'UpateDataExtractBarItem1
        '
        Me.UpateDataExtractBarItem1.Id = 224
        Me.UpateDataExtractBarItem1.Name = "UpateDataExtractBarItem1"
        '
        'EditExtractSourceConnectionBarItem1
        '
        Me.EditExtractSourceConnectionBarItem1.Id = 226
        Me.EditExtractSourceConnectionBarItem1.Name = "EditExtractSourceConnectionBarItem1"
        '
        'EditExtractSourceBarItem1
        '
        Me.EditExtractSourceBarItem1.Id = 227
        Me.EditExtractSourceBarItem1.Name = "EditExtractSourceBarItem1"
        '
        'EditExtractSourceQueryBarItem1
        '
        Me.EditExtractSourceQueryBarItem1.Id = 228
        Me.EditExtractSourceQueryBarItem1.Name = "EditExtractSourceQueryBarItem1"
        '
        'InsertTreemapBarItem1
        '
        Me.InsertTreemapBarItem1.Id = 229
        Me.InsertTreemapBarItem1.Name = "InsertTreemapBarItem1"
        '
        'InsertImagesBarSubItem1
        '
        Me.InsertImagesBarSubItem1.Id = 230
        Me.InsertImagesBarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertImageBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertBoundImageBarItem1)})
        Me.InsertImagesBarSubItem1.Name = "InsertImagesBarSubItem1"
        Me.InsertImagesBarSubItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'InsertImageBarItem1
        '
        Me.InsertImageBarItem1.Id = 231
        Me.InsertImageBarItem1.Name = "InsertImageBarItem1"
        '
        'InsertBoundImageBarItem1
        '
        Me.InsertBoundImageBarItem1.Id = 232
        Me.InsertBoundImageBarItem1.Name = "InsertBoundImageBarItem1"
        '
        'TreemapSliceAndDiceLayoutAlgorithmBarItem1
        '
        Me.TreemapSliceAndDiceLayoutAlgorithmBarItem1.Id = 246
        Me.TreemapSliceAndDiceLayoutAlgorithmBarItem1.Name = "TreemapSliceAndDiceLayoutAlgorithmBarItem1"
        '
        'TreemapSquarifiedLayoutAlgorithmBarItem1
        '
        Me.TreemapSquarifiedLayoutAlgorithmBarItem1.Id = 247
        Me.TreemapSquarifiedLayoutAlgorithmBarItem1.Name = "TreemapSquarifiedLayoutAlgorithmBarItem1"
        '
        'TreemapStripedLayoutAlgorithmBarItem1
        '
        Me.TreemapStripedLayoutAlgorithmBarItem1.Id = 248
        Me.TreemapStripedLayoutAlgorithmBarItem1.Name = "TreemapStripedLayoutAlgorithmBarItem1"
        '
        'TreemapLayoutDirectionBarItem1
        '
        Me.TreemapLayoutDirectionBarItem1.Id = 249
        Me.TreemapLayoutDirectionBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapBottomLeftToTopRightLayoutDirectionBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapBottomRightToTopLeftLayoutDirectionBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapTopLeftToBottomRightLayoutDirectionBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapTopRightToBottomLeftLayoutDirectionBarItem1)})
        Me.TreemapLayoutDirectionBarItem1.Name = "TreemapLayoutDirectionBarItem1"
        Me.TreemapLayoutDirectionBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'TreemapBottomLeftToTopRightLayoutDirectionBarItem1
        '
        Me.TreemapBottomLeftToTopRightLayoutDirectionBarItem1.Id = 250
        Me.TreemapBottomLeftToTopRightLayoutDirectionBarItem1.Name = "TreemapBottomLeftToTopRightLayoutDirectionBarItem1"
        '
        'TreemapBottomRightToTopLeftLayoutDirectionBarItem1
        '
        Me.TreemapBottomRightToTopLeftLayoutDirectionBarItem1.Id = 251
        Me.TreemapBottomRightToTopLeftLayoutDirectionBarItem1.Name = "TreemapBottomRightToTopLeftLayoutDirectionBarItem1"
        '
        'TreemapTopLeftToBottomRightLayoutDirectionBarItem1
        '
        Me.TreemapTopLeftToBottomRightLayoutDirectionBarItem1.Id = 252
        Me.TreemapTopLeftToBottomRightLayoutDirectionBarItem1.Name = "TreemapTopLeftToBottomRightLayoutDirectionBarItem1"
        '
        'TreemapTopRightToBottomLeftLayoutDirectionBarItem1
        '
        Me.TreemapTopRightToBottomLeftLayoutDirectionBarItem1.Id = 253
        Me.TreemapTopRightToBottomLeftLayoutDirectionBarItem1.Name = "TreemapTopRightToBottomLeftLayoutDirectionBarItem1"
        '
        'TreemapTileLabelsBarItem1
        '
        Me.TreemapTileLabelsBarItem1.Id = 254
        Me.TreemapTileLabelsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapTileLabelsNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapTileLabelsArgumentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapTileLabelsValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapTileLabelsArgumentAndValueBarItem1)})
        Me.TreemapTileLabelsBarItem1.Name = "TreemapTileLabelsBarItem1"
        Me.TreemapTileLabelsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'TreemapTileLabelsNoneBarItem1
        '
        Me.TreemapTileLabelsNoneBarItem1.Id = 255
        Me.TreemapTileLabelsNoneBarItem1.Name = "TreemapTileLabelsNoneBarItem1"
        '
        'TreemapTileLabelsArgumentBarItem1
        '
        Me.TreemapTileLabelsArgumentBarItem1.Id = 256
        Me.TreemapTileLabelsArgumentBarItem1.Name = "TreemapTileLabelsArgumentBarItem1"
        '
        'TreemapTileLabelsValueBarItem1
        '
        Me.TreemapTileLabelsValueBarItem1.Id = 257
        Me.TreemapTileLabelsValueBarItem1.Name = "TreemapTileLabelsValueBarItem1"
        '
        'TreemapTileLabelsArgumentAndValueBarItem1
        '
        Me.TreemapTileLabelsArgumentAndValueBarItem1.Id = 258
        Me.TreemapTileLabelsArgumentAndValueBarItem1.Name = "TreemapTileLabelsArgumentAndValueBarItem1"
        '
        'TreemapTileTooltipsBarItem1
        '
        Me.TreemapTileTooltipsBarItem1.Id = 259
        Me.TreemapTileTooltipsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapTileTooltipsNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapTileTooltipsArgumentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapTileTooltipsValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapTileTooltipsArgumentAndValueBarItem1)})
        Me.TreemapTileTooltipsBarItem1.Name = "TreemapTileTooltipsBarItem1"
        Me.TreemapTileTooltipsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'TreemapTileTooltipsNoneBarItem1
        '
        Me.TreemapTileTooltipsNoneBarItem1.Id = 260
        Me.TreemapTileTooltipsNoneBarItem1.Name = "TreemapTileTooltipsNoneBarItem1"
        '
        'TreemapTileTooltipsArgumentBarItem1
        '
        Me.TreemapTileTooltipsArgumentBarItem1.Id = 261
        Me.TreemapTileTooltipsArgumentBarItem1.Name = "TreemapTileTooltipsArgumentBarItem1"
        '
        'TreemapTileTooltipsValueBarItem1
        '
        Me.TreemapTileTooltipsValueBarItem1.Id = 262
        Me.TreemapTileTooltipsValueBarItem1.Name = "TreemapTileTooltipsValueBarItem1"
        '
        'TreemapTileTooltipsArgumentAndValueBarItem1
        '
        Me.TreemapTileTooltipsArgumentAndValueBarItem1.Id = 263
        Me.TreemapTileTooltipsArgumentAndValueBarItem1.Name = "TreemapTileTooltipsArgumentAndValueBarItem1"
        '
        'TreemapGroupLabelsBarItem1
        '
        Me.TreemapGroupLabelsBarItem1.Id = 264
        Me.TreemapGroupLabelsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapGroupLabelsNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapGroupLabelsArgumentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapGroupLabelsValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapGroupLabelsArgumentAndValueBarItem1)})
        Me.TreemapGroupLabelsBarItem1.Name = "TreemapGroupLabelsBarItem1"
        Me.TreemapGroupLabelsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'TreemapGroupLabelsNoneBarItem1
        '
        Me.TreemapGroupLabelsNoneBarItem1.Id = 265
        Me.TreemapGroupLabelsNoneBarItem1.Name = "TreemapGroupLabelsNoneBarItem1"
        '
        'TreemapGroupLabelsArgumentBarItem1
        '
        Me.TreemapGroupLabelsArgumentBarItem1.Id = 266
        Me.TreemapGroupLabelsArgumentBarItem1.Name = "TreemapGroupLabelsArgumentBarItem1"
        '
        'TreemapGroupLabelsValueBarItem1
        '
        Me.TreemapGroupLabelsValueBarItem1.Id = 267
        Me.TreemapGroupLabelsValueBarItem1.Name = "TreemapGroupLabelsValueBarItem1"
        '
        'TreemapGroupLabelsArgumentAndValueBarItem1
        '
        Me.TreemapGroupLabelsArgumentAndValueBarItem1.Id = 268
        Me.TreemapGroupLabelsArgumentAndValueBarItem1.Name = "TreemapGroupLabelsArgumentAndValueBarItem1"
        '
        'TreemapGroupTooltipsBarItem1
        '
        Me.TreemapGroupTooltipsBarItem1.Id = 269
        Me.TreemapGroupTooltipsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapGroupTooltipsNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapGroupTooltipsArgumentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapGroupTooltipsValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.TreemapGroupTooltipsArgumentAndValueBarItem1)})
        Me.TreemapGroupTooltipsBarItem1.Name = "TreemapGroupTooltipsBarItem1"
        Me.TreemapGroupTooltipsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'TreemapGroupTooltipsNoneBarItem1
        '
        Me.TreemapGroupTooltipsNoneBarItem1.Id = 270
        Me.TreemapGroupTooltipsNoneBarItem1.Name = "TreemapGroupTooltipsNoneBarItem1"
        '
        'TreemapGroupTooltipsArgumentBarItem1
        '
        Me.TreemapGroupTooltipsArgumentBarItem1.Id = 271
        Me.TreemapGroupTooltipsArgumentBarItem1.Name = "TreemapGroupTooltipsArgumentBarItem1"
        '
        'TreemapGroupTooltipsValueBarItem1
        '
        Me.TreemapGroupTooltipsValueBarItem1.Id = 272
        Me.TreemapGroupTooltipsValueBarItem1.Name = "TreemapGroupTooltipsValueBarItem1"
        '
        'TreemapGroupTooltipsArgumentAndValueBarItem1
        '
        Me.TreemapGroupTooltipsArgumentAndValueBarItem1.Id = 273
        Me.TreemapGroupTooltipsArgumentAndValueBarItem1.Name = "TreemapGroupTooltipsArgumentAndValueBarItem1"
        '
        'UndoItem1
        '
        Me.UndoItem1.Enabled = False
        Me.UndoItem1.Id = 283
        Me.UndoItem1.Name = "UndoItem1"
        '
        'RedoItem1
        '
        Me.RedoItem1.Enabled = False
        Me.RedoItem1.Id = 284
        Me.RedoItem1.Name = "RedoItem1"
        '
        'FileOpenItem1
        '
        Me.FileOpenItem1.Enabled = False
        Me.FileOpenItem1.Id = 285
        Me.FileOpenItem1.Name = "FileOpenItem1"
        '
        'PasteItem1
        '
        Me.PasteItem1.Enabled = False
        Me.PasteItem1.Id = 286
        Me.PasteItem1.Name = "PasteItem1"
        '
        'CutItem1
        '
        Me.CutItem1.Enabled = False
        Me.CutItem1.Id = 287
        Me.CutItem1.Name = "CutItem1"
        '
        'CopyItem1
        '
        Me.CopyItem1.Enabled = False
        Me.CopyItem1.Id = 288
        Me.CopyItem1.Name = "CopyItem1"
        '
        'PasteSpecialItem1
        '
        Me.PasteSpecialItem1.Enabled = False
        Me.PasteSpecialItem1.Id = 289
        Me.PasteSpecialItem1.Name = "PasteSpecialItem1"
        '
        'BarButtonGroup1
        '
        Me.BarButtonGroup1.Id = 276
        Me.BarButtonGroup1.ItemLinks.Add(Me.ChangeFontNameItem1)
        Me.BarButtonGroup1.ItemLinks.Add(Me.ChangeFontSizeItem1)
        Me.BarButtonGroup1.ItemLinks.Add(Me.FontSizeIncreaseItem1)
        Me.BarButtonGroup1.ItemLinks.Add(Me.FontSizeDecreaseItem1)
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        Me.BarButtonGroup1.Tag = "{97BBE334-159B-44d9-A168-0411957565E8}"
        '
        'ChangeFontNameItem1
        '
        Me.ChangeFontNameItem1.Edit = Me.RepositoryItemFontEdit1
        Me.ChangeFontNameItem1.Enabled = False
        Me.ChangeFontNameItem1.Id = 290
        Me.ChangeFontNameItem1.Name = "ChangeFontNameItem1"
        '
        'RepositoryItemFontEdit1
        '
        Me.RepositoryItemFontEdit1.AutoHeight = False
        Me.RepositoryItemFontEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemFontEdit1.Name = "RepositoryItemFontEdit1"
        '
        'ChangeFontSizeItem1
        '
        Me.ChangeFontSizeItem1.Edit = Me.RepositoryItemRichEditFontSizeEdit1
        Me.ChangeFontSizeItem1.Enabled = False
        Me.ChangeFontSizeItem1.Id = 291
        Me.ChangeFontSizeItem1.Name = "ChangeFontSizeItem1"
        '
        'RepositoryItemRichEditFontSizeEdit1
        '
        Me.RepositoryItemRichEditFontSizeEdit1.AutoHeight = False
        Me.RepositoryItemRichEditFontSizeEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemRichEditFontSizeEdit1.Control = Nothing
        Me.RepositoryItemRichEditFontSizeEdit1.Name = "RepositoryItemRichEditFontSizeEdit1"
        '
        'FontSizeIncreaseItem1
        '
        Me.FontSizeIncreaseItem1.Enabled = False
        Me.FontSizeIncreaseItem1.Id = 292
        Me.FontSizeIncreaseItem1.Name = "FontSizeIncreaseItem1"
        '
        'FontSizeDecreaseItem1
        '
        Me.FontSizeDecreaseItem1.Enabled = False
        Me.FontSizeDecreaseItem1.Id = 293
        Me.FontSizeDecreaseItem1.Name = "FontSizeDecreaseItem1"
        '
        'BarButtonGroup2
        '
        Me.BarButtonGroup2.Id = 277
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontBoldItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontItalicItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontUnderlineItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontDoubleUnderlineItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontStrikeoutItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontDoubleStrikeoutItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontSuperscriptItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontSubscriptItem1)
        Me.BarButtonGroup2.Name = "BarButtonGroup2"
        Me.BarButtonGroup2.Tag = "{433DA7F0-03E2-4650-9DB5-66DD92D16E39}"
        '
        'ToggleFontBoldItem1
        '
        Me.ToggleFontBoldItem1.Enabled = False
        Me.ToggleFontBoldItem1.Id = 294
        Me.ToggleFontBoldItem1.Name = "ToggleFontBoldItem1"
        '
        'ToggleFontItalicItem1
        '
        Me.ToggleFontItalicItem1.Enabled = False
        Me.ToggleFontItalicItem1.Id = 295
        Me.ToggleFontItalicItem1.Name = "ToggleFontItalicItem1"
        '
        'ToggleFontUnderlineItem1
        '
        Me.ToggleFontUnderlineItem1.Enabled = False
        Me.ToggleFontUnderlineItem1.Id = 296
        Me.ToggleFontUnderlineItem1.Name = "ToggleFontUnderlineItem1"
        '
        'ToggleFontDoubleUnderlineItem1
        '
        Me.ToggleFontDoubleUnderlineItem1.Enabled = False
        Me.ToggleFontDoubleUnderlineItem1.Id = 297
        Me.ToggleFontDoubleUnderlineItem1.Name = "ToggleFontDoubleUnderlineItem1"
        '
        'ToggleFontStrikeoutItem1
        '
        Me.ToggleFontStrikeoutItem1.Enabled = False
        Me.ToggleFontStrikeoutItem1.Id = 298
        Me.ToggleFontStrikeoutItem1.Name = "ToggleFontStrikeoutItem1"
        '
        'ToggleFontDoubleStrikeoutItem1
        '
        Me.ToggleFontDoubleStrikeoutItem1.Enabled = False
        Me.ToggleFontDoubleStrikeoutItem1.Id = 299
        Me.ToggleFontDoubleStrikeoutItem1.Name = "ToggleFontDoubleStrikeoutItem1"
        '
        'ToggleFontSuperscriptItem1
        '
        Me.ToggleFontSuperscriptItem1.Enabled = False
        Me.ToggleFontSuperscriptItem1.Id = 300
        Me.ToggleFontSuperscriptItem1.Name = "ToggleFontSuperscriptItem1"
        '
        'ToggleFontSubscriptItem1
        '
        Me.ToggleFontSubscriptItem1.Enabled = False
        Me.ToggleFontSubscriptItem1.Id = 301
        Me.ToggleFontSubscriptItem1.Name = "ToggleFontSubscriptItem1"
        '
        'BarButtonGroup3
        '
        Me.BarButtonGroup3.Id = 278
        Me.BarButtonGroup3.ItemLinks.Add(Me.ChangeFontColorItem1)
        Me.BarButtonGroup3.ItemLinks.Add(Me.ChangeFontHighlightColorItem1)
        Me.BarButtonGroup3.Name = "BarButtonGroup3"
        Me.BarButtonGroup3.Tag = "{DF8C5334-EDE3-47c9-A42C-FE9A9247E180}"
        '
        'ChangeFontColorItem1
        '
        Me.ChangeFontColorItem1.Enabled = False
        Me.ChangeFontColorItem1.Id = 302
        Me.ChangeFontColorItem1.Name = "ChangeFontColorItem1"
        '
        'ChangeFontHighlightColorItem1
        '
        Me.ChangeFontHighlightColorItem1.Enabled = False
        Me.ChangeFontHighlightColorItem1.Id = 303
        Me.ChangeFontHighlightColorItem1.Name = "ChangeFontHighlightColorItem1"
        '
        'ChangeTextCaseItem1
        '
        Me.ChangeTextCaseItem1.Enabled = False
        Me.ChangeTextCaseItem1.Id = 304
        Me.ChangeTextCaseItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextUpperCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextLowerCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.CapitalizeEachWordCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTextCaseItem1)})
        Me.ChangeTextCaseItem1.Name = "ChangeTextCaseItem1"
        '
        'MakeTextUpperCaseItem1
        '
        Me.MakeTextUpperCaseItem1.Enabled = False
        Me.MakeTextUpperCaseItem1.Id = 305
        Me.MakeTextUpperCaseItem1.Name = "MakeTextUpperCaseItem1"
        '
        'MakeTextLowerCaseItem1
        '
        Me.MakeTextLowerCaseItem1.Enabled = False
        Me.MakeTextLowerCaseItem1.Id = 306
        Me.MakeTextLowerCaseItem1.Name = "MakeTextLowerCaseItem1"
        '
        'CapitalizeEachWordCaseItem1
        '
        Me.CapitalizeEachWordCaseItem1.Enabled = False
        Me.CapitalizeEachWordCaseItem1.Id = 307
        Me.CapitalizeEachWordCaseItem1.Name = "CapitalizeEachWordCaseItem1"
        '
        'ToggleTextCaseItem1
        '
        Me.ToggleTextCaseItem1.Enabled = False
        Me.ToggleTextCaseItem1.Id = 308
        Me.ToggleTextCaseItem1.Name = "ToggleTextCaseItem1"
        '
        'ClearFormattingItem1
        '
        Me.ClearFormattingItem1.Enabled = False
        Me.ClearFormattingItem1.Id = 309
        Me.ClearFormattingItem1.Name = "ClearFormattingItem1"
        '
        'BarButtonGroup4
        '
        Me.BarButtonGroup4.Id = 279
        Me.BarButtonGroup4.ItemLinks.Add(Me.ToggleBulletedListItem1)
        Me.BarButtonGroup4.ItemLinks.Add(Me.ToggleNumberingListItem1)
        Me.BarButtonGroup4.ItemLinks.Add(Me.ToggleMultiLevelListItem1)
        Me.BarButtonGroup4.Name = "BarButtonGroup4"
        Me.BarButtonGroup4.Tag = "{0B3A7A43-3079-4ce0-83A8-3789F5F6DC9F}"
        '
        'ToggleBulletedListItem1
        '
        Me.ToggleBulletedListItem1.Enabled = False
        Me.ToggleBulletedListItem1.Id = 310
        Me.ToggleBulletedListItem1.Name = "ToggleBulletedListItem1"
        '
        'ToggleNumberingListItem1
        '
        Me.ToggleNumberingListItem1.Enabled = False
        Me.ToggleNumberingListItem1.Id = 311
        Me.ToggleNumberingListItem1.Name = "ToggleNumberingListItem1"
        '
        'ToggleMultiLevelListItem1
        '
        Me.ToggleMultiLevelListItem1.Enabled = False
        Me.ToggleMultiLevelListItem1.Id = 312
        Me.ToggleMultiLevelListItem1.Name = "ToggleMultiLevelListItem1"
        '
        'BarButtonGroup5
        '
        Me.BarButtonGroup5.Id = 280
        Me.BarButtonGroup5.ItemLinks.Add(Me.DecreaseIndentItem1)
        Me.BarButtonGroup5.ItemLinks.Add(Me.IncreaseIndentItem1)
        Me.BarButtonGroup5.ItemLinks.Add(Me.ToggleShowWhitespaceItem1)
        Me.BarButtonGroup5.Name = "BarButtonGroup5"
        Me.BarButtonGroup5.Tag = "{4747D5AB-2BEB-4ea6-9A1D-8E4FB36F1B40}"
        '
        'DecreaseIndentItem1
        '
        Me.DecreaseIndentItem1.Enabled = False
        Me.DecreaseIndentItem1.Id = 313
        Me.DecreaseIndentItem1.Name = "DecreaseIndentItem1"
        '
        'IncreaseIndentItem1
        '
        Me.IncreaseIndentItem1.Enabled = False
        Me.IncreaseIndentItem1.Id = 314
        Me.IncreaseIndentItem1.Name = "IncreaseIndentItem1"
        '
        'ToggleShowWhitespaceItem1
        '
        Me.ToggleShowWhitespaceItem1.Enabled = False
        Me.ToggleShowWhitespaceItem1.Id = 319
        Me.ToggleShowWhitespaceItem1.Name = "ToggleShowWhitespaceItem1"
        '
        'BarButtonGroup6
        '
        Me.BarButtonGroup6.Id = 281
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentLeftItem1)
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentCenterItem1)
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentRightItem1)
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentJustifyItem1)
        Me.BarButtonGroup6.Name = "BarButtonGroup6"
        Me.BarButtonGroup6.Tag = "{8E89E775-996E-49a0-AADA-DE338E34732E}"
        '
        'ToggleParagraphAlignmentLeftItem1
        '
        Me.ToggleParagraphAlignmentLeftItem1.Enabled = False
        Me.ToggleParagraphAlignmentLeftItem1.Id = 315
        Me.ToggleParagraphAlignmentLeftItem1.Name = "ToggleParagraphAlignmentLeftItem1"
        '
        'ToggleParagraphAlignmentCenterItem1
        '
        Me.ToggleParagraphAlignmentCenterItem1.Enabled = False
        Me.ToggleParagraphAlignmentCenterItem1.Id = 316
        Me.ToggleParagraphAlignmentCenterItem1.Name = "ToggleParagraphAlignmentCenterItem1"
        '
        'ToggleParagraphAlignmentRightItem1
        '
        Me.ToggleParagraphAlignmentRightItem1.Enabled = False
        Me.ToggleParagraphAlignmentRightItem1.Id = 317
        Me.ToggleParagraphAlignmentRightItem1.Name = "ToggleParagraphAlignmentRightItem1"
        '
        'ToggleParagraphAlignmentJustifyItem1
        '
        Me.ToggleParagraphAlignmentJustifyItem1.Enabled = False
        Me.ToggleParagraphAlignmentJustifyItem1.Id = 318
        Me.ToggleParagraphAlignmentJustifyItem1.Name = "ToggleParagraphAlignmentJustifyItem1"
        '
        'BarButtonGroup7
        '
        Me.BarButtonGroup7.Id = 282
        Me.BarButtonGroup7.ItemLinks.Add(Me.ChangeParagraphLineSpacingItem1)
        Me.BarButtonGroup7.ItemLinks.Add(Me.ChangeParagraphBackColorItem1)
        Me.BarButtonGroup7.Name = "BarButtonGroup7"
        Me.BarButtonGroup7.Tag = "{9A8DEAD8-3890-4857-A395-EC625FD02217}"
        '
        'ChangeParagraphLineSpacingItem1
        '
        Me.ChangeParagraphLineSpacingItem1.Enabled = False
        Me.ChangeParagraphLineSpacingItem1.Id = 320
        Me.ChangeParagraphLineSpacingItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSingleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSesquialteralParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetDoubleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowLineSpacingFormItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingAfterParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingAfterParagraphItem1)})
        Me.ChangeParagraphLineSpacingItem1.Name = "ChangeParagraphLineSpacingItem1"
        '
        'SetSingleParagraphSpacingItem1
        '
        Me.SetSingleParagraphSpacingItem1.Enabled = False
        Me.SetSingleParagraphSpacingItem1.Id = 321
        Me.SetSingleParagraphSpacingItem1.Name = "SetSingleParagraphSpacingItem1"
        '
        'SetSesquialteralParagraphSpacingItem1
        '
        Me.SetSesquialteralParagraphSpacingItem1.Enabled = False
        Me.SetSesquialteralParagraphSpacingItem1.Id = 322
        Me.SetSesquialteralParagraphSpacingItem1.Name = "SetSesquialteralParagraphSpacingItem1"
        '
        'SetDoubleParagraphSpacingItem1
        '
        Me.SetDoubleParagraphSpacingItem1.Enabled = False
        Me.SetDoubleParagraphSpacingItem1.Id = 323
        Me.SetDoubleParagraphSpacingItem1.Name = "SetDoubleParagraphSpacingItem1"
        '
        'ShowLineSpacingFormItem1
        '
        Me.ShowLineSpacingFormItem1.Enabled = False
        Me.ShowLineSpacingFormItem1.Id = 324
        Me.ShowLineSpacingFormItem1.Name = "ShowLineSpacingFormItem1"
        '
        'AddSpacingBeforeParagraphItem1
        '
        Me.AddSpacingBeforeParagraphItem1.Enabled = False
        Me.AddSpacingBeforeParagraphItem1.Id = 325
        Me.AddSpacingBeforeParagraphItem1.Name = "AddSpacingBeforeParagraphItem1"
        '
        'RemoveSpacingBeforeParagraphItem1
        '
        Me.RemoveSpacingBeforeParagraphItem1.Enabled = False
        Me.RemoveSpacingBeforeParagraphItem1.Id = 326
        Me.RemoveSpacingBeforeParagraphItem1.Name = "RemoveSpacingBeforeParagraphItem1"
        '
        'AddSpacingAfterParagraphItem1
        '
        Me.AddSpacingAfterParagraphItem1.Enabled = False
        Me.AddSpacingAfterParagraphItem1.Id = 327
        Me.AddSpacingAfterParagraphItem1.Name = "AddSpacingAfterParagraphItem1"
        '
        'RemoveSpacingAfterParagraphItem1
        '
        Me.RemoveSpacingAfterParagraphItem1.Enabled = False
        Me.RemoveSpacingAfterParagraphItem1.Id = 328
        Me.RemoveSpacingAfterParagraphItem1.Name = "RemoveSpacingAfterParagraphItem1"
        '
        'ChangeParagraphBackColorItem1
        '
        Me.ChangeParagraphBackColorItem1.Enabled = False
        Me.ChangeParagraphBackColorItem1.Id = 329
        Me.ChangeParagraphBackColorItem1.Name = "ChangeParagraphBackColorItem1"
        '
        'FindItem1
        '
        Me.FindItem1.Enabled = False
        Me.FindItem1.Id = 331
        Me.FindItem1.Name = "FindItem1"
        '
        'ReplaceItem1
        '
        Me.ReplaceItem1.Enabled = False
        Me.ReplaceItem1.Id = 332
        Me.ReplaceItem1.Name = "ReplaceItem1"
        '
        'InsertTableItem1
        '
        Me.InsertTableItem1.Enabled = False
        Me.InsertTableItem1.Id = 333
        Me.InsertTableItem1.Name = "InsertTableItem1"
        '
        'InsertPictureItem1
        '
        Me.InsertPictureItem1.Enabled = False
        Me.InsertPictureItem1.Id = 334
        Me.InsertPictureItem1.Name = "InsertPictureItem1"
        '
        'InsertFloatingPictureItem1
        '
        Me.InsertFloatingPictureItem1.Enabled = False
        Me.InsertFloatingPictureItem1.Id = 335
        Me.InsertFloatingPictureItem1.Name = "InsertFloatingPictureItem1"
        '
        'InsertBookmarkItem1
        '
        Me.InsertBookmarkItem1.Enabled = False
        Me.InsertBookmarkItem1.Id = 336
        Me.InsertBookmarkItem1.Name = "InsertBookmarkItem1"
        '
        'InsertHyperlinkItem1
        '
        Me.InsertHyperlinkItem1.Enabled = False
        Me.InsertHyperlinkItem1.Id = 337
        Me.InsertHyperlinkItem1.Name = "InsertHyperlinkItem1"
        '
        'InsertSymbolItem1
        '
        Me.InsertSymbolItem1.Enabled = False
        Me.InsertSymbolItem1.Id = 338
        Me.InsertSymbolItem1.Name = "InsertSymbolItem1"
        '
        'ChangePageColorItem1
        '
        Me.ChangePageColorItem1.Enabled = False
        Me.ChangePageColorItem1.Id = 339
        Me.ChangePageColorItem1.Name = "ChangePageColorItem1"
        '
        'ToggleFirstRowItem1
        '
        Me.ToggleFirstRowItem1.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.ToggleFirstRowItem1.Enabled = False
        Me.ToggleFirstRowItem1.Id = 340
        Me.ToggleFirstRowItem1.Name = "ToggleFirstRowItem1"
        '
        'ToggleLastRowItem1
        '
        Me.ToggleLastRowItem1.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.ToggleLastRowItem1.Enabled = False
        Me.ToggleLastRowItem1.Id = 341
        Me.ToggleLastRowItem1.Name = "ToggleLastRowItem1"
        '
        'ToggleBandedRowsItem1
        '
        Me.ToggleBandedRowsItem1.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.ToggleBandedRowsItem1.Enabled = False
        Me.ToggleBandedRowsItem1.Id = 342
        Me.ToggleBandedRowsItem1.Name = "ToggleBandedRowsItem1"
        '
        'ToggleFirstColumnItem1
        '
        Me.ToggleFirstColumnItem1.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.ToggleFirstColumnItem1.Enabled = False
        Me.ToggleFirstColumnItem1.Id = 343
        Me.ToggleFirstColumnItem1.Name = "ToggleFirstColumnItem1"
        '
        'ToggleLastColumnItem1
        '
        Me.ToggleLastColumnItem1.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.ToggleLastColumnItem1.Enabled = False
        Me.ToggleLastColumnItem1.Id = 344
        Me.ToggleLastColumnItem1.Name = "ToggleLastColumnItem1"
        '
        'ToggleBandedColumnsItem1
        '
        Me.ToggleBandedColumnsItem1.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.ToggleBandedColumnsItem1.Enabled = False
        Me.ToggleBandedColumnsItem1.Id = 345
        Me.ToggleBandedColumnsItem1.Name = "ToggleBandedColumnsItem1"
        '
        'GalleryChangeTableStyleItem1
        '
        Me.GalleryChangeTableStyleItem1.CurrentItem = Nothing
        Me.GalleryChangeTableStyleItem1.DeleteItemLink = Nothing
        Me.GalleryChangeTableStyleItem1.Enabled = False
        Me.GalleryChangeTableStyleItem1.Gallery.ColumnCount = 3
        Me.GalleryChangeTableStyleItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1})
        Me.GalleryChangeTableStyleItem1.Gallery.ImageSize = New System.Drawing.Size(65, 46)
        Me.GalleryChangeTableStyleItem1.Id = 346
        Me.GalleryChangeTableStyleItem1.ModifyItemLink = Nothing
        Me.GalleryChangeTableStyleItem1.Name = "GalleryChangeTableStyleItem1"
        Me.GalleryChangeTableStyleItem1.NewItemLink = Nothing
        Me.GalleryChangeTableStyleItem1.PopupGallery = Nothing
        '
        'ChangeTableBorderLineStyleItem1
        '
        Me.ChangeTableBorderLineStyleItem1.Edit = Me.RepositoryItemBorderLineStyle1
        Me.ChangeTableBorderLineStyleItem1.EditWidth = 130
        Me.ChangeTableBorderLineStyleItem1.Enabled = False
        Me.ChangeTableBorderLineStyleItem1.Id = 347
    End Sub

End Class
