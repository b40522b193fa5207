Partial Class frmDashboardDesigner
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDashboardDesigner))
        Dim GalleryItemGroup2 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItem1 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem2 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem3 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem4 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem5 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem6 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem7 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem8 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem9 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem10 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem11 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem12 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem13 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem14 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem15 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem16 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem17 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItemGroup3 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup4 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup5 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim SkinPaddingEdges1 As DevExpress.Skins.SkinPaddingEdges = New DevExpress.Skins.SkinPaddingEdges()
        '
        'DashboardDesigner1
        '
        Me.DashboardDesigner1.AllowPrintDashboardItems = True
        Me.DashboardDesigner1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.DashboardDesigner1.Appearance.Options.UseBackColor = True
        Me.DashboardDesigner1.BarAndDockingController = Me.DashboardBarAndDockingController1
        Me.DashboardDesigner1.DataSourceWizard.AvailableDataSourceTypes = DevExpress.DashboardWin.DashboardDesignerDataSourceType.Sql
        Me.DashboardDesigner1.DataSourceWizard.SqlWizardSettings.EnableCustomSql = True
        Me.DashboardDesigner1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DashboardDesigner1.ImageExportOptions.ExportFilters = True
        Me.DashboardDesigner1.Location = New System.Drawing.Point(0, 143)
        Me.DashboardDesigner1.MenuManager = Me.RibbonControl
        Me.DashboardDesigner1.Name = "DashboardDesigner1"
        Me.DashboardDesigner1.PdfExportOptions.DashboardStatePosition = DevExpress.DashboardCommon.DashboardStateExportPosition.Below
        Me.DashboardDesigner1.PdfExportOptions.ExportFilters = True
        Me.DashboardDesigner1.PopupMenu = Me.DashboardPopupMenu1
        Me.DashboardDesigner1.PrintPreviewOptions.DashboardStatePosition = DevExpress.DashboardCommon.DashboardStateExportPosition.Below
        Me.DashboardDesigner1.PrintPreviewOptions.ExportFilters = True
        Me.DashboardDesigner1.Size = New System.Drawing.Size(1261, 406)
        Me.DashboardDesigner1.TabIndex = 2
        '
        'DashboardPopupMenu1
        '
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.ShowItemCaptionBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.DuplicateItemBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.DeleteItemBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.ConvertDashboardItemTypeBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.RemoveDataItemsBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.TransposeItemBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.EditRulesBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.EditItemNamesBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.DeleteGroupBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.EditFilterBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.ClearFilterBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.UpdateDataBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.MapLoadBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.MapImportBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.MapDefaultShapefileBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.MapFullExtentBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.ImageLoadBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.ImageImportBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.TextBoxEditTextBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.TextBoxInsertFieldBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.RangeFilterEditDateTimePeriodsBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.PivotResetLayoutOptionsBarItem1, True)
        Me.DashboardPopupMenu1.Name = "DashboardPopupMenu1"
        Me.DashboardPopupMenu1.Ribbon = Me.RibbonControl
        '
        'ShowItemCaptionBarItem1
        '
        Me.ShowItemCaptionBarItem1.Id = 41
        Me.ShowItemCaptionBarItem1.Name = "ShowItemCaptionBarItem1"
        '
        'DuplicateItemBarItem1
        '
        Me.DuplicateItemBarItem1.Id = 25
        Me.DuplicateItemBarItem1.Name = "DuplicateItemBarItem1"
        '
        'DeleteItemBarItem1
        '
        Me.DeleteItemBarItem1.Id = 26
        Me.DeleteItemBarItem1.Name = "DeleteItemBarItem1"
        '
        'ConvertDashboardItemTypeBarItem1
        '
        Me.ConvertDashboardItemTypeBarItem1.Id = 478
        Me.ConvertDashboardItemTypeBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToPivotBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToGridBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToChartBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToScatterChartBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToPieBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToGaugeBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToCardBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToTreemapBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToChoroplethMapBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertGeoPointMapBaseBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToRangeFilterBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToFilterElementsBaseBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToBoundImageBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToTextBoxBarItem1)})
        Me.ConvertDashboardItemTypeBarItem1.Name = "ConvertDashboardItemTypeBarItem1"
        '
        'ConvertToPivotBarItem1
        '
        Me.ConvertToPivotBarItem1.Id = 479
        Me.ConvertToPivotBarItem1.Name = "ConvertToPivotBarItem1"
        '
        'ConvertToGridBarItem1
        '
        Me.ConvertToGridBarItem1.Id = 480
        Me.ConvertToGridBarItem1.Name = "ConvertToGridBarItem1"
        '
        'ConvertToChartBarItem1
        '
        Me.ConvertToChartBarItem1.Id = 481
        Me.ConvertToChartBarItem1.Name = "ConvertToChartBarItem1"
        '
        'ConvertToScatterChartBarItem1
        '
        Me.ConvertToScatterChartBarItem1.Id = 482
        Me.ConvertToScatterChartBarItem1.Name = "ConvertToScatterChartBarItem1"
        '
        'ConvertToPieBarItem1
        '
        Me.ConvertToPieBarItem1.Id = 483
        Me.ConvertToPieBarItem1.Name = "ConvertToPieBarItem1"
        '
        'ConvertToGaugeBarItem1
        '
        Me.ConvertToGaugeBarItem1.Id = 484
        Me.ConvertToGaugeBarItem1.Name = "ConvertToGaugeBarItem1"
        '
        'ConvertToCardBarItem1
        '
        Me.ConvertToCardBarItem1.Id = 485
        Me.ConvertToCardBarItem1.Name = "ConvertToCardBarItem1"
        '
        'ConvertToTreemapBarItem1
        '
        Me.ConvertToTreemapBarItem1.Id = 486
        Me.ConvertToTreemapBarItem1.Name = "ConvertToTreemapBarItem1"
        '
        'ConvertToChoroplethMapBarItem1
        '
        Me.ConvertToChoroplethMapBarItem1.Id = 487
        Me.ConvertToChoroplethMapBarItem1.Name = "ConvertToChoroplethMapBarItem1"
        '
        'ConvertGeoPointMapBaseBarItem1
        '
        Me.ConvertGeoPointMapBaseBarItem1.Id = 491
        Me.ConvertGeoPointMapBaseBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToGeoPointMapBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToBubbleMapBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToPieMapBarItem1)})
        Me.ConvertGeoPointMapBaseBarItem1.Name = "ConvertGeoPointMapBaseBarItem1"
        '
        'ConvertToGeoPointMapBarItem1
        '
        Me.ConvertToGeoPointMapBarItem1.Id = 488
        Me.ConvertToGeoPointMapBarItem1.Name = "ConvertToGeoPointMapBarItem1"
        '
        'ConvertToBubbleMapBarItem1
        '
        Me.ConvertToBubbleMapBarItem1.Id = 489
        Me.ConvertToBubbleMapBarItem1.Name = "ConvertToBubbleMapBarItem1"
        '
        'ConvertToPieMapBarItem1
        '
        Me.ConvertToPieMapBarItem1.Id = 490
        Me.ConvertToPieMapBarItem1.Name = "ConvertToPieMapBarItem1"
        '
        'ConvertToRangeFilterBarItem1
        '
        Me.ConvertToRangeFilterBarItem1.Id = 492
        Me.ConvertToRangeFilterBarItem1.Name = "ConvertToRangeFilterBarItem1"
        '
        'ConvertToFilterElementsBaseBarItem1
        '
        Me.ConvertToFilterElementsBaseBarItem1.Id = 496
        Me.ConvertToFilterElementsBaseBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToComboBoxBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToListBoxBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToTreeViewBarItem1)})
        Me.ConvertToFilterElementsBaseBarItem1.Name = "ConvertToFilterElementsBaseBarItem1"
        '
        'ConvertToComboBoxBarItem1
        '
        Me.ConvertToComboBoxBarItem1.Id = 493
        Me.ConvertToComboBoxBarItem1.Name = "ConvertToComboBoxBarItem1"
        '
        'ConvertToListBoxBarItem1
        '
        Me.ConvertToListBoxBarItem1.Id = 494
        Me.ConvertToListBoxBarItem1.Name = "ConvertToListBoxBarItem1"
        '
        'ConvertToTreeViewBarItem1
        '
        Me.ConvertToTreeViewBarItem1.Id = 495
        Me.ConvertToTreeViewBarItem1.Name = "ConvertToTreeViewBarItem1"
        '
        'ConvertToBoundImageBarItem1
        '
        Me.ConvertToBoundImageBarItem1.Id = 497
        Me.ConvertToBoundImageBarItem1.Name = "ConvertToBoundImageBarItem1"
        '
        'ConvertToTextBoxBarItem1
        '
        Me.ConvertToTextBoxBarItem1.Id = 498
        Me.ConvertToTextBoxBarItem1.Name = "ConvertToTextBoxBarItem1"
        '
        'RemoveDataItemsBarItem1
        '
        Me.RemoveDataItemsBarItem1.Id = 146
        Me.RemoveDataItemsBarItem1.Name = "RemoveDataItemsBarItem1"
        '
        'TransposeItemBarItem1
        '
        Me.TransposeItemBarItem1.Id = 147
        Me.TransposeItemBarItem1.Name = "TransposeItemBarItem1"
        '
        'EditRulesBarItem1
        '
        Me.EditRulesBarItem1.Id = 204
        Me.EditRulesBarItem1.Name = "EditRulesBarItem1"
        '
        'EditItemNamesBarItem1
        '
        Me.EditItemNamesBarItem1.Id = 42
        Me.EditItemNamesBarItem1.Name = "EditItemNamesBarItem1"
        '
        'DeleteGroupBarItem1
        '
        Me.DeleteGroupBarItem1.Id = 165
        Me.DeleteGroupBarItem1.Name = "DeleteGroupBarItem1"
        '
        'EditFilterBarItem1
        '
        Me.EditFilterBarItem1.Id = 30
        Me.EditFilterBarItem1.Name = "EditFilterBarItem1"
        '
        'ClearFilterBarItem1
        '
        Me.ClearFilterBarItem1.Id = 31
        Me.ClearFilterBarItem1.Name = "ClearFilterBarItem1"
        '
        'UpdateDataBarItem1
        '
        Me.UpdateDataBarItem1.Id = 207
        Me.UpdateDataBarItem1.Name = "UpdateDataBarItem1"
        '
        'MapLoadBarItem1
        '
        Me.MapLoadBarItem1.Id = 114
        Me.MapLoadBarItem1.Name = "MapLoadBarItem1"
        '
        'MapImportBarItem1
        '
        Me.MapImportBarItem1.Id = 115
        Me.MapImportBarItem1.Name = "MapImportBarItem1"
        '
        'MapDefaultShapefileBarItem1
        '
        Me.MapDefaultShapefileBarItem1.Id = 116
        Me.MapDefaultShapefileBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.MapWorldCountriesBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapEuropeBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapAsiaBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapNorthAmericaBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapSouthAmericaBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapAfricaBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapUSABarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapCanadaBarItem1)})
        Me.MapDefaultShapefileBarItem1.Name = "MapDefaultShapefileBarItem1"
        Me.MapDefaultShapefileBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'MapWorldCountriesBarItem1
        '
        Me.MapWorldCountriesBarItem1.Id = 117
        Me.MapWorldCountriesBarItem1.Name = "MapWorldCountriesBarItem1"
        '
        'MapEuropeBarItem1
        '
        Me.MapEuropeBarItem1.Id = 118
        Me.MapEuropeBarItem1.Name = "MapEuropeBarItem1"
        '
        'MapAsiaBarItem1
        '
        Me.MapAsiaBarItem1.Id = 119
        Me.MapAsiaBarItem1.Name = "MapAsiaBarItem1"
        '
        'MapNorthAmericaBarItem1
        '
        Me.MapNorthAmericaBarItem1.Id = 120
        Me.MapNorthAmericaBarItem1.Name = "MapNorthAmericaBarItem1"
        '
        'MapSouthAmericaBarItem1
        '
        Me.MapSouthAmericaBarItem1.Id = 121
        Me.MapSouthAmericaBarItem1.Name = "MapSouthAmericaBarItem1"
        '
        'MapAfricaBarItem1
        '
        Me.MapAfricaBarItem1.Id = 122
        Me.MapAfricaBarItem1.Name = "MapAfricaBarItem1"
        '
        'MapUSABarItem1
        '
        Me.MapUSABarItem1.Id = 123
        Me.MapUSABarItem1.Name = "MapUSABarItem1"
        '
        'MapCanadaBarItem1
        '
        Me.MapCanadaBarItem1.Id = 124
        Me.MapCanadaBarItem1.Name = "MapCanadaBarItem1"
        '
        'MapFullExtentBarItem1
        '
        Me.MapFullExtentBarItem1.Id = 184
        Me.MapFullExtentBarItem1.Name = "MapFullExtentBarItem1"
        '
        'ImageLoadBarItem1
        '
        Me.ImageLoadBarItem1.Id = 87
        Me.ImageLoadBarItem1.Name = "ImageLoadBarItem1"
        '
        'ImageImportBarItem1
        '
        Me.ImageImportBarItem1.Id = 88
        Me.ImageImportBarItem1.Name = "ImageImportBarItem1"
        '
        'TextBoxEditTextBarItem1
        '
        Me.TextBoxEditTextBarItem1.Id = 242
        Me.TextBoxEditTextBarItem1.Name = "TextBoxEditTextBarItem1"
        '
        'TextBoxInsertFieldBarItem1
        '
        Me.TextBoxInsertFieldBarItem1.Id = 243
        Me.TextBoxInsertFieldBarItem1.Name = "TextBoxInsertFieldBarItem1"
        '
        'RangeFilterEditDateTimePeriodsBarItem1
        '
        Me.RangeFilterEditDateTimePeriodsBarItem1.Id = 245
        Me.RangeFilterEditDateTimePeriodsBarItem1.Name = "RangeFilterEditDateTimePeriodsBarItem1"
        '
        'PivotResetLayoutOptionsBarItem1
        '
        Me.PivotResetLayoutOptionsBarItem1.Id = 519
        Me.PivotResetLayoutOptionsBarItem1.Name = "PivotResetLayoutOptionsBarItem1"
        '
        'DashboardBackstageRecentTab1
        '
        Me.DashboardBackstageRecentTab1.ContentControl = Me.BackstageViewClientControl1
        Me.DashboardBackstageRecentTab1.Name = "DashboardBackstageRecentTab1"
        Me.DashboardBackstageRecentTab1.RecentDashboardsControl = Me.RecentDashboardsControl1
        Me.DashboardBackstageRecentTab1.Selected = True
        '
        'DashboardBackstageNewButton1
        '
        Me.DashboardBackstageNewButton1.Glyph = CType(resources.GetObject("DashboardBackstageNewButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageNewButton1.Name = "DashboardBackstageNewButton1"
        Me.DashboardBackstageNewButton1.ServiceProvider = Me.DashboardDesigner1
        '
        'DashboardBackstageOpenButton1
        '
        Me.DashboardBackstageOpenButton1.Glyph = CType(resources.GetObject("DashboardBackstageOpenButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageOpenButton1.Name = "DashboardBackstageOpenButton1"
        Me.DashboardBackstageOpenButton1.ServiceProvider = Me.DashboardDesigner1
        '
        'DashboardBackstageSaveButton1
        '
        Me.DashboardBackstageSaveButton1.Glyph = CType(resources.GetObject("DashboardBackstageSaveButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageSaveButton1.Name = "DashboardBackstageSaveButton1"
        Me.DashboardBackstageSaveButton1.ServiceProvider = Me.DashboardDesigner1
        '
        'DashboardBackstageSaveAsButton1
        '
        Me.DashboardBackstageSaveAsButton1.Glyph = CType(resources.GetObject("DashboardBackstageSaveAsButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageSaveAsButton1.Name = "DashboardBackstageSaveAsButton1"
        Me.DashboardBackstageSaveAsButton1.ServiceProvider = Me.DashboardDesigner1
        '
        'FileNewBarItem1
        '
        Me.FileNewBarItem1.Id = 1
        Me.FileNewBarItem1.Name = "FileNewBarItem1"
        Me.FileNewBarItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'FileOpenBarItem1
        '
        Me.FileOpenBarItem1.Id = 2
        Me.FileOpenBarItem1.Name = "FileOpenBarItem1"
        '
        'FileSaveBarItem1
        '
        Me.FileSaveBarItem1.Id = 3
        Me.FileSaveBarItem1.Name = "FileSaveBarItem1"
        '
        'FileSaveAsBarItem1
        '
        Me.FileSaveAsBarItem1.Id = 4
        Me.FileSaveAsBarItem1.Name = "FileSaveAsBarItem1"
        '
        'UndoBarItem1
        '
        Me.UndoBarItem1.Id = 5
        Me.UndoBarItem1.Name = "UndoBarItem1"
        '
        'RedoBarItem1
        '
        Me.RedoBarItem1.Id = 6
        Me.RedoBarItem1.Name = "RedoBarItem1"
        '
        'NewDataSourceBarItem1
        '
        Me.NewDataSourceBarItem1.Id = 7
        Me.NewDataSourceBarItem1.Name = "NewDataSourceBarItem1"
        '
        'DeleteDataSourceBarItem1
        '
        Me.DeleteDataSourceBarItem1.Id = 9
        Me.DeleteDataSourceBarItem1.Name = "DeleteDataSourceBarItem1"
        '
        'EditDataSourceFilterBarItem1
        '
        Me.EditDataSourceFilterBarItem1.Id = 12
        Me.EditDataSourceFilterBarItem1.Name = "EditDataSourceFilterBarItem1"
        '
        'ClearDataSourceFilterBarItem1
        '
        Me.ClearDataSourceFilterBarItem1.Id = 13
        Me.ClearDataSourceFilterBarItem1.Name = "ClearDataSourceFilterBarItem1"
        '
        'InsertPivotBarItem1
        '
        Me.InsertPivotBarItem1.Id = 14
        Me.InsertPivotBarItem1.Name = "InsertPivotBarItem1"
        '
        'InsertGridBarItem1
        '
        Me.InsertGridBarItem1.Id = 15
        Me.InsertGridBarItem1.Name = "InsertGridBarItem1"
        '
        'InsertChartBarItem1
        '
        Me.InsertChartBarItem1.Id = 16
        Me.InsertChartBarItem1.Name = "InsertChartBarItem1"
        '
        'InsertPiesBarItem1
        '
        Me.InsertPiesBarItem1.Id = 17
        Me.InsertPiesBarItem1.Name = "InsertPiesBarItem1"
        '
        'InsertGaugesBarItem1
        '
        Me.InsertGaugesBarItem1.Id = 18
        Me.InsertGaugesBarItem1.Name = "InsertGaugesBarItem1"
        '
        'InsertCardsBarItem1
        '
        Me.InsertCardsBarItem1.Id = 19
        Me.InsertCardsBarItem1.Name = "InsertCardsBarItem1"
        '
        'InsertChoroplethMapBarItem1
        '
        Me.InsertChoroplethMapBarItem1.Id = 20
        Me.InsertChoroplethMapBarItem1.Name = "InsertChoroplethMapBarItem1"
        Me.InsertChoroplethMapBarItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'InsertRangeFilterBarItem1
        '
        Me.InsertRangeFilterBarItem1.Id = 22
        Me.InsertRangeFilterBarItem1.Name = "InsertRangeFilterBarItem1"
        '
        'InsertTextBoxBarItem1
        '
        Me.InsertTextBoxBarItem1.Id = 24
        Me.InsertTextBoxBarItem1.Name = "InsertTextBoxBarItem1"
        '
        'DashboardTitleBarItem1
        '
        Me.DashboardTitleBarItem1.Id = 27
        Me.DashboardTitleBarItem1.Name = "DashboardTitleBarItem1"
        '
        'SetCurrencyCultureBarItem1
        '
        Me.SetCurrencyCultureBarItem1.Id = 28
        Me.SetCurrencyCultureBarItem1.Name = "SetCurrencyCultureBarItem1"
        '
        'DashboardSkinsBarItem1
        '
        Me.DashboardSkinsBarItem1.Gallery.AllowHoverImages = True
        Me.DashboardSkinsBarItem1.Gallery.ColumnCount = 4
        Me.DashboardSkinsBarItem1.Gallery.FixedHoverImageSize = False
        GalleryItemGroup2.Caption = "Standard Skins"
        GalleryItem1.Caption = "DevExpress Style"
        GalleryItem1.Checked = True
        GalleryItem1.Hint = "DevExpress Style"
        GalleryItem1.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem1.Tag = "DevExpress Style"
        GalleryItem1.Value = "DevExpress Style"
        GalleryItem2.Caption = "DevExpress Dark Style"
        GalleryItem2.Hint = "DevExpress Dark Style"
        GalleryItem2.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage1"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem2.Tag = "DevExpress Dark Style"
        GalleryItem2.Value = "DevExpress Dark Style"
        GalleryItem3.Caption = "Office 2016 Colorful"
        GalleryItem3.Hint = "Office 2016 Colorful"
        GalleryItem3.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage2"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem3.Tag = "Office 2016 Colorful"
        GalleryItem3.Value = "Office 2016 Colorful"
        GalleryItem4.Caption = "Office 2016 Dark"
        GalleryItem4.Hint = "Office 2016 Dark"
        GalleryItem4.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage3"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem4.Tag = "Office 2016 Dark"
        GalleryItem4.Value = "Office 2016 Dark"
        GalleryItem5.Caption = "Office 2016 Black"
        GalleryItem5.Hint = "Office 2016 Black"
        GalleryItem5.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage4"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem5.Tag = "Office 2016 Black"
        GalleryItem5.Value = "Office 2016 Black"
        GalleryItem6.Caption = "The Bezier"
        GalleryItem6.Hint = "The Bezier"
        GalleryItem6.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage5"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem6.Tag = "The Bezier"
        GalleryItem6.Value = "The Bezier"
        GalleryItem7.Caption = "Office 2013 White"
        GalleryItem7.Hint = "Office 2013 White"
        GalleryItem7.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage6"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem7.Tag = "Office 2013"
        GalleryItem7.Value = "Office 2013"
        GalleryItem8.Caption = "Office 2013 Dark Gray"
        GalleryItem8.Hint = "Office 2013 Dark Gray"
        GalleryItem8.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage7"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem8.Tag = "Office 2013 Dark Gray"
        GalleryItem8.Value = "Office 2013 Dark Gray"
        GalleryItem9.Caption = "Office 2013 Light Gray"
        GalleryItem9.Hint = "Office 2013 Light Gray"
        GalleryItem9.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage8"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem9.Tag = "Office 2013 Light Gray"
        GalleryItem9.Value = "Office 2013 Light Gray"
        GalleryItem10.Caption = "Office 2010 Blue"
        GalleryItem10.Hint = "Office 2010 Blue"
        GalleryItem10.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage9"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem10.Tag = "Office 2010 Blue"
        GalleryItem10.Value = "Office 2010 Blue"
        GalleryItem11.Caption = "Office 2010 Black"
        GalleryItem11.Hint = "Office 2010 Black"
        GalleryItem11.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage10"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem11.Tag = "Office 2010 Black"
        GalleryItem11.Value = "Office 2010 Black"
        GalleryItem12.Caption = "Office 2010 Silver"
        GalleryItem12.Hint = "Office 2010 Silver"
        GalleryItem12.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage11"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem12.Tag = "Office 2010 Silver"
        GalleryItem12.Value = "Office 2010 Silver"
        GalleryItem13.Caption = "Visual Studio 2013 Blue"
        GalleryItem13.Hint = "Visual Studio 2013 Blue"
        GalleryItem13.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage12"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem13.Tag = "Visual Studio 2013 Blue"
        GalleryItem13.Value = "Visual Studio 2013 Blue"
        GalleryItem14.Caption = "Visual Studio 2013 Dark"
        GalleryItem14.Hint = "Visual Studio 2013 Dark"
        GalleryItem14.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage13"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem14.Tag = "Visual Studio 2013 Dark"
        GalleryItem14.Value = "Visual Studio 2013 Dark"
        GalleryItem15.Caption = "Visual Studio 2013 Light"
        GalleryItem15.Hint = "Visual Studio 2013 Light"
        GalleryItem15.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage14"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem15.Tag = "Visual Studio 2013 Light"
        GalleryItem15.Value = "Visual Studio 2013 Light"
        GalleryItem16.Caption = "Seven Classic"
        GalleryItem16.Hint = "Seven Classic"
        GalleryItem16.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage15"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem16.Tag = "Seven Classic"
        GalleryItem16.Value = "Seven Classic"
        GalleryItem17.Caption = "Visual Studio 2010"
        GalleryItem17.Hint = "Visual Studio 2010"
        GalleryItem17.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage16"), DevExpress.Utils.Svg.SvgImage)
        GalleryItem17.Tag = "VS2010"
        GalleryItem17.Value = "VS2010"
        GalleryItemGroup2.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {GalleryItem1, GalleryItem2, GalleryItem3, GalleryItem4, GalleryItem5, GalleryItem6, GalleryItem7, GalleryItem8, GalleryItem9, GalleryItem10, GalleryItem11, GalleryItem12, GalleryItem13, GalleryItem14, GalleryItem15, GalleryItem16, GalleryItem17})
        GalleryItemGroup3.Caption = "Bonus Skins"
        GalleryItemGroup3.Visible = False
        GalleryItemGroup4.Caption = "Theme Skins"
        GalleryItemGroup4.Visible = False
        GalleryItemGroup5.Caption = "Custom Skins"
        GalleryItemGroup5.Visible = False
        Me.DashboardSkinsBarItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup2, GalleryItemGroup3, GalleryItemGroup4, GalleryItemGroup5})
        Me.DashboardSkinsBarItem1.Gallery.ImageSize = New System.Drawing.Size(16, 16)
        Me.DashboardSkinsBarItem1.Gallery.ItemCheckMode = DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.SingleRadio
        Me.DashboardSkinsBarItem1.Gallery.ItemImageLayout = DevExpress.Utils.Drawing.ImageLayoutMode.ZoomInside
        Me.DashboardSkinsBarItem1.Gallery.ItemImageLocation = DevExpress.Utils.Locations.Top
        SkinPaddingEdges1.Left = 8
        SkinPaddingEdges1.Right = 8
        Me.DashboardSkinsBarItem1.Gallery.ItemImagePadding = SkinPaddingEdges1
        Me.DashboardSkinsBarItem1.Gallery.ScaleImages = DevExpress.Utils.DefaultBoolean.[False]
        Me.DashboardSkinsBarItem1.Id = 29
        Me.DashboardSkinsBarItem1.ImageOptions.Image = CType(resources.GetObject("DashboardSkinsBarItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.DashboardSkinsBarItem1.ImageOptions.LargeImage = CType(resources.GetObject("DashboardSkinsBarItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.DashboardSkinsBarItem1.ImageOptions.SvgImage = CType(resources.GetObject("DashboardSkinsBarItem1.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.DashboardSkinsBarItem1.Name = "DashboardSkinsBarItem1"
        '
        'MasterFilterBarItem1
        '
        Me.MasterFilterBarItem1.Id = 32
        Me.MasterFilterBarItem1.Name = "MasterFilterBarItem1"
        '
        'MultipleValuesMasterFilterBarItem1
        '
        Me.MultipleValuesMasterFilterBarItem1.Id = 33
        Me.MultipleValuesMasterFilterBarItem1.Name = "MultipleValuesMasterFilterBarItem1"
        '
        'DrillDownBarItem1
        '
        Me.DrillDownBarItem1.Id = 34
        Me.DrillDownBarItem1.Name = "DrillDownBarItem1"
        '
        'IgnoreMasterFiltersBarItem1
        '
        Me.IgnoreMasterFiltersBarItem1.Id = 35
        Me.IgnoreMasterFiltersBarItem1.Name = "IgnoreMasterFiltersBarItem1"
        '
        'CrossDataSourceFilteringBarItem1
        '
        Me.CrossDataSourceFilteringBarItem1.Id = 36
        Me.CrossDataSourceFilteringBarItem1.Name = "CrossDataSourceFilteringBarItem1"
        '
        'ChartTargetDimensionsArgumentsBarItem1
        '
        Me.ChartTargetDimensionsArgumentsBarItem1.Id = 37
        Me.ChartTargetDimensionsArgumentsBarItem1.Name = "ChartTargetDimensionsArgumentsBarItem1"
        '
        'ChartTargetDimensionsSeriesBarItem1
        '
        Me.ChartTargetDimensionsSeriesBarItem1.Id = 38
        Me.ChartTargetDimensionsSeriesBarItem1.Name = "ChartTargetDimensionsSeriesBarItem1"
        '
        'PieTargetDimensionsArgumentsBarItem1
        '
        Me.PieTargetDimensionsArgumentsBarItem1.Id = 39
        Me.PieTargetDimensionsArgumentsBarItem1.Name = "PieTargetDimensionsArgumentsBarItem1"
        '
        'PieTargetDimensionsSeriesBarItem1
        '
        Me.PieTargetDimensionsSeriesBarItem1.Id = 40
        Me.PieTargetDimensionsSeriesBarItem1.Name = "PieTargetDimensionsSeriesBarItem1"
        '
        'ContentAutoArrangeBarItem1
        '
        Me.ContentAutoArrangeBarItem1.Id = 43
        Me.ContentAutoArrangeBarItem1.Name = "ContentAutoArrangeBarItem1"
        '
        'ContentArrangeInColumnsBarItem1
        '
        Me.ContentArrangeInColumnsBarItem1.Id = 44
        Me.ContentArrangeInColumnsBarItem1.Name = "ContentArrangeInColumnsBarItem1"
        '
        'ContentArrangeInRowsBarItem1
        '
        Me.ContentArrangeInRowsBarItem1.Id = 45
        Me.ContentArrangeInRowsBarItem1.Name = "ContentArrangeInRowsBarItem1"
        '
        'ContentArrangementCountBarItem1
        '
        Me.ContentArrangementCountBarItem1.Edit = Me.RepositoryItemSpinEdit1
        Me.ContentArrangementCountBarItem1.Id = 46
        Me.ContentArrangementCountBarItem1.Name = "ContentArrangementCountBarItem1"
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemSpinEdit1.IsFloatValue = False
        Me.RepositoryItemSpinEdit1.Mask.EditMask = "N00"
        Me.RepositoryItemSpinEdit1.MaxValue = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'ChartRotateBarItem1
        '
        Me.ChartRotateBarItem1.Id = 52
        Me.ChartRotateBarItem1.Name = "ChartRotateBarItem1"
        '
        'ChartXAxisSettingsBarItem1
        '
        Me.ChartXAxisSettingsBarItem1.Id = 53
        Me.ChartXAxisSettingsBarItem1.Name = "ChartXAxisSettingsBarItem1"
        '
        'ChartYAxisSettingsBarItem1
        '
        Me.ChartYAxisSettingsBarItem1.Id = 54
        Me.ChartYAxisSettingsBarItem1.Name = "ChartYAxisSettingsBarItem1"
        '
        'ChartShowLegendBarItem1
        '
        Me.ChartShowLegendBarItem1.Id = 55
        Me.ChartShowLegendBarItem1.Name = "ChartShowLegendBarItem1"
        '
        'PieLabelsDataLabelsBarItem1
        '
        Me.PieLabelsDataLabelsBarItem1.Id = 58
        Me.PieLabelsDataLabelsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelArgumentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsArgumentAndValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsValueAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsArgumentAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1)})
        Me.PieLabelsDataLabelsBarItem1.Name = "PieLabelsDataLabelsBarItem1"
        Me.PieLabelsDataLabelsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'PieLabelsDataLabelsNoneBarItem1
        '
        Me.PieLabelsDataLabelsNoneBarItem1.Id = 59
        Me.PieLabelsDataLabelsNoneBarItem1.Name = "PieLabelsDataLabelsNoneBarItem1"
        '
        'PieLabelsDataLabelArgumentBarItem1
        '
        Me.PieLabelsDataLabelArgumentBarItem1.Id = 60
        Me.PieLabelsDataLabelArgumentBarItem1.Name = "PieLabelsDataLabelArgumentBarItem1"
        '
        'PieLabelsDataLabelsValueBarItem1
        '
        Me.PieLabelsDataLabelsValueBarItem1.Id = 61
        Me.PieLabelsDataLabelsValueBarItem1.Name = "PieLabelsDataLabelsValueBarItem1"
        '
        'PieLabelsDataLabelsArgumentAndValueBarItem1
        '
        Me.PieLabelsDataLabelsArgumentAndValueBarItem1.Id = 62
        Me.PieLabelsDataLabelsArgumentAndValueBarItem1.Name = "PieLabelsDataLabelsArgumentAndValueBarItem1"
        '
        'PieLabelsDataLabelsPercentBarItem1
        '
        Me.PieLabelsDataLabelsPercentBarItem1.Id = 63
        Me.PieLabelsDataLabelsPercentBarItem1.Name = "PieLabelsDataLabelsPercentBarItem1"
        '
        'PieLabelsDataLabelsValueAndPercentBarItem1
        '
        Me.PieLabelsDataLabelsValueAndPercentBarItem1.Id = 64
        Me.PieLabelsDataLabelsValueAndPercentBarItem1.Name = "PieLabelsDataLabelsValueAndPercentBarItem1"
        '
        'PieLabelsDataLabelsArgumentAndPercentBarItem1
        '
        Me.PieLabelsDataLabelsArgumentAndPercentBarItem1.Id = 65
        Me.PieLabelsDataLabelsArgumentAndPercentBarItem1.Name = "PieLabelsDataLabelsArgumentAndPercentBarItem1"
        '
        'PieLabelsDataLabelsArgumentValueAndPercentBarItem1
        '
        Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1.Id = 66
        Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1.Name = "PieLabelsDataLabelsArgumentValueAndPercentBarItem1"
        '
        'PieTooltipsBarItem1
        '
        Me.PieTooltipsBarItem1.Id = 67
        Me.PieTooltipsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentAndValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsValueAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1)})
        Me.PieTooltipsBarItem1.Name = "PieTooltipsBarItem1"
        Me.PieTooltipsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'PieLabelsTooltipsNoneBarItem1
        '
        Me.PieLabelsTooltipsNoneBarItem1.Id = 68
        Me.PieLabelsTooltipsNoneBarItem1.Name = "PieLabelsTooltipsNoneBarItem1"
        '
        'PieLabelsTooltipsArgumentBarItem1
        '
        Me.PieLabelsTooltipsArgumentBarItem1.Id = 69
        Me.PieLabelsTooltipsArgumentBarItem1.Name = "PieLabelsTooltipsArgumentBarItem1"
        '
        'PieLabelsTooltipsValueBarItem1
        '
        Me.PieLabelsTooltipsValueBarItem1.Id = 70
        Me.PieLabelsTooltipsValueBarItem1.Name = "PieLabelsTooltipsValueBarItem1"
        '
        'PieLabelsTooltipsArgumentAndValueBarItem1
        '
        Me.PieLabelsTooltipsArgumentAndValueBarItem1.Id = 71
        Me.PieLabelsTooltipsArgumentAndValueBarItem1.Name = "PieLabelsTooltipsArgumentAndValueBarItem1"
        '
        'PieLabelsTooltipsPercentBarItem1
        '
        Me.PieLabelsTooltipsPercentBarItem1.Id = 72
        Me.PieLabelsTooltipsPercentBarItem1.Name = "PieLabelsTooltipsPercentBarItem1"
        '
        'PieLabelsTooltipsValueAndPercentBarItem1
        '
        Me.PieLabelsTooltipsValueAndPercentBarItem1.Id = 73
        Me.PieLabelsTooltipsValueAndPercentBarItem1.Name = "PieLabelsTooltipsValueAndPercentBarItem1"
        '
        'PieLabelsTooltipsArgumentAndPercentBarItem1
        '
        Me.PieLabelsTooltipsArgumentAndPercentBarItem1.Id = 74
        Me.PieLabelsTooltipsArgumentAndPercentBarItem1.Name = "PieLabelsTooltipsArgumentAndPercentBarItem1"
        '
        'PieLabelsTooltipsArgumentValueAndPercentBarItem1
        '
        Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1.Id = 75
        Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1.Name = "PieLabelsTooltipsArgumentValueAndPercentBarItem1"
        '
        'PieStylePieBarItem1
        '
        Me.PieStylePieBarItem1.Id = 76
        Me.PieStylePieBarItem1.Name = "PieStylePieBarItem1"
        '
        'PieStyleDonutBarItem1
        '
        Me.PieStyleDonutBarItem1.Id = 77
        Me.PieStyleDonutBarItem1.Name = "PieStyleDonutBarItem1"
        '
        'PieShowCaptionsBarItem1
        '
        Me.PieShowCaptionsBarItem1.Id = 78
        Me.PieShowCaptionsBarItem1.Name = "PieShowCaptionsBarItem1"
        '
        'GaugeStyleFullCircularBarItem1
        '
        Me.GaugeStyleFullCircularBarItem1.Id = 79
        Me.GaugeStyleFullCircularBarItem1.Name = "GaugeStyleFullCircularBarItem1"
        '
        'GaugeStyleHalfCircularBarItem1
        '
        Me.GaugeStyleHalfCircularBarItem1.Id = 80
        Me.GaugeStyleHalfCircularBarItem1.Name = "GaugeStyleHalfCircularBarItem1"
        '
        'GaugeStyleLeftQuarterCircularBarItem1
        '
        Me.GaugeStyleLeftQuarterCircularBarItem1.Id = 81
        Me.GaugeStyleLeftQuarterCircularBarItem1.Name = "GaugeStyleLeftQuarterCircularBarItem1"
        '
        'GaugeStyleRightQuarterCircularBarItem1
        '
        Me.GaugeStyleRightQuarterCircularBarItem1.Id = 82
        Me.GaugeStyleRightQuarterCircularBarItem1.Name = "GaugeStyleRightQuarterCircularBarItem1"
        '
        'GaugeStyleThreeForthCircularBarItem1
        '
        Me.GaugeStyleThreeForthCircularBarItem1.Id = 83
        Me.GaugeStyleThreeForthCircularBarItem1.Name = "GaugeStyleThreeForthCircularBarItem1"
        '
        'GaugeStyleLinearHorizontalBarItem1
        '
        Me.GaugeStyleLinearHorizontalBarItem1.Id = 84
        Me.GaugeStyleLinearHorizontalBarItem1.Name = "GaugeStyleLinearHorizontalBarItem1"
        '
        'GaugeStyleLinearVerticalBarItem1
        '
        Me.GaugeStyleLinearVerticalBarItem1.Id = 85
        Me.GaugeStyleLinearVerticalBarItem1.Name = "GaugeStyleLinearVerticalBarItem1"
        '
        'GaugeShowCaptionsBarItem1
        '
        Me.GaugeShowCaptionsBarItem1.Id = 86
        Me.GaugeShowCaptionsBarItem1.Name = "GaugeShowCaptionsBarItem1"
        '
        'ImageSizeModeClipBarItem1
        '
        Me.ImageSizeModeClipBarItem1.Id = 89
        Me.ImageSizeModeClipBarItem1.Name = "ImageSizeModeClipBarItem1"
        '
        'ImageSizeModeStretchBarItem1
        '
        Me.ImageSizeModeStretchBarItem1.Id = 90
        Me.ImageSizeModeStretchBarItem1.Name = "ImageSizeModeStretchBarItem1"
        '
        'ImageSizeModeSqueezeBarItem1
        '
        Me.ImageSizeModeSqueezeBarItem1.Id = 91
        Me.ImageSizeModeSqueezeBarItem1.Name = "ImageSizeModeSqueezeBarItem1"
        '
        'ImageSizeModeZoomBarItem1
        '
        Me.ImageSizeModeZoomBarItem1.Id = 92
        Me.ImageSizeModeZoomBarItem1.Name = "ImageSizeModeZoomBarItem1"
        '
        'ImageAlignmentTopLeftBarItem1
        '
        Me.ImageAlignmentTopLeftBarItem1.Id = 93
        Me.ImageAlignmentTopLeftBarItem1.Name = "ImageAlignmentTopLeftBarItem1"
        Me.ImageAlignmentTopLeftBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentCenterLeftBarItem1
        '
        Me.ImageAlignmentCenterLeftBarItem1.Id = 94
        Me.ImageAlignmentCenterLeftBarItem1.Name = "ImageAlignmentCenterLeftBarItem1"
        Me.ImageAlignmentCenterLeftBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentBottomLeftBarItem1
        '
        Me.ImageAlignmentBottomLeftBarItem1.Id = 95
        Me.ImageAlignmentBottomLeftBarItem1.Name = "ImageAlignmentBottomLeftBarItem1"
        Me.ImageAlignmentBottomLeftBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentTopCenterBarItem1
        '
        Me.ImageAlignmentTopCenterBarItem1.Id = 96
        Me.ImageAlignmentTopCenterBarItem1.Name = "ImageAlignmentTopCenterBarItem1"
        Me.ImageAlignmentTopCenterBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentCenterCenterBarItem1
        '
        Me.ImageAlignmentCenterCenterBarItem1.Id = 97
        Me.ImageAlignmentCenterCenterBarItem1.Name = "ImageAlignmentCenterCenterBarItem1"
        Me.ImageAlignmentCenterCenterBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentBottomCenterBarItem1
        '
        Me.ImageAlignmentBottomCenterBarItem1.Id = 98
        Me.ImageAlignmentBottomCenterBarItem1.Name = "ImageAlignmentBottomCenterBarItem1"
        Me.ImageAlignmentBottomCenterBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentTopRightBarItem1
        '
        Me.ImageAlignmentTopRightBarItem1.Id = 99
        Me.ImageAlignmentTopRightBarItem1.Name = "ImageAlignmentTopRightBarItem1"
        Me.ImageAlignmentTopRightBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentCenterRightBarItem1
        '
        Me.ImageAlignmentCenterRightBarItem1.Id = 100
        Me.ImageAlignmentCenterRightBarItem1.Name = "ImageAlignmentCenterRightBarItem1"
        Me.ImageAlignmentCenterRightBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentBottomRightBarItem1
        '
        Me.ImageAlignmentBottomRightBarItem1.Id = 101
        Me.ImageAlignmentBottomRightBarItem1.Name = "ImageAlignmentBottomRightBarItem1"
        Me.ImageAlignmentBottomRightBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'MapShowLegendBarItem1
        '
        Me.MapShowLegendBarItem1.Id = 112
        Me.MapShowLegendBarItem1.Name = "MapShowLegendBarItem1"
        '
        'QuickAccessUndoBarItem1
        '
        Me.QuickAccessUndoBarItem1.Id = 125
        Me.QuickAccessUndoBarItem1.Name = "QuickAccessUndoBarItem1"
        '
        'QuickAccessRedoBarItem1
        '
        Me.QuickAccessRedoBarItem1.Id = 126
    End Sub

End Class
