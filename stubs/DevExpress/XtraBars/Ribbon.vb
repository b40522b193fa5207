' Stand-in for DevExpress.XtraBars.Ribbon: a ribbon of page tabs over the selected page's groups of item controls,
' a status bar of items, galleries, and the ribbon form.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars.Ribbon

    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    Public Enum RibbonControlStyle
        [Default] = 0
        Office2007 = 1
        Office2010 = 2
        Office2013 = 3
        Office2019 = 4
        OfficeUniversal = 5
    End Enum

    Public Enum RibbonPageGroupState
        Auto = 0
        Expanded = 1
        Collapsed = 2
    End Enum

    Public Enum RibbonVisibility
        Auto = 0
        Visible = 1
        Hidden = 2
    End Enum

    Public Enum ReduceOperationBehavior
        [Default] = 0
        [Single] = 1
        UntilAvailable = 2
    End Enum

    Public Enum ReduceOperationType
        LargeButtons = 0
        SmallButtonsWithText = 1
        ButtonGroups = 2
        Gallery = 3
        CollapseGroup = 4
    End Enum

    Public Class ReduceOperation
        Public Property Behavior As ReduceOperationBehavior
        Public Property Group As RibbonPageGroup
        Public Property ItemLinkIndex As Integer
        Public Property ItemLinksCount As Integer
        Public Property Operation As ReduceOperationType
    End Class

    Public Class ReduceOperationCollection
        Inherits Collection(Of ReduceOperation)
    End Class

    Public Class RibbonPageChangingEventArgs
        Inherits CancelEventArgs

        Public Sub New(page As RibbonPage)
            Me.Page = page
        End Sub

        Public ReadOnly Property Page As RibbonPage
    End Class

    Public Delegate Sub RibbonPageChangingEventHandler(sender As Object, e As RibbonPageChangingEventArgs)

    Public Class RibbonPageGroupImageOptions
        Public Property Image As Image
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
    End Class

    ''' <summary>A captioned group of item links on a page.</summary>
    Public Class RibbonPageGroup
        Inherits Component

        Private _visible As Boolean = True
        Private _enabled As Boolean = True
        Private _text As String = ""
        Friend Page As RibbonPage

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf Changed)
            ImageOptions = New RibbonPageGroupImageOptions()
        End Sub

        Public Sub New(text As String)
            Me.New()
            _text = text
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property ImageOptions As RibbonPageGroupImageOptions
        Public Property Name As String = ""
        Public Property AllowTextClipping As Boolean = True
        ''' <summary>
        ''' Only stored in this stub; DevExpress draws a caption button on the group when this is
        ''' true.
        ''' </summary>
        Public Property ShowCaptionButton As Boolean = True
        ''' <summary>
        ''' Only stored; no group is ever collapsed here, whereas DevExpress collapses a group when
        ''' State is Collapsed, or under Auto when space runs out.
        ''' </summary>
        Public Property State As RibbonPageGroupState
        Public Property Tag As Object

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "") : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Changed()
            End Set
        End Property

        Private Sub Changed()
            If Page IsNot Nothing AndAlso Page.Ribbon IsNot Nothing Then Page.Ribbon.QueueRebuild()
        End Sub
    End Class

    ''' <summary>
    ''' Only insertion queues a rebuild in this stub; removing or replacing a group leaves the shown
    ''' ribbon as it was until some other change rebuilds it, unlike DevExpress, which updates the
    ''' ribbon at once.
    ''' </summary>
    Public Class RibbonPageGroupCollection
        Inherits DevExpress.Utils.RangeCollection(Of RibbonPageGroup)

        Private ReadOnly _page As RibbonPage

        Friend Sub New(page As RibbonPage)
            _page = page
        End Sub


        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPageGroup)
            item.Page = _page
            MyBase.InsertItem(index, item)
            If _page.Ribbon IsNot Nothing Then _page.Ribbon.QueueRebuild()
        End Sub
    End Class

    ''' <summary>A tab of the ribbon.</summary>
    Public Class RibbonPage
        Inherits Component

        Private _visible As Boolean = True
        Private _text As String = ""
        Friend Ribbon As RibbonControl

        Public Sub New()
            Groups = New RibbonPageGroupCollection(Me)
            ReduceOperations = New ReduceOperationCollection()
        End Sub

        Public Sub New(text As String)
            Me.New()
            _text = text
        End Sub

        Public ReadOnly Property Groups As RibbonPageGroupCollection
        ''' <summary>
        ''' Reduce operations are only stored; DevExpress applies them in order to shrink groups as
        ''' the ribbon narrows, but nothing in this stub reads them.
        ''' </summary>
        Public ReadOnly Property ReduceOperations As ReduceOperationCollection
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property ImageOptions As New RibbonPageGroupImageOptions()

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                If Ribbon IsNot Nothing Then Ribbon.QueueRebuild()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Ribbon IsNot Nothing Then Ribbon.QueueRebuild()
            End Set
        End Property
    End Class

    Public Class RibbonPageCollection
        Inherits DevExpress.Utils.RangeCollection(Of RibbonPage)

        Private ReadOnly _ribbon As Func(Of RibbonControl)

        Friend Sub New(ribbon As Func(Of RibbonControl))
            _ribbon = ribbon
        End Sub


        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPage)
            MyBase.InsertItem(index, item)
            Dim r = _ribbon()
            item.Ribbon = r
            If r IsNot Nothing Then r.QueueRebuild()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Ribbon = Nothing
            MyBase.RemoveItem(index)
            Dim r = _ribbon()
            If r IsNot Nothing Then r.QueueRebuild()
        End Sub
    End Class

    ''' <summary>A set of contextual pages; its pages show as tabs while it is visible.</summary>
    Public Class RibbonPageCategory
        Inherits Component

        Private _visible As Boolean = True
        Private _ribbon As RibbonControl

        Public Sub New()
            Pages = New RibbonPageCollection(Function() _ribbon)
        End Sub

        Public ReadOnly Property Pages As RibbonPageCollection
        Public Property Name As String = ""
        ''' <summary>
        ''' Text and Color are only stored; this stub shows a visible category's pages as ordinary
        ''' tabs after the ribbon's own, with none of the category caption or colour that DevExpress
        ''' draws above them.
        ''' </summary>
        Public Property Text As String = ""
        Public Property Color As Color
        Public Property Control As Object

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If _ribbon IsNot Nothing Then _ribbon.QueueRebuild()
            End Set
        End Property

        Friend Sub Attach(ribbon As RibbonControl)
            _ribbon = ribbon
            For Each p In Pages
                p.Ribbon = ribbon
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Adding a category queues a rebuild, but removing one does not, unlike DevExpress, where the
    ''' category's tabs disappear at once.
    ''' </summary>
    Public Class RibbonPageCategoryCollection
        Inherits DevExpress.Utils.RangeCollection(Of RibbonPageCategory)

        Private ReadOnly _ribbon As RibbonControl

        Friend Sub New(ribbon As RibbonControl)
            _ribbon = ribbon
        End Sub


        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPageCategory)
            MyBase.InsertItem(index, item)
            item.Attach(_ribbon)
            _ribbon.QueueRebuild()
        End Sub
    End Class

    ''' <summary>The ribbon's items; removing one also takes it off the pages and status bar.</summary>
    Public Class RibbonBarItems
        Inherits DevExpress.Utils.RangeCollection(Of BarItem)

        Private ReadOnly _ribbon As RibbonControl

        Friend Sub New(ribbon As RibbonControl)
            _ribbon = ribbon
        End Sub


        Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
            item.Removed = False
            MyBase.InsertItem(index, item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Removed = True
            For Each v In Me(index).Views
                v.Visible = False
            Next
            MyBase.RemoveItem(index)
            _ribbon.QueueRebuild()
        End Sub
    End Class

    ''' <summary>Page tabs over the selected page's groups; item controls raise the items' ItemClick.</summary>
    Public Class RibbonControl
        Inherits Panel
        Implements ISupportInitialize

        Private _selected As RibbonPage
        Private _viewInfo As RibbonViewInfo
        Private _rebuildQueued As Boolean
        Private _initializing As Boolean
        Private ReadOnly _tabs As FlowLayoutPanel
        Private ReadOnly _body As FlowLayoutPanel

        Public Event SelectedPageChanging As RibbonPageChangingEventHandler
        Public Event SelectedPageChanged As EventHandler

        ''' <summary>
        ''' Unlike DevExpress, which paints its tabs and groups itself from the skin, this stub
        ''' builds the ribbon from ordinary WinForms controls: toggle-style radio buttons in one
        ''' flow panel for the tabs, and bordered panels in another for the selected page's groups.
        ''' </summary>
        Public Sub New()
            Items = New RibbonBarItems(Me)
            Pages = New RibbonPageCollection(Function() Me)
            PageCategories = New RibbonPageCategoryCollection(Me)
            RepositoryItems = New RepositoryItemCollection()
            ExpandCollapseItem = New BarButtonItem With {.Visibility = BarItemVisibility.Never}
            ApplicationButtonImageOptions = New BarItemImageOptions()
            Dock = DockStyle.Top
            ' The height stays fixed at 128 pixels here; DevExpress computes the ribbon's height
            ' from its style and contents.
            Height = 128
            BackColor = SystemColors.Control
            _body = New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True, .BackColor = SystemColors.ControlLightLight}
            _tabs = New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 26, .WrapContents = False}
            Controls.Add(_body)
            Controls.Add(_tabs)
        End Sub

        Public ReadOnly Property Items As RibbonBarItems
        Public ReadOnly Property Pages As RibbonPageCollection
        Public ReadOnly Property PageCategories As RibbonPageCategoryCollection
        Public ReadOnly Property RepositoryItems As RepositoryItemCollection
        Public ReadOnly Property ExpandCollapseItem As BarItem
        Public ReadOnly Property ApplicationButtonImageOptions As BarItemImageOptions
        Public Property MaxItemId As Integer
        ''' <summary>
        ''' RibbonStyle and the Show options below are only stored. Every style looks the same in
        ''' this stub, and Rebuild adds no application button, expand/collapse button, toolbar
        ''' customize item or quick access toolbar.
        ''' </summary>
        Public Property RibbonStyle As RibbonControlStyle
        Public Property ShowExpandCollapseButton As DefaultBoolean
        Public Property ShowApplicationButton As DefaultBoolean
        Public Property ShowPageHeadersMode As Integer
        Public Property ShowToolbarCustomizeItem As Boolean
        Public Property ShowQatLocationSelector As Boolean
        Public Property ApplicationButtonText As String = ""
        Public Property ApplicationButtonDropDownControl As Object
        Public Property StatusBar As RibbonStatusBar
        Public Property Controller As BarAndDockingController
        Public Property MdiMergeStyle As Integer
        ''' <summary>
        ''' Only stored; clicking a tab here only selects its page and never minimizes the ribbon,
        ''' whatever this is set to.
        ''' </summary>
        Public Property AllowMinimizeRibbon As Boolean = True
        Public Property OptionsTouch As Object

        ''' <summary>The layout information of the ribbon; subclasses may supply their own.</summary>
        Public ReadOnly Property ViewInfo As RibbonViewInfo
            Get
                If _viewInfo Is Nothing Then _viewInfo = CreateViewInfo()
                Return _viewInfo
            End Get
        End Property

        Protected Overridable Function CreateViewInfo() As RibbonViewInfo
            Return New RibbonViewInfo(Me)
        End Function

        ''' <summary>All pages that can show: the ribbon's own and those of visible categories.</summary>
        Private Function ShownPages() As List(Of RibbonPage)
            Dim list = Pages.Where(Function(p) p.Visible).ToList()
            For Each c In PageCategories
                If c.Visible Then list.AddRange(c.Pages.Where(Function(p) p.Visible))
            Next
            Return list
        End Function

        Public Property SelectedPage As RibbonPage
            Get
                If _selected Is Nothing Then _selected = ShownPages().FirstOrDefault()
                Return _selected
            End Get
            Set(value As RibbonPage)
                If value Is _selected Then Return
                Dim e As New RibbonPageChangingEventArgs(value)
                RaiseEvent SelectedPageChanging(Me, e)
                If e.Cancel Then Return
                _selected = value
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
                QueueRebuild()
            End Set
        End Property

        Friend Sub QueueRebuild()
            If _initializing Then Return
            If Not IsHandleCreated Then Return
            If _rebuildQueued Then Return
            _rebuildQueued = True
            BeginInvoke(New MethodInvoker(Sub()
                                              _rebuildQueued = False
                                              Rebuild()
                                          End Sub))
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Rebuild()
        End Sub

        ''' <summary>Recreates the tab strip and the selected page's groups.</summary>
        Friend Sub Rebuild()
            Dim shown = ShownPages()
            If _selected IsNot Nothing AndAlso Not shown.Contains(_selected) Then _selected = Nothing
            Dim current = SelectedPage
            SuspendLayout()
            For Each c As Control In _tabs.Controls.Cast(Of Control)().ToList()
                c.Dispose()
            Next
            For Each c As Control In _body.Controls.Cast(Of Control)().ToList()
                c.Dispose()
            Next
            For Each p In shown
                Dim page = p
                Dim tab As New RadioButton With {.Appearance = Appearance.Button, .AutoSize = True, .Text = p.Text, .Checked = p Is current,
                                                 .FlatStyle = FlatStyle.Flat, .Margin = New Padding(1, 2, 1, 0), .Name = "tab" & p.Name}
                tab.FlatAppearance.BorderSize = 0
                tab.FlatAppearance.CheckedBackColor = _body.BackColor
                AddHandler tab.Click, Sub(s, e)
                                          SelectedPage = page
                                          If SelectedPage IsNot page Then tab.Checked = False
                                      End Sub
                _tabs.Controls.Add(tab)
            Next
            If current IsNot Nothing Then
                For Each g In current.Groups
                    If g.Visible AndAlso g.ItemLinks.Any(Function(l) l.Item IsNot Nothing AndAlso Not l.Item.Unsupported) Then _body.Controls.Add(MakeGroup(g))
                Next
            End If
            ResumeLayout()
        End Sub

        Private Function MakeGroup(g As RibbonPageGroup) As Control
            ' Items over the caption, stacked by a flow panel: Mono collapses an AutoSize panel around docked children.
            Dim box As New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Margin = New Padding(2), .Enabled = g.Enabled,
                                                 .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BorderStyle = BorderStyle.FixedSingle, .Name = "group" & g.Name}
            Dim caption As New Label With {.Text = g.Text, .Anchor = AnchorStyles.Left Or AnchorStyles.Right, .Margin = Padding.Empty, .TextAlign = ContentAlignment.MiddleCenter, .Height = 16, .ForeColor = SystemColors.GrayText}
            Dim flow As New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .WrapContents = False, .Margin = Padding.Empty,
                                                  .MinimumSize = New Size(60, 76)}
            For Each link In g.ItemLinks
                If link.Item Is Nothing OrElse link.Item.Removed Then Continue For
                If link.BeginGroup AndAlso flow.Controls.Count > 0 Then flow.Controls.Add(New Label With {.Width = 1, .Height = 70, .BorderStyle = BorderStyle.Fixed3D, .Margin = New Padding(2)})
                flow.Controls.Add(link.Item.CreateView(link, Not link.Item.RibbonStyle.HasFlag(RibbonItemStyles.SmallWithoutText)))
            Next
            box.Controls.Add(flow)
            box.Controls.Add(caption)
            Return box
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            If IsHandleCreated Then Rebuild()
        End Sub
    End Class

    ''' <summary>A strip of item links at the bottom of a ribbon form.</summary>
    Public Class RibbonStatusBar
        Inherits Panel

        Private ReadOnly _left As FlowLayoutPanel
        Private ReadOnly _right As FlowLayoutPanel

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf Rebuild)
            Dock = DockStyle.Bottom
            Height = 24
            _right = New FlowLayoutPanel With {.Dock = DockStyle.Right, .AutoSize = True, .WrapContents = False}
            _left = New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
            Controls.Add(_left)
            Controls.Add(_right)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Ribbon As RibbonControl

        Private Sub Rebuild()
            _left.Controls.Clear()
            _right.Controls.Clear()
            For Each l In ItemLinks
                If l.Item Is Nothing Then Continue For
                Dim target = If(l.Item.Alignment = BarItemLinkAlignment.Right OrElse l.Item.Alignment = BarItemLinkAlignment.Far, _right, _left)
                target.Controls.Add(l.Item.CreateView(l, False))
            Next
        End Sub
    End Class

    ''' <summary>A form with a ribbon at the top and a status bar at the bottom, in the default skin's colours.</summary>
    Public Class RibbonForm
        Inherits Form

        ''' <summary>
        ''' Ribbon and StatusBar are only stored; setting them adds nothing to the form's Controls,
        ''' and the ribbon is never merged into the title bar as DevExpress does.
        ''' </summary>
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
        Public Property AllowFormGlass As DefaultBoolean
        ''' <summary>
        ''' Only stored; Hidden does not hide the ribbon in this stub, unlike DevExpress.
        ''' </summary>
        Public Property RibbonVisibility As RibbonVisibility
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()

        Protected Overrides Sub OnLoad(e As EventArgs)
            If DevExpress.LookAndFeel.UserLookAndFeel.Skinned Then DevExpress.LookAndFeel.UserLookAndFeel.ApplySkin(Me)
            MyBase.OnLoad(e)
        End Sub
    End Class

    ''' <summary>A panel of a backstage view.</summary>
    Public Class BackstageViewClientControl
        Inherits Panel
    End Class

    Public Class GalleryItemImageOptions
        Public Property Image As Image
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property HoverImage As Image
    End Class

    Public Class GalleryItem
        Public Sub New()
            ImageOptions = New GalleryItemImageOptions()
        End Sub

        Public ReadOnly Property ImageOptions As GalleryItemImageOptions
        Public Property Caption As String = ""
        Public Property Hint As String = ""
        Public Property Description As String = ""
        Public Property Checked As Boolean
        Public Property Tag As Object
        Public Property Value As Object

        Public Overrides Function ToString() As String
            Return Caption
        End Function
    End Class

    Public Class GalleryItemCollection
        Inherits DevExpress.Utils.RangeCollection(Of GalleryItem)

    End Class

    Public Class GalleryItemGroup
        Public Sub New()
            Items = New GalleryItemCollection()
        End Sub

        Public ReadOnly Property Items As GalleryItemCollection
        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
        Public Property Tag As Object
    End Class

    Public Class GalleryItemGroupCollection
        Inherits DevExpress.Utils.RangeCollection(Of GalleryItemGroup)

    End Class

    ''' <summary>The items of a gallery bar item.</summary>
    Public Class InRibbonGallery
        Public Sub New()
            Groups = New GalleryItemGroupCollection()
        End Sub

        Friend Event ItemClick As Action(Of Object, GalleryItem)

        Public ReadOnly Property Groups As GalleryItemGroupCollection
        Public Property AllowHoverImages As Boolean
        Public Property ColumnCount As Integer
        Public Property RowCount As Integer
        Public Property FixedHoverImageSize As Boolean
        Public Property ImageSize As Size
        Public Property ItemCheckMode As Gallery.ItemCheckMode
        Public Property ItemImageLayout As DevExpress.Utils.Drawing.ImageLayoutMode
        Public Property ItemImageLocation As DevExpress.Utils.Locations
        Public Property ItemImagePadding As DevExpress.Skins.SkinPaddingEdges
        Public Property ScaleImages As DefaultBoolean
        Public Property ShowItemText As Boolean

        Friend Sub OnItemClick(item As GalleryItem)
            RaiseEvent ItemClick(Me, item)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon.Gallery

    Public Enum ItemCheckMode
        None = 0
        SingleCheck = 1
        SingleRadio = 2
        Multiple = 3
    End Enum

End Namespace

Namespace DevExpress.XtraBars.Ribbon.ViewInfo

    ''' <summary>Layout information of a ribbon; a subclass may be returned from RibbonControl.CreateViewInfo.</summary>
    Public Class RibbonViewInfo
        Public Sub New(ribbon As RibbonControl)
            Me.Ribbon = ribbon
        End Sub

        ''' <summary>
        ''' The stub's view info holds only its ribbon; DevExpress's RibbonViewInfo also carries the
        ''' computed bounds of tabs, groups and items.
        ''' </summary>
        Public ReadOnly Property Ribbon As RibbonControl
    End Class

End Namespace
