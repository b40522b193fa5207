Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardWin
Imports DevExpress.DataAccess
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.EntityFramework
Imports DevExpress.DataAccess.ObjectBinding
Imports DevExpress.DataAccess.Sql
Imports DevExpress.DataAccess.Excel
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraReports.Services
Imports DevExpress.XtraReports.UserDesigner.DataSource
Imports FendeVik.Licensing
Imports System.IO.Compression
Imports DevExpress.XtraEditors
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDashboardDesigner
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Holds the ribbon controls for a DevExpress dashboard designer form, together with the form's
    ''' private state. The controls are the tools for treemap, bound image and pivot dashboard
    ''' items, plus a full rich text toolset for editing text box items. Each control is a Friend
    ''' WithEvents field, so other code in the same assembly can reach it, and any Handles clauses
    ''' follow whichever object is currently stored in the field. Below the controls, a properties
    ''' region holds the form's private state. This is references to the Database, BusSysDatabase
    ''' and License singletons, taken when the form is constructed, and fields describing one
    ''' dashboard and the SQL Server connection behind it.
    ''' </summary>
    Friend WithEvents InsertImageBarItem1 As DevExpress.DashboardWin.Bars.InsertImageBarItem
    ''' <summary>
    ''' A bound image item takes its picture from a data field, one image per record. A plain image
    ''' item, inserted through InsertImageBarItem1, shows one fixed picture.
    ''' </summary>
    Friend WithEvents InsertBoundImageBarItem1 As DevExpress.DashboardWin.Bars.InsertBoundImageBarItem
    ''' <summary>
    ''' The three layout algorithm items choose how a treemap's area is split into tiles.
    ''' Slice-and-dice cuts the area into strips along one axis per level, squarified keeps tiles as
    ''' close to square as it can, and striped lays tiles in parallel strips.
    ''' </summary>
    Friend WithEvents TreemapSliceAndDiceLayoutAlgorithmBarItem1 As DevExpress.DashboardWin.Bars.TreemapSliceAndDiceLayoutAlgorithmBarItem
    Friend WithEvents TreemapSquarifiedLayoutAlgorithmBarItem1 As DevExpress.DashboardWin.Bars.TreemapSquarifiedLayoutAlgorithmBarItem
    Friend WithEvents TreemapStripedLayoutAlgorithmBarItem1 As DevExpress.DashboardWin.Bars.TreemapStripedLayoutAlgorithmBarItem
    ''' <summary>
    ''' This is the parent drop-down for the four corner-to-corner items below it. Each of those
    ''' items sets the corner where tile placement starts; for example, TopLeftToBottomRight starts
    ''' at the top left and works toward the bottom right.
    ''' </summary>
    Friend WithEvents TreemapLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapLayoutDirectionBarItem
    Friend WithEvents TreemapBottomLeftToTopRightLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapBottomLeftToTopRightLayoutDirectionBarItem
    Friend WithEvents TreemapBottomRightToTopLeftLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapBottomRightToTopLeftLayoutDirectionBarItem
    Friend WithEvents TreemapTopLeftToBottomRightLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapTopLeftToBottomRightLayoutDirectionBarItem
    Friend WithEvents TreemapTopRightToBottomLeftLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapTopRightToBottomLeftLayoutDirectionBarItem
    ''' <summary>
    ''' Tile labels offer four choices: none, argument, value, or argument and value. In dashboard
    ''' terms the argument is the dimension value that names the tile and the value is the measure
    ''' that sizes it.
    ''' </summary>
    Friend WithEvents TreemapTileLabelsBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsBarItem
    Friend WithEvents TreemapTileLabelsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsNoneBarItem
    Friend WithEvents TreemapTileLabelsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsArgumentBarItem
    Friend WithEvents TreemapTileLabelsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsValueBarItem
    Friend WithEvents TreemapTileLabelsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsArgumentAndValueBarItem
    ''' <summary>
    ''' These items offer the same four choices as the tile labels, but they control the tooltip
    ''' shown when hovering a tile instead of text drawn on it.
    ''' </summary>
    Friend WithEvents TreemapTileTooltipsBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsBarItem
    Friend WithEvents TreemapTileTooltipsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsNoneBarItem
    Friend WithEvents TreemapTileTooltipsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsArgumentBarItem
    Friend WithEvents TreemapTileTooltipsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsValueBarItem
    Friend WithEvents TreemapTileTooltipsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsArgumentAndValueBarItem
    ''' <summary>
    ''' Group labels apply to the rectangle that encloses tiles sharing an upper-level dimension
    ''' value. They only come into play when the treemap has more than one argument level.
    ''' </summary>
    Friend WithEvents TreemapGroupLabelsBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsBarItem
    Friend WithEvents TreemapGroupLabelsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsNoneBarItem
    Friend WithEvents TreemapGroupLabelsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsArgumentBarItem
    Friend WithEvents TreemapGroupLabelsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsValueBarItem
    Friend WithEvents TreemapGroupLabelsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsArgumentAndValueBarItem
    ''' <summary>
    ''' These items offer the same four-way choice as the group labels, applied to the hover tooltip
    ''' of a group rectangle.
    ''' </summary>
    Friend WithEvents TreemapGroupTooltipsBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsBarItem
    Friend WithEvents TreemapGroupTooltipsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsNoneBarItem
    Friend WithEvents TreemapGroupTooltipsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsArgumentBarItem
    Friend WithEvents TreemapGroupTooltipsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsValueBarItem
    Friend WithEvents TreemapGroupTooltipsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsArgumentAndValueBarItem
    ''' <summary>
    ''' From here the fields are XtraRichEdit command items rather than dashboard items. Each one
    ''' wraps a single rich text editing command, starting with undo, redo, open and the clipboard
    ''' commands.
    ''' </summary>
    Friend WithEvents UndoItem1 As DevExpress.XtraRichEdit.UI.UndoItem
    Friend WithEvents RedoItem1 As DevExpress.XtraRichEdit.UI.RedoItem
    Friend WithEvents FileOpenItem1 As DevExpress.XtraRichEdit.UI.FileOpenItem
    Friend WithEvents PasteItem1 As DevExpress.XtraRichEdit.UI.PasteItem
    Friend WithEvents CutItem1 As DevExpress.XtraRichEdit.UI.CutItem
    Friend WithEvents CopyItem1 As DevExpress.XtraRichEdit.UI.CopyItem
    ''' <summary>
    ''' Unlike PasteItem1, the paste special command opens a dialog so the user can pick the format
    ''' of the clipboard content being pasted.
    ''' </summary>
    Friend WithEvents PasteSpecialItem1 As DevExpress.XtraRichEdit.UI.PasteSpecialItem
    ''' <summary>
    ''' A BarButtonGroup lays its buttons side by side as one compact block inside a ribbon page
    ''' group. The trailing numbers on these groups only keep the field names unique.
    ''' </summary>
    Friend WithEvents BarButtonGroup1 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents ChangeFontNameItem1 As DevExpress.XtraRichEdit.UI.ChangeFontNameItem
    ''' <summary>
    ''' In XtraBars, an editor-type bar item draws its in-place editor from a repository item that
    ''' holds the editor's settings apart from the bar item. This one is a font editor listing the
    ''' installed font names.
    ''' </summary>
    Friend WithEvents RepositoryItemFontEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    Friend WithEvents ChangeFontSizeItem1 As DevExpress.XtraRichEdit.UI.ChangeFontSizeItem
    ''' <summary>
    ''' This repository item supplies the font size editor. The increase and decrease items below
    ''' step the size without opening an editor.
    ''' </summary>
    Friend WithEvents RepositoryItemRichEditFontSizeEdit1 As DevExpress.XtraRichEdit.Design.RepositoryItemRichEditFontSizeEdit
    Friend WithEvents FontSizeIncreaseItem1 As DevExpress.XtraRichEdit.UI.FontSizeIncreaseItem
    Friend WithEvents FontSizeDecreaseItem1 As DevExpress.XtraRichEdit.UI.FontSizeDecreaseItem
    Friend WithEvents BarButtonGroup2 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents ToggleFontBoldItem1 As DevExpress.XtraRichEdit.UI.ToggleFontBoldItem
    Friend WithEvents ToggleFontItalicItem1 As DevExpress.XtraRichEdit.UI.ToggleFontItalicItem
    Friend WithEvents ToggleFontUnderlineItem1 As DevExpress.XtraRichEdit.UI.ToggleFontUnderlineItem
    ''' <summary>
    ''' The double underline and double strikeout items are separate toggles from their single
    ''' counterparts, so each line style is turned on and off on its own.
    ''' </summary>
    Friend WithEvents ToggleFontDoubleUnderlineItem1 As DevExpress.XtraRichEdit.UI.ToggleFontDoubleUnderlineItem
    Friend WithEvents ToggleFontStrikeoutItem1 As DevExpress.XtraRichEdit.UI.ToggleFontStrikeoutItem
    Friend WithEvents ToggleFontDoubleStrikeoutItem1 As DevExpress.XtraRichEdit.UI.ToggleFontDoubleStrikeoutItem
    Friend WithEvents ToggleFontSuperscriptItem1 As DevExpress.XtraRichEdit.UI.ToggleFontSuperscriptItem
    Friend WithEvents ToggleFontSubscriptItem1 As DevExpress.XtraRichEdit.UI.ToggleFontSubscriptItem
    Friend WithEvents BarButtonGroup3 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents ChangeFontColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFontColorItem
    Friend WithEvents ChangeFontHighlightColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFontHighlightColorItem
    ''' <summary>
    ''' This is a drop-down that holds the case-changing entries. The toggle case command inverts
    ''' the case of each letter, so "Hello" becomes "hELLO", while upper, lower and capitalize each
    ''' word force one pattern.
    ''' </summary>
    Friend WithEvents ChangeTextCaseItem1 As DevExpress.XtraRichEdit.UI.ChangeTextCaseItem
    Friend WithEvents MakeTextUpperCaseItem1 As DevExpress.XtraRichEdit.UI.MakeTextUpperCaseItem
    Friend WithEvents MakeTextLowerCaseItem1 As DevExpress.XtraRichEdit.UI.MakeTextLowerCaseItem
    Friend WithEvents CapitalizeEachWordCaseItem1 As DevExpress.XtraRichEdit.UI.CapitalizeEachWordCaseItem
    Friend WithEvents ToggleTextCaseItem1 As DevExpress.XtraRichEdit.UI.ToggleTextCaseItem
    ''' <summary>
    ''' Clear formatting removes the character formatting applied to the selection, leaving the text
    ''' itself unchanged.
    ''' </summary>
    Friend WithEvents ClearFormattingItem1 As DevExpress.XtraRichEdit.UI.ClearFormattingItem
    Friend WithEvents BarButtonGroup4 As DevExpress.XtraBars.BarButtonGroup
    ''' <summary>
    ''' Each list item is a toggle, so applying it to paragraphs that already carry that list type
    ''' takes the list off again.
    ''' </summary>
    Friend WithEvents ToggleBulletedListItem1 As DevExpress.XtraRichEdit.UI.ToggleBulletedListItem
    Friend WithEvents ToggleNumberingListItem1 As DevExpress.XtraRichEdit.UI.ToggleNumberingListItem
    Friend WithEvents ToggleMultiLevelListItem1 As DevExpress.XtraRichEdit.UI.ToggleMultiLevelListItem
    Friend WithEvents BarButtonGroup5 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents DecreaseIndentItem1 As DevExpress.XtraRichEdit.UI.DecreaseIndentItem
    Friend WithEvents IncreaseIndentItem1 As DevExpress.XtraRichEdit.UI.IncreaseIndentItem
    ''' <summary>
    ''' Showing whitespace only changes the display by revealing marks for spaces, tabs and
    ''' paragraph ends. The document content is left as it is.
    ''' </summary>
    Friend WithEvents ToggleShowWhitespaceItem1 As DevExpress.XtraRichEdit.UI.ToggleShowWhitespaceItem
    Friend WithEvents BarButtonGroup6 As DevExpress.XtraBars.BarButtonGroup
    ''' <summary>
    ''' A paragraph has exactly one alignment, so these four toggles act as one set: left, center,
    ''' right and justified.
    ''' </summary>
    Friend WithEvents ToggleParagraphAlignmentLeftItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentLeftItem
    Friend WithEvents ToggleParagraphAlignmentCenterItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentCenterItem
    Friend WithEvents ToggleParagraphAlignmentRightItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentRightItem
    Friend WithEvents ToggleParagraphAlignmentJustifyItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentJustifyItem
    Friend WithEvents BarButtonGroup7 As DevExpress.XtraBars.BarButtonGroup
    ''' <summary>
    ''' This is the line spacing drop-down. Single sets a spacing of 1 line, sesquialteral 1.5 lines
    ''' and double 2 lines, and the form item opens a dialog for any other value.
    ''' </summary>
    Friend WithEvents ChangeParagraphLineSpacingItem1 As DevExpress.XtraRichEdit.UI.ChangeParagraphLineSpacingItem
    Friend WithEvents SetSingleParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetSingleParagraphSpacingItem
    Friend WithEvents SetSesquialteralParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetSesquialteralParagraphSpacingItem
    Friend WithEvents SetDoubleParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetDoubleParagraphSpacingItem
    Friend WithEvents ShowLineSpacingFormItem1 As DevExpress.XtraRichEdit.UI.ShowLineSpacingFormItem
    ''' <summary>
    ''' The spacing items come in add and remove pairs, one pair for the space above a paragraph and
    ''' one for the space below it.
    ''' </summary>
    Friend WithEvents AddSpacingBeforeParagraphItem1 As DevExpress.XtraRichEdit.UI.AddSpacingBeforeParagraphItem
    Friend WithEvents RemoveSpacingBeforeParagraphItem1 As DevExpress.XtraRichEdit.UI.RemoveSpacingBeforeParagraphItem
    Friend WithEvents AddSpacingAfterParagraphItem1 As DevExpress.XtraRichEdit.UI.AddSpacingAfterParagraphItem
    Friend WithEvents RemoveSpacingAfterParagraphItem1 As DevExpress.XtraRichEdit.UI.RemoveSpacingAfterParagraphItem
    Friend WithEvents ChangeParagraphBackColorItem1 As DevExpress.XtraRichEdit.UI.ChangeParagraphBackColorItem
    ''' <summary>
    ''' This gallery lists the document's paragraph and character styles and applies the chosen one
    ''' to the selection.
    ''' </summary>
    Friend WithEvents GalleryChangeStyleItem1 As DevExpress.XtraRichEdit.UI.GalleryChangeStyleItem
    Friend WithEvents FindItem1 As DevExpress.XtraRichEdit.UI.FindItem
    Friend WithEvents ReplaceItem1 As DevExpress.XtraRichEdit.UI.ReplaceItem
    ''' <summary>
    ''' An inline picture sits in the text flow like a character. A floating picture, inserted by
    ''' the next item, becomes a floating object that text wraps around and that the floating object
    ''' items further down can position.
    ''' </summary>
    Friend WithEvents InsertTableItem1 As DevExpress.XtraRichEdit.UI.InsertTableItem
    Friend WithEvents InsertPictureItem1 As DevExpress.XtraRichEdit.UI.InsertPictureItem
    Friend WithEvents InsertFloatingPictureItem1 As DevExpress.XtraRichEdit.UI.InsertFloatingPictureItem
    Friend WithEvents InsertBookmarkItem1 As DevExpress.XtraRichEdit.UI.InsertBookmarkItem
    Friend WithEvents InsertHyperlinkItem1 As DevExpress.XtraRichEdit.UI.InsertHyperlinkItem
    Friend WithEvents InsertSymbolItem1 As DevExpress.XtraRichEdit.UI.InsertSymbolItem
    Friend WithEvents ChangePageColorItem1 As DevExpress.XtraRichEdit.UI.ChangePageColorItem
    ''' <summary>
    ''' These six toggles choose which special parts of the table's style are applied, such as the
    ''' header row, the last row, alternating row or column bands, and the first and last columns.
    ''' They change only appearance, not cell content.
    ''' </summary>
    Friend WithEvents ToggleFirstRowItem1 As DevExpress.XtraRichEdit.UI.ToggleFirstRowItem
    Friend WithEvents ToggleLastRowItem1 As DevExpress.XtraRichEdit.UI.ToggleLastRowItem
    Friend WithEvents ToggleBandedRowsItem1 As DevExpress.XtraRichEdit.UI.ToggleBandedRowsItem
    Friend WithEvents ToggleFirstColumnItem1 As DevExpress.XtraRichEdit.UI.ToggleFirstColumnItem
    Friend WithEvents ToggleLastColumnItem1 As DevExpress.XtraRichEdit.UI.ToggleLastColumnItem
    Friend WithEvents ToggleBandedColumnsItem1 As DevExpress.XtraRichEdit.UI.ToggleBandedColumnsItem
    Friend WithEvents GalleryChangeTableStyleItem1 As DevExpress.XtraRichEdit.UI.GalleryChangeTableStyleItem
    ''' <summary>
    ''' Border style and weight are editor-type items, so each is paired with a repository item that
    ''' draws the choices. The border color item picks the color used for the next borders applied.
    ''' </summary>
    Friend WithEvents ChangeTableBorderLineStyleItem1 As DevExpress.XtraRichEdit.UI.ChangeTableBorderLineStyleItem
    Friend WithEvents RepositoryItemBorderLineStyle1 As DevExpress.XtraRichEdit.Forms.Design.RepositoryItemBorderLineStyle
    Friend WithEvents ChangeTableBorderLineWeightItem1 As DevExpress.XtraRichEdit.UI.ChangeTableBorderLineWeightItem
    Friend WithEvents RepositoryItemBorderLineWeight1 As DevExpress.XtraRichEdit.Forms.Design.RepositoryItemBorderLineWeight
    Friend WithEvents ChangeTableBorderColorItem1 As DevExpress.XtraRichEdit.UI.ChangeTableBorderColorItem
    ''' <summary>
    ''' This is the borders drop-down. Reset clears every border of the selected cells, while the
    ''' toggle items switch one side or region on and off. The inside items affect only the lines
    ''' between selected cells, not their outer edge.
    ''' </summary>
    Friend WithEvents ChangeTableBordersItem1 As DevExpress.XtraRichEdit.UI.ChangeTableBordersItem
    Friend WithEvents ToggleTableCellsBottomBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomBorderItem
    Friend WithEvents ToggleTableCellsTopBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopBorderItem
    Friend WithEvents ToggleTableCellsLeftBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsLeftBorderItem
    Friend WithEvents ToggleTableCellsRightBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsRightBorderItem
    Friend WithEvents ResetTableCellsAllBordersItem1 As DevExpress.XtraRichEdit.UI.ResetTableCellsAllBordersItem
    Friend WithEvents ToggleTableCellsAllBordersItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsAllBordersItem
    Friend WithEvents ToggleTableCellsOutsideBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsOutsideBorderItem
    Friend WithEvents ToggleTableCellsInsideBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsInsideBorderItem
    Friend WithEvents ToggleTableCellsInsideHorizontalBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsInsideHorizontalBorderItem
    Friend WithEvents ToggleTableCellsInsideVerticalBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsInsideVerticalBorderItem
    ''' <summary>
    ''' Showing grid lines draws a dotted guide where cells have no border. It affects the display
    ''' only, not the printed table.
    ''' </summary>
    Friend WithEvents ToggleShowTableGridLinesItem1 As DevExpress.XtraRichEdit.UI.ToggleShowTableGridLinesItem
    Friend WithEvents ChangeTableCellsShadingItem1 As DevExpress.XtraRichEdit.UI.ChangeTableCellsShadingItem
    ''' <summary>
    ''' This is the selection drop-down. Its entries extend the selection from the caret to the
    ''' current cell, column, row or whole table.
    ''' </summary>
    Friend WithEvents SelectTableElementsItem1 As DevExpress.XtraRichEdit.UI.SelectTableElementsItem
    Friend WithEvents SelectTableCellItem1 As DevExpress.XtraRichEdit.UI.SelectTableCellItem
    Friend WithEvents SelectTableColumnItem1 As DevExpress.XtraRichEdit.UI.SelectTableColumnItem
    Friend WithEvents SelectTableRowItem1 As DevExpress.XtraRichEdit.UI.SelectTableRowItem
    Friend WithEvents SelectTableItem1 As DevExpress.XtraRichEdit.UI.SelectTableItem
    Friend WithEvents ShowTablePropertiesFormItem1 As DevExpress.XtraRichEdit.UI.ShowTablePropertiesFormItem
    ''' <summary>
    ''' This is the delete drop-down. The cells form asks how the remaining cells should shift,
    ''' while the column, row and table items delete directly.
    ''' </summary>
    Friend WithEvents DeleteTableElementsItem1 As DevExpress.XtraRichEdit.UI.DeleteTableElementsItem
    Friend WithEvents ShowDeleteTableCellsFormItem1 As DevExpress.XtraRichEdit.UI.ShowDeleteTableCellsFormItem
    Friend WithEvents DeleteTableColumnsItem1 As DevExpress.XtraRichEdit.UI.DeleteTableColumnsItem
    Friend WithEvents DeleteTableRowsItem1 As DevExpress.XtraRichEdit.UI.DeleteTableRowsItem
    Friend WithEvents DeleteTableItem1 As DevExpress.XtraRichEdit.UI.DeleteTableItem
    ''' <summary>
    ''' New rows and columns are inserted relative to the cell that holds the caret or selection.
    ''' </summary>
    Friend WithEvents InsertTableRowAboveItem1 As DevExpress.XtraRichEdit.UI.InsertTableRowAboveItem
    Friend WithEvents InsertTableRowBelowItem1 As DevExpress.XtraRichEdit.UI.InsertTableRowBelowItem
    Friend WithEvents InsertTableColumnToLeftItem1 As DevExpress.XtraRichEdit.UI.InsertTableColumnToLeftItem
    Friend WithEvents InsertTableColumnToRightItem1 As DevExpress.XtraRichEdit.UI.InsertTableColumnToRightItem
    ''' <summary>
    ''' Merge combines the selected cells into one. The split form asks for a number of rows and
    ''' columns to split a cell into, and split table breaks the table into two at the current row.
    ''' </summary>
    Friend WithEvents MergeTableCellsItem1 As DevExpress.XtraRichEdit.UI.MergeTableCellsItem
    Friend WithEvents ShowSplitTableCellsForm1 As DevExpress.XtraRichEdit.UI.ShowSplitTableCellsForm
    Friend WithEvents SplitTableItem1 As DevExpress.XtraRichEdit.UI.SplitTableItem
    ''' <summary>
    ''' This is the autofit drop-down. Fit to contents sizes the columns to their text, fit to
    ''' window stretches the table to the available width, and fixed column width stops automatic
    ''' resizing.
    ''' </summary>
    Friend WithEvents ToggleTableAutoFitItem1 As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitItem
    Friend WithEvents ToggleTableAutoFitContentsItem1 As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitContentsItem
    Friend WithEvents ToggleTableAutoFitWindowItem1 As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitWindowItem
    Friend WithEvents ToggleTableFixedColumnWidthItem1 As DevExpress.XtraRichEdit.UI.ToggleTableFixedColumnWidthItem
    ''' <summary>
    ''' The nine cell alignment toggles cover 3 vertical positions times 3 horizontal positions, one
    ''' item per combination, so exactly one of them matches a given cell.
    ''' </summary>
    Friend WithEvents ToggleTableCellsTopLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopLeftAlignmentItem
    Friend WithEvents ToggleTableCellsMiddleLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleLeftAlignmentItem
    Friend WithEvents ToggleTableCellsBottomLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomLeftAlignmentItem
    Friend WithEvents ToggleTableCellsTopCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopCenterAlignmentItem
    Friend WithEvents ToggleTableCellsMiddleCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleCenterAlignmentItem
    Friend WithEvents ToggleTableCellsBottomCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomCenterAlignmentItem
    Friend WithEvents ToggleTableCellsTopRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopRightAlignmentItem
    Friend WithEvents ToggleTableCellsMiddleRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleRightAlignmentItem
    Friend WithEvents ToggleTableCellsBottomRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomRightAlignmentItem
    ''' <summary>
    ''' This item opens the dialog for table-wide cell margins and the spacing between cells.
    ''' </summary>
    Friend WithEvents ShowTableOptionsFormItem1 As DevExpress.XtraRichEdit.UI.ShowTableOptionsFormItem
    ''' <summary>
    ''' The fill and outline items apply to the selected floating object, such as a floating
    ''' picture. The outline weight is chosen through the repository item declared below.
    ''' </summary>
    Friend WithEvents ChangeFloatingObjectFillColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectFillColorItem
    Friend WithEvents ChangeFloatingObjectOutlineColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectOutlineColorItem
    Friend WithEvents ChangeFloatingObjectOutlineWeightItem1 As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectOutlineWeightItem
    Friend WithEvents RepositoryItemFloatingObjectOutlineWeight1 As DevExpress.XtraRichEdit.Forms.Design.RepositoryItemFloatingObjectOutlineWeight
    ''' <summary>
    ''' This is the wrap drop-down. Its six modes decide how text flows around a floating object:
    ''' around its box, tight to its outline, through it, above and below only, or with the object
    ''' placed behind or in front of the text.
    ''' </summary>
    Friend WithEvents ChangeFloatingObjectTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectTextWrapTypeItem
    Friend WithEvents SetFloatingObjectSquareTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectSquareTextWrapTypeItem
    Friend WithEvents SetFloatingObjectTightTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectTightTextWrapTypeItem
    Friend WithEvents SetFloatingObjectThroughTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectThroughTextWrapTypeItem
    Friend WithEvents SetFloatingObjectTopAndBottomTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopAndBottomTextWrapTypeItem
    Friend WithEvents SetFloatingObjectBehindTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectBehindTextWrapTypeItem
    Friend WithEvents SetFloatingObjectInFrontOfTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectInFrontOfTextWrapTypeItem
    ''' <summary>
    ''' Floating object alignment uses the same 3 by 3 grid as cell alignment, giving nine positions
    ''' from top left to bottom right.
    ''' </summary>
    Friend WithEvents ChangeFloatingObjectAlignmentItem1 As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectAlignmentItem
    Friend WithEvents SetFloatingObjectTopLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopLeftAlignmentItem
    Friend WithEvents SetFloatingObjectTopCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopCenterAlignmentItem
    Friend WithEvents SetFloatingObjectTopRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopRightAlignmentItem
    Friend WithEvents SetFloatingObjectMiddleLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectMiddleLeftAlignmentItem
    Friend WithEvents SetFloatingObjectMiddleCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectMiddleCenterAlignmentItem
    Friend WithEvents SetFloatingObjectMiddleRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectMiddleRightAlignmentItem
    Friend WithEvents SetFloatingObjectBottomLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectBottomLeftAlignmentItem
    Friend WithEvents SetFloatingObjectBottomCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectBottomCenterAlignmentItem
    Friend WithEvents SetFloatingObjectBottomRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectBottomRightAlignmentItem
    ''' <summary>
    ''' The forward items raise an object one layer or all the way to the top, and the backward
    ''' items do the reverse. The in-front-of-text and behind-text entries instead move the object's
    ''' layer relative to the document text.
    ''' </summary>
    Friend WithEvents FloatingObjectBringForwardSubItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringForwardSubItem
    Friend WithEvents FloatingObjectBringForwardItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringForwardItem
    Friend WithEvents FloatingObjectBringToFrontItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringToFrontItem
    Friend WithEvents FloatingObjectBringInFrontOfTextItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringInFrontOfTextItem
    Friend WithEvents FloatingObjectSendBackwardSubItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendBackwardSubItem
    Friend WithEvents FloatingObjectSendBackwardItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendBackwardItem
    Friend WithEvents FloatingObjectSendToBackItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendToBackItem
    Friend WithEvents FloatingObjectSendBehindTextItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendBehindTextItem
    ''' <summary>
    ''' These ribbon page groups host the dashboard-side options for range filter interactivity,
    ''' item coloring and text box editing.
    ''' </summary>
    Friend WithEvents RangeFilterInteractivityRibbonPageGroup1 As DevExpress.DashboardWin.Bars.RangeFilterInteractivityRibbonPageGroup
    Friend WithEvents ColoringOptionsRibbonPageGroup4 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    Friend WithEvents TextBoxEditingRibbonPageGroup1 As DevExpress.DashboardWin.Bars.TextBoxEditingRibbonPageGroup
    ''' <summary>
    ''' A ribbon page belongs to exactly one category. That is why pages and groups of the same type
    ''' appear many times with different numbers: each contextual category owns its own Data and
    ''' Design instances.
    ''' </summary>
    Friend WithEvents DataRibbonPage16 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup15 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup15 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents ColoringOptionsRibbonPageGroup5 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    ''' <summary>
    ''' This contextual category appears while a bound image item is selected in the designer. It
    ''' carries that item's data and design pages.
    ''' </summary>
    Friend WithEvents BoundImageToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.BoundImageToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage15 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup14 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup14 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage17 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup17 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    ''' <summary>
    ''' These two groups set how a picture is scaled inside its item and where it is anchored when
    ''' it does not fill the item.
    ''' </summary>
    Friend WithEvents ImageSizeModeRibbonPageGroup2 As DevExpress.DashboardWin.Bars.ImageSizeModeRibbonPageGroup
    Friend WithEvents ImageAlignmentRibbonPageGroup2 As DevExpress.DashboardWin.Bars.ImageAlignmentRibbonPageGroup
    ''' <summary>
    ''' This contextual category covers treemap items. Its master filter group lets a click on a
    ''' treemap tile filter the other dashboard items.
    ''' </summary>
    Friend WithEvents TreemapToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.TreemapToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage17 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup16 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup12 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup16 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage18 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup18 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    ''' <summary>
    ''' These groups host the treemap layout, tile label and group label items declared at the top
    ''' of the class.
    ''' </summary>
    Friend WithEvents TreemapLayoutRibbonPageGroup1 As DevExpress.DashboardWin.Bars.TreemapLayoutRibbonPageGroup
    Friend WithEvents TreemapTileLabelsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsRibbonPageGroup
    Friend WithEvents TreemapGroupLabelsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsRibbonPageGroup
    Friend WithEvents ColoringOptionsRibbonPageGroup6 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    ''' <summary>
    ''' This category groups the XtraRichEdit pages used while a text box item's content is being
    ''' edited: file, home, insert, page layout and table design.
    ''' </summary>
    Friend WithEvents TextBoxEditorRibbonPageCategory1 As DevExpress.DashboardWin.Bars.TextBoxEditorRibbonPageCategory
    Friend WithEvents FileRibbonPage1 As DevExpress.XtraRichEdit.UI.FileRibbonPage
    Friend WithEvents CommonRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.CommonRibbonPageGroup
    Friend WithEvents HomeRibbonPage2 As DevExpress.XtraRichEdit.UI.HomeRibbonPage
    Friend WithEvents ClipboardRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.ClipboardRibbonPageGroup
    Friend WithEvents FontRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.FontRibbonPageGroup
    Friend WithEvents ParagraphRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.ParagraphRibbonPageGroup
    Friend WithEvents StylesRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.StylesRibbonPageGroup
    Friend WithEvents EditingRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.EditingRibbonPageGroup
    Friend WithEvents InsertRibbonPage1 As DevExpress.XtraRichEdit.UI.InsertRibbonPage
    Friend WithEvents TablesRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TablesRibbonPageGroup
    Friend WithEvents IllustrationsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.IllustrationsRibbonPageGroup
    Friend WithEvents LinksRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.LinksRibbonPageGroup
    Friend WithEvents SymbolsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.SymbolsRibbonPageGroup
    Friend WithEvents PageLayoutRibbonPage1 As DevExpress.XtraRichEdit.UI.PageLayoutRibbonPage
    Friend WithEvents PageBackgroundRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.PageBackgroundRibbonPageGroup
    ''' <summary>
    ''' The table design page gathers the style option toggles and the table style gallery declared
    ''' above.
    ''' </summary>
    Friend WithEvents TableDesignRibbonPage1 As DevExpress.XtraRichEdit.UI.TableDesignRibbonPage
    Friend WithEvents TableStyleOptionsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableStyleOptionsRibbonPageGroup
    Friend WithEvents TableStylesRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableStylesRibbonPageGroup
    ''' <summary>
    ''' When a pivot shows several measures, these two items choose whether the measure headers are
    ''' placed side by side across the columns or stacked down the rows. For example, two measures
    ''' under Columns give each column header two sub-columns.
    ''' </summary>
    Friend WithEvents PivotValuesPositionColumnsBarItem1 As DevExpress.DashboardWin.Bars.PivotValuesPositionColumnsBarItem
    Friend WithEvents PivotValuesPositionRowsBarItem1 As DevExpress.DashboardWin.Bars.PivotValuesPositionRowsBarItem
    ''' <summary>
    ''' These galleries pick legend positions for charts, scatter charts, maps and weighted
    ''' (size-based) map legends. They also pick the series type drawn in chart and range filter
    ''' items.
    ''' </summary>
    Friend WithEvents GalleryChartLegendPositionItem1 As DevExpress.DashboardWin.Bars.GalleryChartLegendPositionItem
    Friend WithEvents GalleryChartSeriesTypeItem1 As DevExpress.DashboardWin.Bars.GalleryChartSeriesTypeItem
    Friend WithEvents GalleryScatterChartLegendPositionItem1 As DevExpress.DashboardWin.Bars.GalleryScatterChartLegendPositionItem
    Friend WithEvents GalleryRangeFilterSeriesTypeItem1 As DevExpress.DashboardWin.Bars.GalleryRangeFilterSeriesTypeItem
    Friend WithEvents GalleryMapLegendPositionItem1 As DevExpress.DashboardWin.Bars.GalleryMapLegendPositionItem
    Friend WithEvents GalleryWeightedLegendPositionItem1 As DevExpress.DashboardWin.Bars.GalleryWeightedLegendPositionItem
    Friend WithEvents PivotLayoutRibbonPageGroup1 As DevExpress.DashboardWin.Bars.PivotLayoutRibbonPageGroup

#Region " Properties "

    ''' <summary>
    ''' This is read from Database.Instance only once, as the form object is built, because VB runs
    ''' field initializers inside the constructor. After that, the field keeps the object it got
    ''' even if Instance would later return a different one.
    ''' </summary>
    Private oDatabase As Database = Database.Instance
    ''' <summary>
    ''' This reference is captured once at construction in the same way as oDatabase, independently
    ''' of it.
    ''' </summary>
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    ''' <summary>
    ''' The full name is needed because System.ComponentModel is also imported and contains its own
    ''' License class. A bare License would therefore be ambiguous between the two namespaces.
    ''' </summary>
    Private oLicense As FendeVik.Licensing.License = FendeVik.Licensing.License.Instance

    ''' <summary>
    ''' Until these are assigned, the Integer fields hold 0, the String fields hold Nothing and the
    ''' Boolean holds False. A dashboard ID of 0 therefore cannot be told apart from an ID that was
    ''' never set.
    ''' </summary>
    Private _DashboardID As Integer
    Private _DashboardName As String
    Private _DashboardDescription As String
    ''' <summary>
    ''' This holds the dashboard's category as an Integer key, defaulting to 0 until set.
    ''' </summary>
    Private _DasbboardCategoryID As Integer
    Private _DashboardCustomerID As Integer
    ''' <summary>
    ''' The Boolean defaults to False, so the dashboard counts as not custom unless code sets this
    ''' field.
    ''' </summary>
    Private _isCustomDashboard As Boolean
    ''' <summary>
    ''' The server, database, user name, password and authorization type fields hold the same five
    ''' pieces that DevExpress's MsSqlConnectionParameters constructor accepts.
    ''' </summary>
    Private _SQLDatabaseServer As String
    Private _SQLDatabaseName As String
    ''' <summary>
    ''' MsSqlAuthorizationType distinguishes Windows authentication from SQL Server authentication.
    ''' With Windows authentication the connection runs under the current Windows account, so the
    ''' user name and password matter only for the SqlServer setting.
    ''' </summary>
    Private _SQLDatabaseAuthType As MsSqlAuthorizationType
    Private _SQLDatabaseUsername As String
    Private _SQLDatabasePassword As String

#End Region

End Class
