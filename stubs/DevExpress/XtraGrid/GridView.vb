' Stand-in for DevExpress.XtraGrid views: a GridView shows its grid's data source through the declared columns,
' with filter, sort, groups, row handles, hit testing and the events the forms handle.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowFilterPanelMode
        [Default] = 0
        ShowAlways = 1
        Never = 2
    End Enum

    ''' <summary>Base of grid views.</summary>
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _grid As GridControl

        Public Property Name As String = ""

        Public Overridable Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                _grid = value
            End Set
        End Property

        ''' <summary>
        ''' Does nothing in this stub, and so does EndInit. In DevExpress, a view holds back layout
        ''' updates between BeginInit and EndInit. Here, setters such as GroupCount and
        ''' ActiveFilterString call LayoutChanged at once.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs

        Public Sub New(column As GridColumn, value As Object, displayText As String, listSourceRowIndex As Integer)
            Me.Column = column
            Me.Value = value
            Me.DisplayText = displayText
            Me.ListSourceRowIndex = listSourceRowIndex
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
        Public ReadOnly Property ListSourceRowIndex As Integer
    End Class

    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As GridColumn, cellValue As Object, displayText As String, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Me.DisplayText = displayText
            Me.Appearance = appearance
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property DisplayText As String
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property Handled As Boolean
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs

        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub

        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo

    ''' <summary>What lies under a point of the grid.</summary>
    Public Class GridHitInfo
        Public Property RowHandle As Integer = GridControl.InvalidRowHandle
        Public Property Column As GridColumn
        Public Property InRow As Boolean
        Public Property InRowCell As Boolean
        Public Property InColumnPanel As Boolean
        Public Property HitPoint As Point

        Public Function InDataRow() As Boolean
            Return InRow AndAlso RowHandle >= 0
        End Function

        Public ReadOnly Property InGroupRow As Boolean
            Get
                Return InRow AndAlso RowHandle < 0 AndAlso RowHandle <> GridControl.InvalidRowHandle
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum NewItemRowPosition
        None = 0
        Top = 1
        Bottom = 2
    End Enum

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowFixedGroups As DefaultBoolean = DefaultBoolean.Default
        Public Property AutoExpandAllGroups As Boolean
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowSort As Boolean = True
    End Class

    Public Class GridOptionsDetail
        Public Property AllowExpandEmptyDetails As Boolean
        Public Property EnableMasterViewMode As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property MultiSelect As Boolean
    End Class

    ''' <summary>
    ''' Of these options, this GridView reads only ShowFooter, ShowGroupedColumns, ShowIndicator and
    ''' ColumnAutoWidth. NewItemRowPosition, ShowDetailButtons, ShowFilterPanelMode and
    ''' ShowGroupPanel are stored but have no effect, whereas DevExpress shows or hides the matching
    ''' panels and rows.
    ''' </summary>
    Public Class GridOptionsView
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
        Public Property ShowFooter As Boolean
        Public Property ShowGroupedColumns As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits Collection(Of GridColumnSortInfo)

        Private ReadOnly _view As GridView

        Friend Sub New(view As GridView)
            _view = view
        End Sub

        Public Sub AddRange(infos As GridColumnSortInfo())
            For Each i In infos
                Items.Add(i)
            Next
            _view.LayoutChanged(True)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumnSortInfo)
            MyBase.InsertItem(index, item)
            _view.LayoutChanged(True)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _view.LayoutChanged(True)
        End Sub
    End Class

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs

        Public Sub New(point As Point, hitInfo As GridHitInfo)
            Me.Point = point
            Me.HitInfo = hitInfo
        End Sub

        Public ReadOnly Property Point As Point
        Public ReadOnly Property HitInfo As GridHitInfo
        Public Property Allow As Boolean = True
    End Class

    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)

    ''' <summary>
    ''' Rows of the grid's data source, filtered (ActiveFilterString, FindFilterText), sorted and grouped
    ''' (SortInfo, GroupCount), shown through the visible columns. A row handle is the position of a data
    ''' row after filter and sort; group rows have negative handles.
    ''' </summary>
    Public Class GridView
        Inherits BaseView

        Private _list As IList = New ArrayList()
        Private _boundList As IBindingList
        Private _rows As New List(Of Integer)
        Private ReadOnly _display As New List(Of DisplayRow)
        Private ReadOnly _expanded As New Dictionary(Of String, Boolean)
        Private _filter As String = ""
        Private _findText As String = ""
        Private _groupCount As Integer
        Private _focused As Integer = GridControl.InvalidRowHandle
        Private _dataDirty As Boolean = True
        Private _layoutDirty As Boolean = True
        Private _refreshQueued As Boolean
        Private _pushing As Boolean
        Private _visibleColumns As New List(Of GridColumn)

        Private Class DisplayRow
            Public Handle As Integer
            Public Level As Integer
            Public Text As String
            Public Key As String
        End Class

        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler
        Public Event CustomColumnDisplayText As EventHandler(Of CustomColumnDisplayTextEventArgs)
        Public Event CustomDrawCell As EventHandler(Of RowCellCustomDrawEventArgs)
        Public Event FocusedRowChanged As EventHandler(Of FocusedRowChangedEventArgs)

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            SortInfo = New GridColumnSortInfoCollection(Me)
            OptionsBehavior = New GridOptionsBehavior()
            OptionsCustomization = New GridOptionsCustomization()
            OptionsDetail = New GridOptionsDetail()
            OptionsSelection = New GridOptionsSelection()
            OptionsView = New GridOptionsView()
            FormatConditions = New StyleFormatConditionCollection()
            Appearance = New GridViewAppearances()
        End Sub

        Public Sub New(grid As GridControl)
            Me.New()
            GridControl = grid
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As GridColumnSortInfoCollection
        Public ReadOnly Property OptionsBehavior As GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As GridOptionsCustomization
        Public ReadOnly Property OptionsDetail As GridOptionsDetail
        Public ReadOnly Property OptionsSelection As GridOptionsSelection
        Public ReadOnly Property OptionsView As GridOptionsView
        ''' <summary>
        ''' Kept but never read by this GridView, so format conditions restyle no cell. In
        ''' DevExpress, conditions whose rules match a row change the appearance of its cells.
        ''' </summary>
        Public ReadOnly Property FormatConditions As StyleFormatConditionCollection
        Public ReadOnly Property Appearance As GridViewAppearances
        ''' <summary>
        ''' Not used in this stub. Group rows always read "caption: value (count)", as built in
        ''' AddGroupLevel. DevExpress builds group row text from GroupFormat.
        ''' </summary>
        Public Property GroupFormat As String = "{0}: [#image]{1} {2}"

        Public Property GroupCount As Integer
            Get
                Return _groupCount
            End Get
            Set(value As Integer)
                _groupCount = value : LayoutChanged(True)
            End Set
        End Property

        Public Property ActiveFilterString As String
            Get
                Return _filter
            End Get
            Set(value As String)
                _filter = If(value, "") : LayoutChanged(True)
            End Set
        End Property

        Public Property FindFilterText As String
            Get
                Return _findText
            End Get
            Set(value As String)
                _findText = If(value, "") : LayoutChanged(True)
            End Set
        End Property

        ''' <summary>
        ''' Rows are pushed to a WinForms DataGridView in virtual mode: RowCount is set and cell
        ''' values are supplied through OnCellValueNeeded. DevExpress views paint themselves. This
        ''' surface exists only while the view is the grid's MainView. Otherwise Rebuild, PushFocus,
        ''' selection and hit testing leave the screen untouched.
        ''' </summary>
        Private ReadOnly Property Surface As GridSurface
            Get
                If GridControl Is Nothing OrElse GridControl.MainView IsNot Me Then Return Nothing
                Return GridControl.Surface
            End Get
        End Property

#Region "Data"

        ''' <summary>Called by the grid when its data source changes.</summary>
        Friend Sub DataSourceChanged()
            If _boundList IsNot Nothing Then RemoveHandler _boundList.ListChanged, AddressOf SourceListChanged
            _boundList = Nothing
            Dim ds = If(GridControl Is Nothing, Nothing, GridControl.DataSource)
            _list = ListHelper.GetList(ds)
            _boundList = TryCast(_list, IBindingList)
            If _boundList IsNot Nothing Then AddHandler _boundList.ListChanged, AddressOf SourceListChanged
            If Columns.Count = 0 AndAlso ds IsNot Nothing Then PopulateColumns()
            _focused = GridControl.InvalidRowHandle
            _dataDirty = True
            _layoutDirty = True
            Rebuild()
            If _rows.Count > 0 AndAlso _display.Count > 0 Then FocusedRowHandle = _display(0).Handle
        End Sub

        Private Sub SourceListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged AndAlso Surface IsNot Nothing Then
                Surface.Invalidate()
            End If
            LayoutChanged(True)
        End Sub

        ''' <summary>Creates one visible column per field of the data source.</summary>
        Public Sub PopulateColumns()
            Columns.Clear()
            Dim ds = If(GridControl Is Nothing, Nothing, GridControl.DataSource)
            For Each p As PropertyDescriptor In ListHelper.GetItemProperties(ds)
                If GetType(IList).IsAssignableFrom(p.PropertyType) AndAlso p.PropertyType IsNot GetType(Byte()) Then Continue For
                Columns.AddField(p.Name)
            Next
        End Sub

        ''' <summary>Marks the rows (data = True) or only the layout as changed; the grid redraws soon after.</summary>
        Friend Sub LayoutChanged(data As Boolean)
            If data Then _dataDirty = True
            _layoutDirty = True
            Dim s = Surface
            If s Is Nothing OrElse Not s.IsHandleCreated Then Return
            If _refreshQueued Then Return
            _refreshQueued = True
            s.BeginInvoke(New MethodInvoker(Sub()
                                                _refreshQueued = False
                                                Rebuild()
                                            End Sub))
        End Sub

        Friend Function FieldValue(row As Object, fieldName As String) As Object
            Return ListHelper.GetValue(row, fieldName)
        End Function

        Private Sub EnsureData()
            If Not _dataDirty Then Return
            _dataDirty = False
            Dim criteria As New Criteria(_filter)
            Dim words = _findText.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            _rows = New List(Of Integer)
            For i = 0 To _list.Count - 1
                Dim row = _list(i)
                If Not criteria.Matches(Function(f) FieldValue(row, f)) Then Continue For
                If words.Length > 0 AndAlso Not MatchesFind(row, i, words) Then Continue For
                _rows.Add(i)
            Next
            Dim keys = SortKeys()
            If keys.Count > 0 Then
                Dim ordered = _rows.Select(Function(r, pos) New With {.Row = r, .Pos = pos}).ToList()
                ordered.Sort(Function(a, b)
                                 For Each k In keys
                                     Dim c = CompareValues(FieldValue(_list(a.Row), k.Column.FieldName), FieldValue(_list(b.Row), k.Column.FieldName))
                                     If c <> 0 Then Return If(k.SortOrder = ColumnSortOrder.Descending, -c, c)
                                 Next
                                 Return a.Pos.CompareTo(b.Pos)
                             End Function)
                _rows = ordered.Select(Function(o) o.Row).ToList()
            End If
            BuildDisplay()
        End Sub

        Private Function MatchesFind(row As Object, index As Integer, words As String()) As Boolean
            For Each w In words
                Dim found = False
                For Each c In VisibleColumns()
                    If DisplayText(c, FieldValue(row, c.FieldName), index).IndexOf(w, StringComparison.OrdinalIgnoreCase) >= 0 Then found = True : Exit For
                Next
                If Not found Then Return False
            Next
            Return True
        End Function

        ''' <summary>Group columns first (SortInfo up to GroupCount), then the other sorted columns.</summary>
        Private Function SortKeys() As List(Of GridColumnSortInfo)
            Dim keys As New List(Of GridColumnSortInfo)(SortInfo.Where(Function(s) s.Column IsNot Nothing AndAlso Columns.Contains(s.Column)))
            For Each c In Columns.Where(Function(x) x.SortOrder <> ColumnSortOrder.None).OrderBy(Function(x) If(x.SortIndex < 0, Integer.MaxValue, x.SortIndex))
                If Not keys.Any(Function(k) k.Column Is c) Then keys.Add(New GridColumnSortInfo(c, c.SortOrder))
            Next
            Return keys
        End Function

        Private Function GroupColumns() As List(Of GridColumn)
            Return SortKeys().Take(Math.Max(0, _groupCount)).Select(Function(k) k.Column).ToList()
        End Function

        Private Sub BuildDisplay()
            _display.Clear()
            Dim groups = GroupColumns()
            If groups.Count = 0 Then
                For h = 0 To _rows.Count - 1
                    _display.Add(New DisplayRow With {.Handle = h})
                Next
                Return
            End If
            Dim groupHandle = -1
            AddGroupLevel(groups, 0, 0, _rows.Count - 1, "", groupHandle)
        End Sub

        Private Sub AddGroupLevel(groups As List(Of GridColumn), level As Integer, first As Integer, last As Integer, parentKey As String, ByRef groupHandle As Integer)
            Dim col = groups(level)
            Dim i = first
            While i <= last
                Dim value = FieldValue(_list(_rows(i)), col.FieldName)
                Dim j = i
                While j + 1 <= last AndAlso CompareValues(FieldValue(_list(_rows(j + 1)), col.FieldName), value) = 0
                    j += 1
                End While
                Dim key = parentKey & "|" & Convert.ToString(value)
                Dim text = col.GetCaption() & ": " & DisplayText(col, value, _rows(i)) & " (" & (j - i + 1) & ")"
                _display.Add(New DisplayRow With {.Handle = groupHandle, .Level = level, .Text = text, .Key = key})
                groupHandle -= 1
                If IsExpanded(key) Then
                    If level + 1 < groups.Count Then
                        AddGroupLevel(groups, level + 1, i, j, key, groupHandle)
                    Else
                        For h = i To j
                            _display.Add(New DisplayRow With {.Handle = h, .Level = level + 1})
                        Next
                    End If
                End If
                i = j + 1
            End While
        End Sub

        Private Function IsExpanded(key As String) As Boolean
            Dim v As Boolean
            If _expanded.TryGetValue(key, v) Then Return v
            Return OptionsBehavior.AutoExpandAllGroups
        End Function

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim aNull = a Is Nothing OrElse TypeOf a Is DBNull
            Dim bNull = b Is Nothing OrElse TypeOf b Is DBNull
            If aNull OrElse bNull Then Return If(aNull, If(bNull, 0, -1), 1)
            If TypeOf a Is String AndAlso TypeOf b Is String Then Return String.Compare(DirectCast(a, String), DirectCast(b, String), StringComparison.CurrentCultureIgnoreCase)
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return DirectCast(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function

        ''' <summary>
        ''' ExpandAllGroups and CollapseAllGroups also clear all per-group states and overwrite
        ''' OptionsBehavior.AutoExpandAllGroups. Groups built later therefore open in the same
        ''' state. In DevExpress these calls expand or collapse the rows without changing that
        ''' option.
        ''' </summary>
        Public Sub ExpandAllGroups()
            SetAllGroups(True)
        End Sub

        Public Sub CollapseAllGroups()
            SetAllGroups(False)
        End Sub

        Private Sub SetAllGroups(expanded As Boolean)
            EnsureData()
            _expanded.Clear()
            OptionsBehavior.AutoExpandAllGroups = expanded
            BuildDisplay()
            _layoutDirty = True
            Rebuild()
        End Sub

        Private Sub ToggleGroup(displayIndex As Integer)
            Dim d = _display(displayIndex)
            _expanded(d.Key) = Not IsExpanded(d.Key)
            BuildDisplay()
            Rebuild()
        End Sub

#End Region

#Region "Rows"

        Public Property FocusedRowHandle As Integer
            Get
                EnsureData()
                Return _focused
            End Get
            Set(value As Integer)
                EnsureData()
                Dim prev = _focused
                _focused = value
                PushFocus()
                If prev <> value Then OnFocusedRowChanged(prev, value)
            End Set
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                EnsureData()
                Return _rows.Count
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        Public Function IsDataRow(rowHandle As Integer) As Boolean
            EnsureData()
            Return rowHandle >= 0 AndAlso rowHandle < _rows.Count
        End Function

        ''' <summary>The data-source item of a row (a DataRowView for tables); Nothing for group rows.</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            If Not IsDataRow(rowHandle) Then Return Nothing
            Return _list(_rows(rowHandle))
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim drv = TryCast(GetRow(rowHandle), DataRowView)
            Return If(drv Is Nothing, Nothing, drv.Row)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Return FieldValue(GetRow(rowHandle), fieldName)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            Return If(column Is Nothing, Nothing, GetRowCellValue(rowHandle, column.FieldName))
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            If Not IsDataRow(rowHandle) OrElse column Is Nothing Then Return ""
            Return CellText(rowHandle, column)
        End Function

        Public Function GetSelectedRows() As Integer()
            EnsureData()
            Dim s = Surface
            Dim result As New List(Of Integer)
            If s IsNot Nothing AndAlso s.RowCount = _display.Count Then
                For Each r As DataGridViewRow In s.SelectedRows
                    result.Add(_display(r.Index).Handle)
                Next
                result.Sort(Function(a, b) HandleOrder(a).CompareTo(HandleOrder(b)))
            End If
            If result.Count = 0 AndAlso _focused <> GridControl.InvalidRowHandle Then result.Add(_focused)
            Return result.ToArray()
        End Function

        Private Function HandleOrder(handle As Integer) As Integer
            For i = 0 To _display.Count - 1
                If _display(i).Handle = handle Then Return i
            Next
            Return Integer.MaxValue
        End Function

        Public Function IsRowSelected(rowHandle As Integer) As Boolean
            Return GetSelectedRows().Contains(rowHandle)
        End Function

        Public Sub SelectRow(rowHandle As Integer)
            Dim i = HandleOrder(rowHandle)
            Dim s = Surface
            If s IsNot Nothing AndAlso i < s.RowCount Then s.Rows(i).Selected = True
        End Sub

        Public Sub ClearSelection()
            Dim s = Surface
            If s IsNot Nothing Then s.ClearSelection()
        End Sub

        ''' <summary>The navigator's append: a new row at the end of the data source, focused.</summary>
        Friend Sub AppendRow()
            Dim b = TryCast(_list, IBindingList)
            If b Is Nothing OrElse Not b.AllowNew Then Return
            Dim item = b.AddNew()
            Dim edit = TryCast(item, IEditableObject)
            If edit IsNot Nothing Then edit.EndEdit()
            _dataDirty = True
            EnsureData()
            FocusedRowHandle = _rows.IndexOf(_list.IndexOf(item))
        End Sub

        ''' <summary>The navigator's remove: deletes the focused row from the data source.</summary>
        Friend Sub RemoveFocusedRow()
            If IsDataRow(FocusedRowHandle) Then _list.RemoveAt(_rows(_focused))
        End Sub

        Public Sub RefreshData()
            LayoutChanged(True)
        End Sub

        Public Sub Focus()
            Dim s = Surface
            If s IsNot Nothing Then s.Focus()
        End Sub

        ''' <summary>
        ''' Empty body. Column widths stay as set. In DevExpress, this method resizes each column to
        ''' fit its content.
        ''' </summary>
        Public Sub BestFitColumns()
        End Sub

        Private Sub OnFocusedRowChanged(prev As Integer, current As Integer)
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, current))
            SyncCurrency()
        End Sub

        ''' <summary>Keeps the form's binding position on the focused row, so controls bound to the same source follow it.</summary>
        Private Sub SyncCurrency()
            If GridControl Is Nothing OrElse GridControl.DataSource Is Nothing OrElse Not IsDataRow(_focused) Then Return
            Try
                Dim ctx = GridControl.BindingContext
                If ctx Is Nothing Then Return
                Dim cm = TryCast(ctx(GridControl.DataSource), CurrencyManager)
                If cm Is Nothing Then Return
                Dim index = _rows(_focused)
                If cm.List Is _list OrElse cm.Count = _list.Count Then
                    If cm.Position <> index AndAlso index < cm.Count Then cm.Position = index
                End If
            Catch ex As ArgumentException
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Public Function CalcHitInfo(pt As Point) As GridHitInfo
            Dim info As New GridHitInfo With {.HitPoint = pt}
            Dim s = Surface
            If s Is Nothing Then Return info
            EnsureData()
            Dim ht = s.HitTest(pt.X, pt.Y)
            If ht.RowIndex >= 0 AndAlso ht.RowIndex < _display.Count Then
                info.InRow = True
                info.RowHandle = _display(ht.RowIndex).Handle
                If ht.Type = DataGridViewHitTestType.Cell AndAlso ht.ColumnIndex >= 0 Then
                    info.InRowCell = True
                    info.Column = TryCast(s.Columns(ht.ColumnIndex).Tag, GridColumn)
                End If
            ElseIf ht.Type = DataGridViewHitTestType.ColumnHeader AndAlso ht.ColumnIndex >= 0 Then
                info.InColumnPanel = True
                info.Column = TryCast(s.Columns(ht.ColumnIndex).Tag, GridColumn)
            End If
            Return info
        End Function

#End Region

#Region "Display"

        Friend Function VisibleColumns() As List(Of GridColumn)
            Dim groups = If(OptionsView.ShowGroupedColumns, New List(Of GridColumn), GroupColumns())
            Return Columns.Where(Function(c) c.Visible AndAlso Not groups.Contains(c)).OrderBy(Function(c) c.VisibleIndex).ToList()
        End Function

        Private Function DisplayText(column As GridColumn, value As Object, listIndex As Integer) As String
            Dim text As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                text = ""
            Else
                text = column.DisplayFormat.Format(value)
            End If
            Dim e As New CustomColumnDisplayTextEventArgs(column, value, text, listIndex)
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return If(e.DisplayText, "")
        End Function

        Private Function CellText(handle As Integer, column As GridColumn) As String
            Dim index = _rows(handle)
            Dim value = FieldValue(_list(index), column.FieldName)
            Dim text = DisplayText(column, value, index)
            Dim e As New RowCellCustomDrawEventArgs(handle, column, value, text, column.AppearanceCell)
            ' CustomDrawCell is raised here to fetch the cell's text, also when
            ' GetRowCellDisplayText is called. Handlers can change DisplayText, but Handled is
            ' never read. In DevExpress this is a painting event, and Handled = True replaces the
            ' default drawing of the cell.
            RaiseEvent CustomDrawCell(Me, e)
            Return If(e.DisplayText, "")
        End Function

        Private Shared Function IsCheckColumn(c As GridColumn, props As PropertyDescriptorCollection) As Boolean
            If TypeOf c.ColumnEdit Is RepositoryItemCheckEdit Then Return True
            If c.ColumnEdit IsNot Nothing Then Return False
            Dim p = props.Find(c.FieldName, True)
            Return p IsNot Nothing AndAlso (p.PropertyType Is GetType(Boolean) OrElse p.PropertyType Is GetType(Boolean?))
        End Function

        ''' <summary>Brings the surface up to date with the rows and columns.</summary>
        Friend Sub Rebuild()
            EnsureData()
            Dim s = Surface
            If s Is Nothing Then Return
            _pushing = True
            Try
                If _layoutDirty Then
                    _layoutDirty = False
                    Dim props = ListHelper.GetItemProperties(If(GridControl.DataSource, New ArrayList()))
                    _visibleColumns = VisibleColumns()
                    s.RowCount = 0
                    s.Columns.Clear()
                    For Each c In _visibleColumns
                        Dim dc As DataGridViewColumn
                        If IsCheckColumn(c, props) Then
                            dc = New DataGridViewCheckBoxColumn()
                        Else
                            dc = New DataGridViewTextBoxColumn()
                        End If
                        dc.Tag = c
                        dc.Name = If(c.Name <> "", c.Name, c.FieldName)
                        dc.HeaderText = c.GetCaption()
                        dc.FillWeight = Math.Max(1, c.Width)
                        dc.Width = Math.Max(5, c.Width)
                        dc.SortMode = DataGridViewColumnSortMode.Programmatic
                        Dim p = props.Find(c.FieldName, True)
                        dc.ReadOnly = Not OptionsBehavior.Editable OrElse OptionsBehavior.ReadOnly OrElse Not c.OptionsColumn.AllowEdit OrElse
                                      c.OptionsColumn.ReadOnly OrElse p Is Nothing OrElse p.IsReadOnly
                        If c.Fixed = FixedStyle.Left Then dc.Frozen = True
                        s.Columns.Add(dc)
                        Dim sortKey = SortKeys().FirstOrDefault(Function(k) k.Column Is c)
                        If sortKey IsNot Nothing Then
                            dc.HeaderCell.SortGlyphDirection = If(sortKey.SortOrder = ColumnSortOrder.Descending, SortOrder.Descending, SortOrder.Ascending)
                        End If
                    Next
                    s.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                    s.RowHeadersVisible = OptionsView.ShowIndicator
                    s.MultiSelect = OptionsSelection.MultiSelect
                    s.ReadOnly = Not OptionsBehavior.Editable OrElse OptionsBehavior.ReadOnly
                    Appearance.Row.ApplyTo(s)
                End If
                s.RowCount = 0
                If s.Columns.Count > 0 Then s.RowCount = _display.Count
                s.Invalidate()
                GridControl.ShowFooter(If(OptionsView.ShowFooter, FooterText(), Nothing))
            Finally
                _pushing = False
            End Try
            If _focused <> GridControl.InvalidRowHandle AndAlso HandleOrder(_focused) = Integer.MaxValue Then
                _focused = If(_display.Count > 0, _display(0).Handle, GridControl.InvalidRowHandle)
            End If
            PushFocus()
        End Sub

        ''' <summary>
        ''' All summaries are joined into one line of text, which is passed to
        ''' GridControl.ShowFooter. DevExpress draws each summary in the footer cell under its own
        ''' column. Summary types other than Count, Sum, Min, Max and Average are skipped here.
        ''' </summary>
        Private Function FooterText() As String
            Dim parts As New List(Of String)
            For Each c In Columns
                For Each item In c.Summary
                    Dim field = If(item.FieldName <> "", item.FieldName, c.FieldName)
                    Dim values = _rows.Select(Function(r) FieldValue(_list(r), field)).Where(Function(v) v IsNot Nothing AndAlso Not TypeOf v Is DBNull).ToList()
                    Dim result As Object
                    Select Case item.SummaryType
                        Case SummaryItemType.Count : result = _rows.Count
                        Case SummaryItemType.Sum : result = values.Sum(Function(v) Convert.ToDecimal(v))
                        Case SummaryItemType.Min : result = If(values.Count = 0, Nothing, values.Min(Function(v) Convert.ToDecimal(v)))
                        Case SummaryItemType.Max : result = If(values.Count = 0, Nothing, values.Max(Function(v) Convert.ToDecimal(v)))
                        Case SummaryItemType.Average : result = If(values.Count = 0, Nothing, values.Average(Function(v) Convert.ToDecimal(v)))
                        Case Else : Continue For
                    End Select
                    Dim fmt = If(String.IsNullOrEmpty(item.DisplayFormat), "{0}", item.DisplayFormat)
                    Try
                        parts.Add(c.GetCaption() & ": " & String.Format(fmt, result))
                    Catch ex As FormatException
                        parts.Add(c.GetCaption() & ": " & Convert.ToString(result))
                    End Try
                Next
            Next
            Return String.Join("    ", parts)
        End Function

        Private Sub PushFocus()
            Dim s = Surface
            If s Is Nothing OrElse s.Columns.Count = 0 Then Return
            Dim i = HandleOrder(_focused)
            If i >= s.RowCount Then Return
            _pushing = True
            Try
                Dim col = If(s.CurrentCell IsNot Nothing, s.CurrentCell.ColumnIndex, 0)
                If s.CurrentCell Is Nothing OrElse s.CurrentCell.RowIndex <> i Then
                    s.CurrentCell = s.Rows(i).Cells(Math.Max(0, Math.Min(col, s.Columns.Count - 1)))
                End If
                If Not s.MultiSelect OrElse s.SelectedRows.Count = 0 Then
                    s.ClearSelection()
                    s.Rows(i).Selected = True
                End If
            Catch ex As InvalidOperationException
            Finally
                _pushing = False
            End Try
        End Sub

#End Region

#Region "Surface events"

        Friend Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            If e.RowIndex >= _display.Count OrElse e.ColumnIndex >= _visibleColumns.Count Then Return
            Dim d = _display(e.RowIndex)
            Dim c = _visibleColumns(e.ColumnIndex)
            Dim s = Surface
            Dim isCheck = TypeOf s.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn
            If d.Handle < 0 Then
                e.Value = If(isCheck, CObj(False), "")
                Return
            End If
            If isCheck Then
                Dim v = FieldValue(_list(_rows(d.Handle)), c.FieldName)
                e.Value = v IsNot Nothing AndAlso Not TypeOf v Is DBNull AndAlso Convert.ToBoolean(v)
            Else
                e.Value = CellText(d.Handle, c)
            End If
        End Sub

        Friend Sub OnCellValuePushed(e As DataGridViewCellValueEventArgs)
            If e.RowIndex >= _display.Count OrElse e.ColumnIndex >= _visibleColumns.Count Then Return
            Dim d = _display(e.RowIndex)
            If d.Handle < 0 Then Return
            Dim c = _visibleColumns(e.ColumnIndex)
            Dim row = _list(_rows(d.Handle))
            Dim p = TypeDescriptor.GetProperties(row).Find(c.FieldName, True)
            If p Is Nothing OrElse p.IsReadOnly Then Return
            Dim value = e.Value
            Try
                Dim target = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
                If value IsNot Nothing AndAlso Not target.IsInstanceOfType(value) Then value = Convert.ChangeType(value, target)
                p.SetValue(row, value)
                Dim drv = TryCast(row, DataRowView)
                If drv IsNot Nothing AndAlso drv.IsEdit Then drv.EndEdit()
            Catch ex As FormatException
            Catch ex As InvalidCastException
            End Try
            Dim check = TryCast(c.ColumnEdit, RepositoryItemCheckEdit)
            If check IsNot Nothing Then check.RaiseCheckedChanged(Me)
            If c.ColumnEdit IsNot Nothing Then c.ColumnEdit.RaiseEditValueChanged(Me)
        End Sub

        Friend Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 OrElse e.RowIndex >= _display.Count Then Return
            Dim d = _display(e.RowIndex)
            If d.Handle >= 0 Then Return
            Dim s = Surface
            Dim rowRect = s.GetRowDisplayRectangle(e.RowIndex, False)
            Using back As New SolidBrush(SystemColors.ControlLight)
                e.Graphics.FillRectangle(back, e.CellBounds)
            End Using
            Dim state = e.Graphics.Save()
            e.Graphics.SetClip(e.CellBounds)
            Dim left = If(s.RowHeadersVisible, rowRect.Left + s.RowHeadersWidth, rowRect.Left)
            Dim text = If(IsExpanded(d.Key), "▾ ", "▸ ") & d.Text
            Using f As New Font(s.Font, FontStyle.Bold)
                TextRenderer.DrawText(e.Graphics, text, f, New Rectangle(left + 4 + d.Level * 16, e.CellBounds.Top, 2000, e.CellBounds.Height), SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            End Using
            e.Graphics.Restore(state)
            e.Handled = True
        End Sub

        Friend Sub OnCurrentCellChanged()
            If _pushing Then Return
            Dim s = Surface
            If s.CurrentCell Is Nothing OrElse s.CurrentCell.RowIndex >= _display.Count Then Return
            Dim handle = _display(s.CurrentCell.RowIndex).Handle
            If handle = _focused Then Return
            Dim prev = _focused
            _focused = handle
            OnFocusedRowChanged(prev, handle)
        End Sub

        Friend Sub OnCellClick(e As DataGridViewCellEventArgs)
            If e.RowIndex >= 0 AndAlso e.RowIndex < _display.Count AndAlso _display(e.RowIndex).Handle < 0 Then ToggleGroup(e.RowIndex)
        End Sub

        ''' <summary>
        ''' A left click always sorts by this column alone, keeping only the grouping sorts, and a
        ''' second click reverses the order. In DevExpress, Shift+click adds the column to the
        ''' existing sort and Ctrl+click clears it; this stub does neither.
        ''' </summary>
        Friend Sub OnColumnHeaderClick(e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Left OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= _visibleColumns.Count Then Return
            Dim c = _visibleColumns(e.ColumnIndex)
            Dim order = If(c.SortOrder = ColumnSortOrder.Ascending, ColumnSortOrder.Descending, ColumnSortOrder.Ascending)
            Dim groups = GroupColumns()
            For Each info In SortInfo.ToList()
                If Not groups.Contains(info.Column) Then SortInfo.Remove(info)
            Next
            For Each other In Columns
                If other IsNot c AndAlso Not groups.Contains(other) Then other.SortOrder = ColumnSortOrder.None
            Next
            c.SortOrder = order
        End Sub

        Friend Sub RaiseClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Friend Sub RaiseDoubleClick(e As MouseEventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        Friend Sub RaiseKeyUp(e As KeyEventArgs)
            RaiseEvent KeyUp(Me, e)
        End Sub

        ''' <summary>
        ''' Allow is never read after the event, and no menu is shown by the view itself. In
        ''' DevExpress, the view shows its own menu unless a handler sets Allow to False.
        ''' </summary>
        Friend Sub RaisePopupMenuShowing(pt As Point)
            Dim e As New PopupMenuShowingEventArgs(pt, CalcHitInfo(pt))
            RaiseEvent PopupMenuShowing(Me, e)
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Rebuild applies only Row, to the whole surface. HeaderPanel, FocusedRow, GroupRow and Empty
    ''' are kept but never applied, whereas DevExpress paints each of these parts with its own
    ''' appearance.
    ''' </summary>
    Public Class GridViewAppearances
        Public ReadOnly Property Row As New AppearanceObject()
        Public ReadOnly Property HeaderPanel As New AppearanceObject()
        Public ReadOnly Property FocusedRow As New AppearanceObject()
        Public ReadOnly Property GroupRow As New AppearanceObject()
        Public ReadOnly Property Empty As New AppearanceObject()
    End Class

End Namespace
