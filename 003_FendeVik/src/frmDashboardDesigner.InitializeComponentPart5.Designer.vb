Partial Class frmDashboardDesigner
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        '
            'ChangeTableBorderLineStyleItem1
            '
            Me.ChangeTableBorderLineStyleItem1.Name = "ChangeTableBorderLineStyleItem1"
            '
            'RepositoryItemBorderLineStyle1
            '
            Me.RepositoryItemBorderLineStyle1.AutoHeight = False
            Me.RepositoryItemBorderLineStyle1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.RepositoryItemBorderLineStyle1.Control = Nothing
            Me.RepositoryItemBorderLineStyle1.Name = "RepositoryItemBorderLineStyle1"
            '
            'ChangeTableBorderLineWeightItem1
            '
            Me.ChangeTableBorderLineWeightItem1.Edit = Me.RepositoryItemBorderLineWeight1
            Me.ChangeTableBorderLineWeightItem1.EditWidth = 130
            Me.ChangeTableBorderLineWeightItem1.Enabled = False
            Me.ChangeTableBorderLineWeightItem1.Id = 348
            Me.ChangeTableBorderLineWeightItem1.Name = "ChangeTableBorderLineWeightItem1"
            '
            'RepositoryItemBorderLineWeight1
            '
            Me.RepositoryItemBorderLineWeight1.AutoHeight = False
            Me.RepositoryItemBorderLineWeight1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.RepositoryItemBorderLineWeight1.Control = Nothing
            Me.RepositoryItemBorderLineWeight1.Name = "RepositoryItemBorderLineWeight1"
            '
            'ChangeTableBorderColorItem1
            '
            Me.ChangeTableBorderColorItem1.Enabled = False
            Me.ChangeTableBorderColorItem1.Id = 349
            Me.ChangeTableBorderColorItem1.Name = "ChangeTableBorderColorItem1"
            '
            'ChangeTableBordersItem1
            '
            Me.ChangeTableBordersItem1.Enabled = False
            Me.ChangeTableBordersItem1.Id = 350
            Me.ChangeTableBordersItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsBottomBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsTopBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsLeftBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsRightBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ResetTableCellsAllBordersItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsAllBordersItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsOutsideBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsInsideBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsInsideHorizontalBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsInsideVerticalBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleShowTableGridLinesItem1)})
            Me.ChangeTableBordersItem1.Name = "ChangeTableBordersItem1"
            '
            'ToggleTableCellsBottomBorderItem1
            '
            Me.ToggleTableCellsBottomBorderItem1.Enabled = False
            Me.ToggleTableCellsBottomBorderItem1.Id = 351
            Me.ToggleTableCellsBottomBorderItem1.Name = "ToggleTableCellsBottomBorderItem1"
            '
            'ToggleTableCellsTopBorderItem1
            '
            Me.ToggleTableCellsTopBorderItem1.Enabled = False
            Me.ToggleTableCellsTopBorderItem1.Id = 352
            Me.ToggleTableCellsTopBorderItem1.Name = "ToggleTableCellsTopBorderItem1"
            '
            'ToggleTableCellsLeftBorderItem1
            '
            Me.ToggleTableCellsLeftBorderItem1.Enabled = False
            Me.ToggleTableCellsLeftBorderItem1.Id = 353
            Me.ToggleTableCellsLeftBorderItem1.Name = "ToggleTableCellsLeftBorderItem1"
            '
            'ToggleTableCellsRightBorderItem1
            '
            Me.ToggleTableCellsRightBorderItem1.Enabled = False
            Me.ToggleTableCellsRightBorderItem1.Id = 354
            Me.ToggleTableCellsRightBorderItem1.Name = "ToggleTableCellsRightBorderItem1"
            '
            'ResetTableCellsAllBordersItem1
            '
            Me.ResetTableCellsAllBordersItem1.Enabled = False
            Me.ResetTableCellsAllBordersItem1.Id = 355
            Me.ResetTableCellsAllBordersItem1.Name = "ResetTableCellsAllBordersItem1"
            '
            'ToggleTableCellsAllBordersItem1
            '
            Me.ToggleTableCellsAllBordersItem1.Enabled = False
            Me.ToggleTableCellsAllBordersItem1.Id = 356
            Me.ToggleTableCellsAllBordersItem1.Name = "ToggleTableCellsAllBordersItem1"
            '
            'ToggleTableCellsOutsideBorderItem1
            '
            Me.ToggleTableCellsOutsideBorderItem1.Enabled = False
            Me.ToggleTableCellsOutsideBorderItem1.Id = 357
            Me.ToggleTableCellsOutsideBorderItem1.Name = "ToggleTableCellsOutsideBorderItem1"
            '
            'ToggleTableCellsInsideBorderItem1
            '
            Me.ToggleTableCellsInsideBorderItem1.Enabled = False
            Me.ToggleTableCellsInsideBorderItem1.Id = 358
            Me.ToggleTableCellsInsideBorderItem1.Name = "ToggleTableCellsInsideBorderItem1"
            '
            'ToggleTableCellsInsideHorizontalBorderItem1
            '
            Me.ToggleTableCellsInsideHorizontalBorderItem1.Enabled = False
            Me.ToggleTableCellsInsideHorizontalBorderItem1.Id = 359
            Me.ToggleTableCellsInsideHorizontalBorderItem1.Name = "ToggleTableCellsInsideHorizontalBorderItem1"
            '
            'ToggleTableCellsInsideVerticalBorderItem1
            '
            Me.ToggleTableCellsInsideVerticalBorderItem1.Enabled = False
            Me.ToggleTableCellsInsideVerticalBorderItem1.Id = 360
            Me.ToggleTableCellsInsideVerticalBorderItem1.Name = "ToggleTableCellsInsideVerticalBorderItem1"
            '
            'ToggleShowTableGridLinesItem1
            '
            Me.ToggleShowTableGridLinesItem1.Enabled = False
            Me.ToggleShowTableGridLinesItem1.Id = 361
            Me.ToggleShowTableGridLinesItem1.Name = "ToggleShowTableGridLinesItem1"
            '
            'ChangeTableCellsShadingItem1
            '
            Me.ChangeTableCellsShadingItem1.Enabled = False
            Me.ChangeTableCellsShadingItem1.Id = 362
            Me.ChangeTableCellsShadingItem1.Name = "ChangeTableCellsShadingItem1"
            '
            'SelectTableElementsItem1
            '
            Me.SelectTableElementsItem1.Enabled = False
            Me.SelectTableElementsItem1.Id = 363
            Me.SelectTableElementsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableCellItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableColumnItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableRowItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableItem1)})
            Me.SelectTableElementsItem1.Name = "SelectTableElementsItem1"
            '
            'SelectTableCellItem1
            '
            Me.SelectTableCellItem1.Enabled = False
            Me.SelectTableCellItem1.Id = 364
            Me.SelectTableCellItem1.Name = "SelectTableCellItem1"
            '
            'SelectTableColumnItem1
            '
            Me.SelectTableColumnItem1.Enabled = False
            Me.SelectTableColumnItem1.Id = 365
            Me.SelectTableColumnItem1.Name = "SelectTableColumnItem1"
            '
            'SelectTableRowItem1
            '
            Me.SelectTableRowItem1.Enabled = False
            Me.SelectTableRowItem1.Id = 366
            Me.SelectTableRowItem1.Name = "SelectTableRowItem1"
            '
            'SelectTableItem1
            '
            Me.SelectTableItem1.Enabled = False
            Me.SelectTableItem1.Id = 367
            Me.SelectTableItem1.Name = "SelectTableItem1"
            '
            'ShowTablePropertiesFormItem1
            '
            Me.ShowTablePropertiesFormItem1.Enabled = False
            Me.ShowTablePropertiesFormItem1.Id = 368
            Me.ShowTablePropertiesFormItem1.Name = "ShowTablePropertiesFormItem1"
            '
            'DeleteTableElementsItem1
            '
            Me.DeleteTableElementsItem1.Enabled = False
            Me.DeleteTableElementsItem1.Id = 369
            Me.DeleteTableElementsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ShowDeleteTableCellsFormItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteTableColumnsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteTableRowsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteTableItem1)})
            Me.DeleteTableElementsItem1.Name = "DeleteTableElementsItem1"
            '
            'ShowDeleteTableCellsFormItem1
            '
            Me.ShowDeleteTableCellsFormItem1.Enabled = False
            Me.ShowDeleteTableCellsFormItem1.Id = 370
            Me.ShowDeleteTableCellsFormItem1.Name = "ShowDeleteTableCellsFormItem1"
            '
            'DeleteTableColumnsItem1
            '
            Me.DeleteTableColumnsItem1.Enabled = False
            Me.DeleteTableColumnsItem1.Id = 371
            Me.DeleteTableColumnsItem1.Name = "DeleteTableColumnsItem1"
            '
            'DeleteTableRowsItem1
            '
            Me.DeleteTableRowsItem1.Enabled = False
            Me.DeleteTableRowsItem1.Id = 372
            Me.DeleteTableRowsItem1.Name = "DeleteTableRowsItem1"
            '
            'DeleteTableItem1
            '
            Me.DeleteTableItem1.Enabled = False
            Me.DeleteTableItem1.Id = 373
            Me.DeleteTableItem1.Name = "DeleteTableItem1"
            '
            'InsertTableRowAboveItem1
            '
            Me.InsertTableRowAboveItem1.Enabled = False
            Me.InsertTableRowAboveItem1.Id = 374
            Me.InsertTableRowAboveItem1.Name = "InsertTableRowAboveItem1"
            '
            'InsertTableRowBelowItem1
            '
            Me.InsertTableRowBelowItem1.Enabled = False
            Me.InsertTableRowBelowItem1.Id = 375
            Me.InsertTableRowBelowItem1.Name = "InsertTableRowBelowItem1"
            '
            'InsertTableColumnToLeftItem1
            '
            Me.InsertTableColumnToLeftItem1.Enabled = False
            Me.InsertTableColumnToLeftItem1.Id = 376
            Me.InsertTableColumnToLeftItem1.Name = "InsertTableColumnToLeftItem1"
            '
            'InsertTableColumnToRightItem1
            '
            Me.InsertTableColumnToRightItem1.Enabled = False
            Me.InsertTableColumnToRightItem1.Id = 377
            Me.InsertTableColumnToRightItem1.Name = "InsertTableColumnToRightItem1"
            '
            'MergeTableCellsItem1
            '
            Me.MergeTableCellsItem1.Enabled = False
            Me.MergeTableCellsItem1.Id = 378
            Me.MergeTableCellsItem1.Name = "MergeTableCellsItem1"
            '
            'ShowSplitTableCellsForm1
            '
            Me.ShowSplitTableCellsForm1.Enabled = False
            Me.ShowSplitTableCellsForm1.Id = 379
            Me.ShowSplitTableCellsForm1.Name = "ShowSplitTableCellsForm1"
            '
            'SplitTableItem1
            '
            Me.SplitTableItem1.Enabled = False
            Me.SplitTableItem1.Id = 380
            Me.SplitTableItem1.Name = "SplitTableItem1"
            '
            'ToggleTableAutoFitItem1
            '
            Me.ToggleTableAutoFitItem1.Enabled = False
            Me.ToggleTableAutoFitItem1.Id = 381
            Me.ToggleTableAutoFitItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableAutoFitContentsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableAutoFitWindowItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableFixedColumnWidthItem1)})
            Me.ToggleTableAutoFitItem1.Name = "ToggleTableAutoFitItem1"
            '
            'ToggleTableAutoFitContentsItem1
            '
            Me.ToggleTableAutoFitContentsItem1.Enabled = False
            Me.ToggleTableAutoFitContentsItem1.Id = 382
            Me.ToggleTableAutoFitContentsItem1.Name = "ToggleTableAutoFitContentsItem1"
            '
            'ToggleTableAutoFitWindowItem1
            '
            Me.ToggleTableAutoFitWindowItem1.Enabled = False
            Me.ToggleTableAutoFitWindowItem1.Id = 383
            Me.ToggleTableAutoFitWindowItem1.Name = "ToggleTableAutoFitWindowItem1"
            '
            'ToggleTableFixedColumnWidthItem1
            '
            Me.ToggleTableFixedColumnWidthItem1.Enabled = False
            Me.ToggleTableFixedColumnWidthItem1.Id = 384
            Me.ToggleTableFixedColumnWidthItem1.Name = "ToggleTableFixedColumnWidthItem1"
            '
            'ToggleTableCellsTopLeftAlignmentItem1
            '
            Me.ToggleTableCellsTopLeftAlignmentItem1.Enabled = False
            Me.ToggleTableCellsTopLeftAlignmentItem1.Id = 385
            Me.ToggleTableCellsTopLeftAlignmentItem1.Name = "ToggleTableCellsTopLeftAlignmentItem1"
            '
            'ToggleTableCellsMiddleLeftAlignmentItem1
            '
            Me.ToggleTableCellsMiddleLeftAlignmentItem1.Enabled = False
            Me.ToggleTableCellsMiddleLeftAlignmentItem1.Id = 386
            Me.ToggleTableCellsMiddleLeftAlignmentItem1.Name = "ToggleTableCellsMiddleLeftAlignmentItem1"
            '
            'ToggleTableCellsBottomLeftAlignmentItem1
            '
            Me.ToggleTableCellsBottomLeftAlignmentItem1.Enabled = False
            Me.ToggleTableCellsBottomLeftAlignmentItem1.Id = 387
            Me.ToggleTableCellsBottomLeftAlignmentItem1.Name = "ToggleTableCellsBottomLeftAlignmentItem1"
            '
            'ToggleTableCellsTopCenterAlignmentItem1
            '
            Me.ToggleTableCellsTopCenterAlignmentItem1.Enabled = False
            Me.ToggleTableCellsTopCenterAlignmentItem1.Id = 388
            Me.ToggleTableCellsTopCenterAlignmentItem1.Name = "ToggleTableCellsTopCenterAlignmentItem1"
            '
            'ToggleTableCellsMiddleCenterAlignmentItem1
            '
            Me.ToggleTableCellsMiddleCenterAlignmentItem1.Enabled = False
            Me.ToggleTableCellsMiddleCenterAlignmentItem1.Id = 389
            Me.ToggleTableCellsMiddleCenterAlignmentItem1.Name = "ToggleTableCellsMiddleCenterAlignmentItem1"
            '
            'ToggleTableCellsBottomCenterAlignmentItem1
            '
            Me.ToggleTableCellsBottomCenterAlignmentItem1.Enabled = False
            Me.ToggleTableCellsBottomCenterAlignmentItem1.Id = 390
            Me.ToggleTableCellsBottomCenterAlignmentItem1.Name = "ToggleTableCellsBottomCenterAlignmentItem1"
            '
            'ToggleTableCellsTopRightAlignmentItem1
            '
            Me.ToggleTableCellsTopRightAlignmentItem1.Enabled = False
            Me.ToggleTableCellsTopRightAlignmentItem1.Id = 391
            Me.ToggleTableCellsTopRightAlignmentItem1.Name = "ToggleTableCellsTopRightAlignmentItem1"
            '
            'ToggleTableCellsMiddleRightAlignmentItem1
            '
            Me.ToggleTableCellsMiddleRightAlignmentItem1.Enabled = False
            Me.ToggleTableCellsMiddleRightAlignmentItem1.Id = 392
            Me.ToggleTableCellsMiddleRightAlignmentItem1.Name = "ToggleTableCellsMiddleRightAlignmentItem1"
            '
            'ToggleTableCellsBottomRightAlignmentItem1
            '
            Me.ToggleTableCellsBottomRightAlignmentItem1.Enabled = False
            Me.ToggleTableCellsBottomRightAlignmentItem1.Id = 393
            Me.ToggleTableCellsBottomRightAlignmentItem1.Name = "ToggleTableCellsBottomRightAlignmentItem1"
            '
            'ShowTableOptionsFormItem1
            '
            Me.ShowTableOptionsFormItem1.Enabled = False
            Me.ShowTableOptionsFormItem1.Id = 394
            Me.ShowTableOptionsFormItem1.Name = "ShowTableOptionsFormItem1"
            '
            'ChangeFloatingObjectFillColorItem1
            '
            Me.ChangeFloatingObjectFillColorItem1.Enabled = False
            Me.ChangeFloatingObjectFillColorItem1.Id = 395
            Me.ChangeFloatingObjectFillColorItem1.Name = "ChangeFloatingObjectFillColorItem1"
            '
            'ChangeFloatingObjectOutlineColorItem1
            '
            Me.ChangeFloatingObjectOutlineColorItem1.Enabled = False
            Me.ChangeFloatingObjectOutlineColorItem1.Id = 396
            Me.ChangeFloatingObjectOutlineColorItem1.Name = "ChangeFloatingObjectOutlineColorItem1"
            '
            'ChangeFloatingObjectOutlineWeightItem1
            '
            Me.ChangeFloatingObjectOutlineWeightItem1.Edit = Me.RepositoryItemFloatingObjectOutlineWeight1
            Me.ChangeFloatingObjectOutlineWeightItem1.Enabled = False
            Me.ChangeFloatingObjectOutlineWeightItem1.Id = 397
            Me.ChangeFloatingObjectOutlineWeightItem1.Name = "ChangeFloatingObjectOutlineWeightItem1"
            '
            'RepositoryItemFloatingObjectOutlineWeight1
            '
            Me.RepositoryItemFloatingObjectOutlineWeight1.AutoHeight = False
            Me.RepositoryItemFloatingObjectOutlineWeight1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.RepositoryItemFloatingObjectOutlineWeight1.Control = Nothing
            Me.RepositoryItemFloatingObjectOutlineWeight1.Name = "RepositoryItemFloatingObjectOutlineWeight1"
            '
            'ChangeFloatingObjectTextWrapTypeItem1
            '
            Me.ChangeFloatingObjectTextWrapTypeItem1.Enabled = False
            Me.ChangeFloatingObjectTextWrapTypeItem1.Id = 398
            Me.ChangeFloatingObjectTextWrapTypeItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectSquareTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTightTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectThroughTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBehindTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectInFrontOfTextWrapTypeItem1)})
            Me.ChangeFloatingObjectTextWrapTypeItem1.Name = "ChangeFloatingObjectTextWrapTypeItem1"
            '
            'SetFloatingObjectSquareTextWrapTypeItem1
            '
            Me.SetFloatingObjectSquareTextWrapTypeItem1.Enabled = False
            Me.SetFloatingObjectSquareTextWrapTypeItem1.Id = 399
            Me.SetFloatingObjectSquareTextWrapTypeItem1.Name = "SetFloatingObjectSquareTextWrapTypeItem1"
            '
            'SetFloatingObjectTightTextWrapTypeItem1
            '
            Me.SetFloatingObjectTightTextWrapTypeItem1.Enabled = False
            Me.SetFloatingObjectTightTextWrapTypeItem1.Id = 400
            Me.SetFloatingObjectTightTextWrapTypeItem1.Name = "SetFloatingObjectTightTextWrapTypeItem1"
            '
            'SetFloatingObjectThroughTextWrapTypeItem1
            '
            Me.SetFloatingObjectThroughTextWrapTypeItem1.Enabled = False
            Me.SetFloatingObjectThroughTextWrapTypeItem1.Id = 401
            Me.SetFloatingObjectThroughTextWrapTypeItem1.Name = "SetFloatingObjectThroughTextWrapTypeItem1"
            '
            'SetFloatingObjectTopAndBottomTextWrapTypeItem1
            '
            Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1.Enabled = False
            Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1.Id = 402
            Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1.Name = "SetFloatingObjectTopAndBottomTextWrapTypeItem1"
            '
            'SetFloatingObjectBehindTextWrapTypeItem1
            '
            Me.SetFloatingObjectBehindTextWrapTypeItem1.Enabled = False
            Me.SetFloatingObjectBehindTextWrapTypeItem1.Id = 403
            Me.SetFloatingObjectBehindTextWrapTypeItem1.Name = "SetFloatingObjectBehindTextWrapTypeItem1"
            '
            'SetFloatingObjectInFrontOfTextWrapTypeItem1
            '
            Me.SetFloatingObjectInFrontOfTextWrapTypeItem1.Enabled = False
            Me.SetFloatingObjectInFrontOfTextWrapTypeItem1.Id = 404
            Me.SetFloatingObjectInFrontOfTextWrapTypeItem1.Name = "SetFloatingObjectInFrontOfTextWrapTypeItem1"
            '
            'ChangeFloatingObjectAlignmentItem1
            '
            Me.ChangeFloatingObjectAlignmentItem1.Enabled = False
            Me.ChangeFloatingObjectAlignmentItem1.Id = 405
            Me.ChangeFloatingObjectAlignmentItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopLeftAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopCenterAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopRightAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectMiddleLeftAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectMiddleCenterAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectMiddleRightAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBottomLeftAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBottomCenterAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBottomRightAlignmentItem1)})
            Me.ChangeFloatingObjectAlignmentItem1.Name = "ChangeFloatingObjectAlignmentItem1"
            '
            'SetFloatingObjectTopLeftAlignmentItem1
            '
            Me.SetFloatingObjectTopLeftAlignmentItem1.Enabled = False
            Me.SetFloatingObjectTopLeftAlignmentItem1.Id = 406
            Me.SetFloatingObjectTopLeftAlignmentItem1.Name = "SetFloatingObjectTopLeftAlignmentItem1"
            '
            'SetFloatingObjectTopCenterAlignmentItem1
            '
            Me.SetFloatingObjectTopCenterAlignmentItem1.Enabled = False
            Me.SetFloatingObjectTopCenterAlignmentItem1.Id = 407
            Me.SetFloatingObjectTopCenterAlignmentItem1.Name = "SetFloatingObjectTopCenterAlignmentItem1"
            '
            'SetFloatingObjectTopRightAlignmentItem1
            '
            Me.SetFloatingObjectTopRightAlignmentItem1.Enabled = False
            Me.SetFloatingObjectTopRightAlignmentItem1.Id = 408
            Me.SetFloatingObjectTopRightAlignmentItem1.Name = "SetFloatingObjectTopRightAlignmentItem1"
            '
            'SetFloatingObjectMiddleLeftAlignmentItem1
            '
            Me.SetFloatingObjectMiddleLeftAlignmentItem1.Enabled = False
            Me.SetFloatingObjectMiddleLeftAlignmentItem1.Id = 409
            Me.SetFloatingObjectMiddleLeftAlignmentItem1.Name = "SetFloatingObjectMiddleLeftAlignmentItem1"
            '
            'SetFloatingObjectMiddleCenterAlignmentItem1
            '
            Me.SetFloatingObjectMiddleCenterAlignmentItem1.Enabled = False
            Me.SetFloatingObjectMiddleCenterAlignmentItem1.Id = 410
            Me.SetFloatingObjectMiddleCenterAlignmentItem1.Name = "SetFloatingObjectMiddleCenterAlignmentItem1"
            '
            'SetFloatingObjectMiddleRightAlignmentItem1
            '
            Me.SetFloatingObjectMiddleRightAlignmentItem1.Enabled = False
            Me.SetFloatingObjectMiddleRightAlignmentItem1.Id = 411
            Me.SetFloatingObjectMiddleRightAlignmentItem1.Name = "SetFloatingObjectMiddleRightAlignmentItem1"
            '
            'SetFloatingObjectBottomLeftAlignmentItem1
            '
            Me.SetFloatingObjectBottomLeftAlignmentItem1.Enabled = False
            Me.SetFloatingObjectBottomLeftAlignmentItem1.Id = 412
            Me.SetFloatingObjectBottomLeftAlignmentItem1.Name = "SetFloatingObjectBottomLeftAlignmentItem1"
            '
            'SetFloatingObjectBottomCenterAlignmentItem1
            '
            Me.SetFloatingObjectBottomCenterAlignmentItem1.Enabled = False
            Me.SetFloatingObjectBottomCenterAlignmentItem1.Id = 413
            Me.SetFloatingObjectBottomCenterAlignmentItem1.Name = "SetFloatingObjectBottomCenterAlignmentItem1"
            '
            'SetFloatingObjectBottomRightAlignmentItem1
            '
            Me.SetFloatingObjectBottomRightAlignmentItem1.Enabled = False
            Me.SetFloatingObjectBottomRightAlignmentItem1.Id = 414
            Me.SetFloatingObjectBottomRightAlignmentItem1.Name = "SetFloatingObjectBottomRightAlignmentItem1"
            '
            'FloatingObjectBringForwardSubItem1
            '
            Me.FloatingObjectBringForwardSubItem1.Enabled = False
            Me.FloatingObjectBringForwardSubItem1.Id = 415
            Me.FloatingObjectBringForwardSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectBringForwardItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectBringToFrontItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectBringInFrontOfTextItem1)})
            Me.FloatingObjectBringForwardSubItem1.Name = "FloatingObjectBringForwardSubItem1"
            '
            'FloatingObjectBringForwardItem1
            '
            Me.FloatingObjectBringForwardItem1.Enabled = False
            Me.FloatingObjectBringForwardItem1.Id = 416
            Me.FloatingObjectBringForwardItem1.Name = "FloatingObjectBringForwardItem1"
            '
            'FloatingObjectBringToFrontItem1
            '
            Me.FloatingObjectBringToFrontItem1.Enabled = False
            Me.FloatingObjectBringToFrontItem1.Id = 417
            Me.FloatingObjectBringToFrontItem1.Name = "FloatingObjectBringToFrontItem1"
            '
            'FloatingObjectBringInFrontOfTextItem1
            '
            Me.FloatingObjectBringInFrontOfTextItem1.Enabled = False
            Me.FloatingObjectBringInFrontOfTextItem1.Id = 418
            Me.FloatingObjectBringInFrontOfTextItem1.Name = "FloatingObjectBringInFrontOfTextItem1"
            '
            'FloatingObjectSendBackwardSubItem1
            '
            Me.FloatingObjectSendBackwardSubItem1.Enabled = False
            Me.FloatingObjectSendBackwardSubItem1.Id = 419
            Me.FloatingObjectSendBackwardSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectSendBackwardItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectSendToBackItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectSendBehindTextItem1)})
            Me.FloatingObjectSendBackwardSubItem1.Name = "FloatingObjectSendBackwardSubItem1"
            '
            'FloatingObjectSendBackwardItem1
            '
            Me.FloatingObjectSendBackwardItem1.Enabled = False
            Me.FloatingObjectSendBackwardItem1.Id = 420
            Me.FloatingObjectSendBackwardItem1.Name = "FloatingObjectSendBackwardItem1"
            '
            'FloatingObjectSendToBackItem1
            '
            Me.FloatingObjectSendToBackItem1.Enabled = False
            Me.FloatingObjectSendToBackItem1.Id = 421
            Me.FloatingObjectSendToBackItem1.Name = "FloatingObjectSendToBackItem1"
            '
            'FloatingObjectSendBehindTextItem1
            '
            Me.FloatingObjectSendBehindTextItem1.Enabled = False
            Me.FloatingObjectSendBehindTextItem1.Id = 422
            Me.FloatingObjectSendBehindTextItem1.Name = "FloatingObjectSendBehindTextItem1"
            '
            'PivotInitialStateBarItem1
            '
            Me.PivotInitialStateBarItem1.Id = 446
            Me.PivotInitialStateBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PivotAutoExpandColumnBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PivotAutoExpandRowBarItem1)})
            Me.PivotInitialStateBarItem1.Name = "PivotInitialStateBarItem1"
            Me.PivotInitialStateBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
            '
            'PivotAutoExpandColumnBarItem1
            '
            Me.PivotAutoExpandColumnBarItem1.Id = 447
            Me.PivotAutoExpandColumnBarItem1.Name = "PivotAutoExpandColumnBarItem1"
            '
            'PivotAutoExpandRowBarItem1
            '
            Me.PivotAutoExpandRowBarItem1.Id = 448
            Me.PivotAutoExpandRowBarItem1.Name = "PivotAutoExpandRowBarItem1"
            '
            'PieLabelPositionBarItem1
            '
            Me.PieLabelPositionBarItem1.Id = 471
            Me.PieLabelPositionBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelPositionOutsideBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelPositionInsideBarItem1)})
            Me.PieLabelPositionBarItem1.Name = "PieLabelPositionBarItem1"
            Me.PieLabelPositionBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
            '
            'PieLabelPositionOutsideBarItem1
            '
            Me.PieLabelPositionOutsideBarItem1.Id = 472
            Me.PieLabelPositionOutsideBarItem1.Name = "PieLabelPositionOutsideBarItem1"
            '
            'PieLabelPositionInsideBarItem1
            '
            Me.PieLabelPositionInsideBarItem1.Id = 473
            Me.PieLabelPositionInsideBarItem1.Name = "PieLabelPositionInsideBarItem1"
            '
            'FilterElementEnableSearchBarItem1
            '
            Me.FilterElementEnableSearchBarItem1.Id = 477
            Me.FilterElementEnableSearchBarItem1.Name = "FilterElementEnableSearchBarItem1"
            '
            'DashboardParametersBarItem1
            '
            Me.DashboardParametersBarItem1.Id = 499
            Me.DashboardParametersBarItem1.Name = "DashboardParametersBarItem1"
            '
            'AddCalculatedFieldBarItem1
            '
            Me.AddCalculatedFieldBarItem1.Id = 500
            Me.AddCalculatedFieldBarItem1.Name = "AddCalculatedFieldBarItem1"
            '
            'PivotShowTotalsBarItem1
            '
            Me.PivotShowTotalsBarItem1.Id = 501
            Me.PivotShowTotalsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PivotShowColumnTotalsBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PivotShowRowTotalsBarItem1)})
            Me.PivotShowTotalsBarItem1.Name = "PivotShowTotalsBarItem1"
            Me.PivotShowTotalsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
            '
            'PivotShowColumnTotalsBarItem1
            '
            Me.PivotShowColumnTotalsBarItem1.Id = 502
            Me.PivotShowColumnTotalsBarItem1.Name = "PivotShowColumnTotalsBarItem1"
            '
            'PivotShowRowTotalsBarItem1
            '
            Me.PivotShowRowTotalsBarItem1.Id = 503
            Me.PivotShowRowTotalsBarItem1.Name = "PivotShowRowTotalsBarItem1"
            '
            'PivotShowGrandTotalsBarItem1
            '
            Me.PivotShowGrandTotalsBarItem1.Id = 504
            Me.PivotShowGrandTotalsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PivotShowColumnGrandTotalsBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PivotShowRowGrandTotalsBarItem1)})
            Me.PivotShowGrandTotalsBarItem1.Name = "PivotShowGrandTotalsBarItem1"
            Me.PivotShowGrandTotalsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
            '
            'PivotShowColumnGrandTotalsBarItem1
            '
            Me.PivotShowColumnGrandTotalsBarItem1.Id = 505
            Me.PivotShowColumnGrandTotalsBarItem1.Name = "PivotShowColumnGrandTotalsBarItem1"
            '
            'PivotShowRowGrandTotalsBarItem1
            '
            Me.PivotShowRowGrandTotalsBarItem1.Id = 506
            Me.PivotShowRowGrandTotalsBarItem1.Name = "PivotShowRowGrandTotalsBarItem1"
            '
            'PivotLayoutTypeBarItem1
            '
            Me.PivotLayoutTypeBarItem1.Id = 507
            Me.PivotLayoutTypeBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PivotLayoutTypeCompactBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PivotLayoutTypeTabularBarItem1)})
            Me.PivotLayoutTypeBarItem1.Name = "PivotLayoutTypeBarItem1"
            Me.PivotLayoutTypeBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
            '
            'PivotLayoutTypeCompactBarItem1
            '
            Me.PivotLayoutTypeCompactBarItem1.Id = 508
            Me.PivotLayoutTypeCompactBarItem1.Name = "PivotLayoutTypeCompactBarItem1"
            '
            'PivotLayoutTypeTabularBarItem1
            '
            Me.PivotLayoutTypeTabularBarItem1.Id = 509
            Me.PivotLayoutTypeTabularBarItem1.Name = "PivotLayoutTypeTabularBarItem1"
            '
            'PivotRowTotalsPositionBarItem1
            '
            Me.PivotRowTotalsPositionBarItem1.Id = 510
            Me.PivotRowTotalsPositionBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PivotRowTotalsPositionTopBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PivotRowTotalsPositionBottomBarItem1)})
            Me.PivotRowTotalsPositionBarItem1.Name = "PivotRowTotalsPositionBarItem1"
            Me.PivotRowTotalsPositionBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
            '
            'PivotRowTotalsPositionTopBarItem1
            '
            Me.PivotRowTotalsPositionTopBarItem1.Id = 511
            Me.PivotRowTotalsPositionTopBarItem1.Name = "PivotRowTotalsPositionTopBarItem1"
            '
            'PivotRowTotalsPositionBottomBarItem1
            '
            Me.PivotRowTotalsPositionBottomBarItem1.Id = 512
            Me.PivotRowTotalsPositionBottomBarItem1.Name = "PivotRowTotalsPositionBottomBarItem1"
            '
            'PivotColumnTotalsPositionBarItem1
            '
            Me.PivotColumnTotalsPositionBarItem1.Id = 513
            Me.PivotColumnTotalsPositionBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PivotColumnTotalsPositionNearBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PivotColumnTotalsPositionFarBarItem1)})
            Me.PivotColumnTotalsPositionBarItem1.Name = "PivotColumnTotalsPositionBarItem1"
            Me.PivotColumnTotalsPositionBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
            '
            'PivotColumnTotalsPositionNearBarItem1
            '
            Me.PivotColumnTotalsPositionNearBarItem1.Id = 514
            Me.PivotColumnTotalsPositionNearBarItem1.Name = "PivotColumnTotalsPositionNearBarItem1"
            '
            'PivotColumnTotalsPositionFarBarItem1
            '
            Me.PivotColumnTotalsPositionFarBarItem1.Id = 515
            Me.PivotColumnTotalsPositionFarBarItem1.Name = "PivotColumnTotalsPositionFarBarItem1"
            '
            'PivotValuesPositionBarItem1
            '
            Me.PivotValuesPositionBarItem1.Id = 516
            Me.PivotValuesPositionBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PivotValuesPositionColumnsBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PivotValuesPositionRowsBarItem1)})
            Me.PivotValuesPositionBarItem1.Name = "PivotValuesPositionBarItem1"
            Me.PivotValuesPositionBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
            '
            'PivotValuesPositionColumnsBarItem1
            '
            Me.PivotValuesPositionColumnsBarItem1.Id = 517
            Me.PivotValuesPositionColumnsBarItem1.Name = "PivotValuesPositionColumnsBarItem1"
            '
            'PivotValuesPositionRowsBarItem1
            '
            Me.PivotValuesPositionRowsBarItem1.Id = 518
            Me.PivotValuesPositionRowsBarItem1.Name = "PivotValuesPositionRowsBarItem1"
            '
            'GalleryChartLegendPositionItem1
            '
            Me.GalleryChartLegendPositionItem1.Gallery.ColumnCount = 3
    End Sub
End Class
