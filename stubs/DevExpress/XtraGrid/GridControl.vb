' Stand-in for DevExpress.XtraGrid.GridControl: hosts a DataGridView through which its main view shows the data source.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    ''' <summary>The DataGridView inside a GridControl; it hands its events to the grid's main view.</summary>
    Friend Class GridSurface
        Inherits DataGridView

        Private ReadOnly _grid As GridControl

        Public Sub New(grid As GridControl)
            _grid = grid
            VirtualMode = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            AllowUserToOrderColumns = True
            AutoGenerateColumns = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            BackgroundColor = SystemColors.Window
            BorderStyle = BorderStyle.None
            RowHeadersWidth = 24
            ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            StandardTab = True
        End Sub

        Private ReadOnly Property View As GridView
            Get
                Return TryCast(_grid.MainView, GridView)
            End Get
        End Property

        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            MyBase.OnCellValueNeeded(e)
            If View IsNot Nothing Then View.OnCellValueNeeded(e)
        End Sub

        Protected Overrides Sub OnCellValuePushed(e As DataGridViewCellValueEventArgs)
            MyBase.OnCellValuePushed(e)
            If View IsNot Nothing Then View.OnCellValuePushed(e)
        End Sub

        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If Not e.Handled AndAlso View IsNot Nothing Then View.OnCellPainting(e)
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If View IsNot Nothing Then View.OnCurrentCellChanged()
        End Sub

        Protected Overrides Sub OnCellClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            If View IsNot Nothing Then View.OnCellClick(e)
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            If View IsNot Nothing Then View.OnColumnHeaderClick(e)
        End Sub

        ''' <summary>
        ''' Conversion errors are dropped silently here, with no DataError event and no message; the
        ''' DevExpress grid tells the user about an invalid cell value by default.
        ''' </summary>
        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            _grid.RaiseSurfaceClick(e)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            _grid.RaiseSurfaceDoubleClick(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Right AndAlso View IsNot Nothing Then View.RaisePopupMenuShowing(e.Location)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            _grid.RaiseSurfaceKeyDown(e)
            If Not e.Handled Then MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            _grid.RaiseSurfaceKeyUp(e)
            If Not e.Handled Then MyBase.OnKeyUp(e)
        End Sub

        ''' <summary>Enter reaches KeyDown instead of moving to the next row.</summary>
        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If (keyData And Keys.KeyCode) = Keys.Enter AndAlso Not IsCurrentCellInEditMode Then
                _grid.RaiseSurfaceKeyDown(New KeyEventArgs(keyData))
                Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            If e.KeyCode = Keys.Enter AndAlso Not IsCurrentCellInEditMode Then Return True
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If View IsNot Nothing Then View.LayoutChanged(False)
        End Sub
    End Class

    ''' <summary>A grid: its MainView shows DataSource (a DataTable, BindingSource or list of objects).</summary>
    Public Class GridControl
        Inherits Panel
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue

        Private _dataSource As Object
        Private _mainView As BaseView
        Private ReadOnly _footer As Label

        Friend ReadOnly Surface As GridSurface

        Public Event DataSourceChanged As EventHandler

        Public Sub New()
            Surface = New GridSurface(Me) With {.Dock = DockStyle.Fill}
            _footer = New Label With {.Dock = DockStyle.Bottom, .Height = 20, .Visible = False, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.Control}
            Controls.Add(Surface)
            Controls.Add(_footer)
            BorderStyle = BorderStyle.FixedSingle
            ViewCollection = New ViewRepositoryCollection(Me)
            LevelTree = New GridLevelNode()
            RepositoryItems = New RepositoryItemCollection()
        End Sub

        Public ReadOnly Property ViewCollection As ViewRepositoryCollection
        Public ReadOnly Property LevelTree As GridLevelNode
        Public ReadOnly Property RepositoryItems As RepositoryItemCollection
        ''' <summary>
        ''' This stub stores the value but never reads it; in DevExpress it controls the look of the
        ''' grid's menus.
        ''' </summary>
        Public Property MenuManager As Object

        <Bindable(True)>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Dim v = TryCast(_mainView, GridView)
                If v IsNot Nothing Then v.DataSourceChanged()
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                If _mainView Is Nothing Then
                    _mainView = New GridView(Me)
                    ViewCollection.Add(_mainView)
                    If _dataSource IsNot Nothing Then DirectCast(_mainView, GridView).DataSourceChanged()
                End If
                Return _mainView
            End Get
            Set(value As BaseView)
                _mainView = value
                If value IsNot Nothing Then
                    If value.GridControl Is Nothing Then value.GridControl = Me
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    Dim v = TryCast(value, GridView)
                    If v IsNot Nothing Then
                        If _dataSource IsNot Nothing Then v.DataSourceChanged() Else v.LayoutChanged(True)
                    End If
                End If
            End Set
        End Property

        ''' <summary>The view that has the focus: the main view (detail views are not shown).</summary>
        Public ReadOnly Property FocusedView As BaseView
            Get
                Return MainView
            End Get
        End Property

        Public Sub RefreshDataSource()
            Dim v = TryCast(MainView, GridView)
            If v IsNot Nothing Then v.DataSourceChanged()
        End Sub

        Friend Sub ShowFooter(text As String)
            _footer.Visible = text IsNot Nothing
            _footer.Text = If(text, "")
        End Sub

        Friend Sub RaiseSurfaceClick(e As EventArgs)
            OnClick(e)
            Dim v = TryCast(MainView, GridView)
            If v IsNot Nothing Then v.RaiseClick(e)
        End Sub

        Friend Sub RaiseSurfaceDoubleClick(e As MouseEventArgs)
            OnDoubleClick(e)
            Dim v = TryCast(MainView, GridView)
            If v IsNot Nothing Then v.RaiseDoubleClick(e)
        End Sub

        Friend Sub RaiseSurfaceKeyDown(e As KeyEventArgs)
            Dim v = TryCast(MainView, GridView)
            If v IsNot Nothing Then v.RaiseKeyDown(e)
            If Not e.Handled Then OnKeyDown(e)
        End Sub

        Friend Sub RaiseSurfaceKeyUp(e As KeyEventArgs)
            Dim v = TryCast(MainView, GridView)
            If v IsNot Nothing Then v.RaiseKeyUp(e)
            If Not e.Handled Then OnKeyUp(e)
        End Sub

        ''' <summary>
        ''' Both do nothing in this stub, so settings made by the designer apply one at a time as
        ''' they are set; DevExpress defers grid initialization until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>A record navigator: first/previous/next/last, append (+) and remove (-) buttons over a grid's rows.</summary>
    Public Class ControlNavigator
        Inherits FlowLayoutPanel

        ''' <summary>
        ''' This stub creates only these six buttons and navigates only a GridControl's main
        ''' GridView; the DevExpress navigator also has page, edit, end-edit and cancel buttons, and
        ''' it works with any control that implements its navigatable-control interface.
        ''' </summary>
        Public Sub New()
            For Each spec In {"|<", "<", ">", ">|", "+", "-"}
                Dim b As New Button With {.Text = spec, .Width = 30, .Height = 22, .Margin = New Padding(0)}
                AddHandler b.Click, AddressOf Navigate
                Controls.Add(b)
            Next
        End Sub

        Public Property NavigatableControl As Object

        Private Sub Navigate(sender As Object, e As EventArgs)
            Dim grid = TryCast(NavigatableControl, DevExpress.XtraGrid.GridControl)
            If grid Is Nothing Then Return
            Dim view = TryCast(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            If view Is Nothing Then Return
            If DirectCast(sender, Button).Text = "+" Then view.AppendRow() : Return
            If view.RowCount = 0 Then Return
            Select Case DirectCast(sender, Button).Text
                Case "|<" : view.FocusedRowHandle = 0
                Case "<" : view.FocusedRowHandle = Math.Max(0, view.FocusedRowHandle - 1)
                Case ">" : view.FocusedRowHandle = Math.Min(view.RowCount - 1, view.FocusedRowHandle + 1)
                Case ">|" : view.FocusedRowHandle = view.RowCount - 1
                Case "-" : view.RemoveFocusedRow()
            End Select
        End Sub
    End Class

End Namespace
