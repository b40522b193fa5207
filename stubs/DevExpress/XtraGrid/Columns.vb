' Stand-in for DevExpress.XtraGrid columns, sort/summary/format settings and levels.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid.Columns

    Public Enum FixedStyle
        None = 0
        Left = 1
        Right = 2
    End Enum

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowShowHide As Boolean = True
        Public Property FixedWidth As Boolean
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowGroup As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property AllowFilter As Boolean = True
    End Class

    ''' <summary>A grid column: the field it shows, its caption, position, width, sort and editor.</summary>
    Public Class GridColumn
        Inherits Component

        Private _fieldName As String = ""
        Private _caption As String = ""
        Private _visibleIndex As Integer = -1
        Private _width As Integer = 75
        Private _sortOrder As ColumnSortOrder
        Private _sortIndex As Integer = -1
        Private _columnEdit As RepositoryItem

        Friend View As GridView

        Public Sub New()
            OptionsColumn = New OptionsColumn()
            OptionsFilter = New OptionsColumnFilter()
            DisplayFormat = New FormatInfo()
            Summary = New GridColumnSummaryItemCollection()
            AppearanceCell = New AppearanceObject()
            AppearanceHeader = New AppearanceObject()
        End Sub

        Public Property Name As String = ""
        Public ReadOnly Property OptionsColumn As OptionsColumn
        Public ReadOnly Property OptionsFilter As OptionsColumnFilter
        Public ReadOnly Property DisplayFormat As FormatInfo
        Public ReadOnly Property Summary As GridColumnSummaryItemCollection
        Public ReadOnly Property AppearanceCell As AppearanceObject
        Public ReadOnly Property AppearanceHeader As AppearanceObject
        Public Property Fixed As FixedStyle
        Public Property SortMode As ColumnSortMode
        Public Property UnboundType As UnboundColumnType
        Public Property UnboundExpression As String = ""
        Public Property ToolTip As String = ""
        Public Property Tag As Object

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = If(value, "") : Changed(True)
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : Changed(False)
            End Set
        End Property

        ''' <summary>The caption, or a caption made from the field name when none is set.</summary>
        Public Function GetCaption() As String
            If _caption <> "" Then Return _caption
            Dim sb As New Text.StringBuilder()
            For i = 0 To _fieldName.Length - 1
                If i > 0 AndAlso Char.IsUpper(_fieldName(i)) AndAlso Not Char.IsUpper(_fieldName(i - 1)) Then sb.Append(" "c)
                sb.Append(_fieldName(i))
            Next
            Return sb.ToString()
        End Function

        Public Property Visible As Boolean
            Get
                Return _visibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                If value Then
                    Dim max = -1
                    If View IsNot Nothing Then
                        For Each c In View.Columns
                            max = Math.Max(max, c._visibleIndex)
                        Next
                    End If
                    _visibleIndex = max + 1
                Else
                    _visibleIndex = -1
                End If
                Changed(False)
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = Math.Max(-1, value) : Changed(False)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                ' Any width, including zero or a negative number, is stored as given in this stub;
                ' DevExpress does not let a column's width go below its MinWidth.
                _width = value : Changed(False)
            End Set
        End Property

        Public Property SortOrder As ColumnSortOrder
            Get
                Return _sortOrder
            End Get
            Set(value As ColumnSortOrder)
                _sortOrder = value : Changed(True)
            End Set
        End Property

        Public Property SortIndex As Integer
            Get
                Return _sortIndex
            End Get
            Set(value As Integer)
                _sortIndex = value : Changed(True)
            End Set
        End Property

        Public Property ColumnEdit As RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As RepositoryItem)
                _columnEdit = value : Changed(False)
            End Set
        End Property

        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                Return If(View Is Nothing, -1, View.Columns.IndexOf(Me))
            End Get
        End Property

        Private Sub Changed(data As Boolean)
            If View IsNot Nothing Then View.LayoutChanged(data)
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits DevExpress.Utils.RangeCollection(Of GridColumn)

        Private ReadOnly _view As GridView

        Friend Sub New(view As GridView)
            _view = view
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            For Each c In Me
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Function ColumnByName(name As String) As GridColumn
            For Each c In Me
                If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        ''' <summary>Adds a visible column for a field and returns it.</summary>
        Public Function AddField(fieldName As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName, .Name = "col" & fieldName}
            Add(c)
            c.Visible = True
            Return c
        End Function


        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item.View = _view
            MyBase.InsertItem(index, item)
            _view.LayoutChanged(True)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).View = Nothing
            MyBase.RemoveItem(index)
            _view.LayoutChanged(True)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c In Me
                c.View = Nothing
            Next
            MyBase.ClearItems()
            _view.LayoutChanged(True)
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As ColumnSortOrder
    End Class

End Namespace

Namespace DevExpress.XtraGrid

    Public Enum ColumnSortMode
        [Default] = 0
        Value = 1
        DisplayText = 2
        Custom = 3
    End Enum

    Public Enum FormatConditionEnum
        None = 0
        Equal = 1
        NotEqual = 2
        Between = 3
        NotBetween = 4
        Less = 5
        Greater = 6
        GreaterOrEqual = 7
        LessOrEqual = 8
        Expression = 9
    End Enum

    Public Class GridSummaryItem
        Public Sub New()
        End Sub

        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub

        Public Property SummaryType As SummaryItemType
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
        End Sub

        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits DevExpress.Utils.RangeCollection(Of GridSummaryItem)

    End Class

    Public Class StyleFormatCondition
        Public Sub New()
            Appearance = New AppearanceObject()
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
        Public Property Column As Columns.GridColumn
        Public Property Condition As FormatConditionEnum
        Public Property Expression As String = ""
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property ApplyToRow As Boolean
    End Class

    Public Class StyleFormatConditionCollection
        Inherits DevExpress.Utils.RangeCollection(Of StyleFormatCondition)

    End Class

    ''' <summary>A detail level of a grid: kept, not shown.</summary>
    Public Class GridLevelNode
        Public Sub New()
            Nodes = New GridLevelNodeCollection()
        End Sub

        Public ReadOnly Property Nodes As GridLevelNodeCollection
        Public Property RelationName As String = ""
        Public Property LevelTemplate As BaseView
    End Class

    Public Class GridLevelNodeCollection
        Inherits DevExpress.Utils.RangeCollection(Of GridLevelNode)

    End Class

    Public Class ViewRepositoryCollection
        Inherits DevExpress.Utils.RangeCollection(Of BaseView)

        Private ReadOnly _grid As GridControl

        Friend Sub New(grid As GridControl)
            _grid = grid
        End Sub


        Protected Overrides Sub InsertItem(index As Integer, item As BaseView)
            MyBase.InsertItem(index, item)
            If item.GridControl Is Nothing Then item.GridControl = _grid
        End Sub
    End Class

End Namespace
