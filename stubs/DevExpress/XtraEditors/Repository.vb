' Stand-in for DevExpress.XtraEditors.Repository: editor settings shared by editors, grid columns and bar items.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Base of all editor settings. Raises Changed when a setting the editor shows is changed.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private _readOnly As Boolean

        Friend Event Changed As EventHandler
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler

        Public Sub New()
            Appearance = New AppearanceObject()
            AddHandler Appearance.Changed, Sub(s, e) OnChanged()
        End Sub

        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public ReadOnly Property Appearance As AppearanceObject

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnChanged()
            End Set
        End Property

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseEditValueChanged(sender As Object)
            RaiseEvent EditValueChanged(sender, EventArgs.Empty)
        End Sub

        Friend Sub RaiseEditValueChanging(sender As Object, e As ChangingEventArgs)
            RaiseEvent EditValueChanging(sender, e)
        End Sub

        ''' <summary>Creates an editor control that uses these settings (bar edit items).</summary>
        Friend Overridable Function CreateEditor() As Control
            ' Picture and radio group settings do not override this, so they get an empty
            ' TextEdit, whereas DevExpress creates a PictureEdit or RadioGroup.
            Return New TextEdit()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemCollection
        Inherits DevExpress.Utils.RangeCollection(Of RepositoryItem)

    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private _passwordChar As Char = ChrW(0)
        Private _useSystemPasswordChar As Boolean

        Public Sub New()
            Mask = New MaskProperties()
            DisplayFormat = New FormatInfo()
            EditFormat = New FormatInfo()
        End Sub

        Public ReadOnly Property Mask As MaskProperties
        Public ReadOnly Property DisplayFormat As FormatInfo
        Public ReadOnly Property EditFormat As FormatInfo
        Public Property NullText As String = ""
        Public Property MaxLength As Integer

        Public Property PasswordChar As Char
            Get
                Return _passwordChar
            End Get
            Set(value As Char)
                _passwordChar = value : OnChanged()
            End Set
        End Property

        Public Property UseSystemPasswordChar As Boolean
            Get
                Return _useSystemPasswordChar
            End Get
            Set(value As Boolean)
                _useSystemPasswordChar = value : OnChanged()
            End Set
        End Property

        Friend Overrides Function CreateEditor() As Control
            ' Button, hyperlink, time and popup container settings inherit this and get a plain
            ' TextEdit, so no editor buttons or popup appear. DevExpress creates a ButtonEdit,
            ' HyperLinkEdit, TimeEdit or PopupContainerEdit instead.
            Return New TextEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Private _scrollBars As ScrollBars = ScrollBars.Vertical
        Private _wordWrap As Boolean = True

        Public Property ScrollBars As ScrollBars
            Get
                Return _scrollBars
            End Get
            Set(value As ScrollBars)
                _scrollBars = value : OnChanged()
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return _wordWrap
            End Get
            Set(value As Boolean)
                _wordWrap = value : OnChanged()
            End Set
        End Property

        Friend Overrides Function CreateEditor() As Control
            Return New MemoEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Private _style As TextEditStyles

        Public Sub New()
            Buttons = New EditorButtonCollection()
        End Sub

        Public ReadOnly Property Buttons As EditorButtonCollection

        Public Property TextEditStyle As TextEditStyles
            Get
                Return _style
            End Get
            Set(value As TextEditStyles)
                _style = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit

        Public Property SingleClick As Boolean
        Public Property StartKey As DevExpress.Utils.KeyShortcut
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit

        Public Sub New()
            Items = New ComboBoxItemCollection()
            AddHandler Items.Changed, Sub(s, e) OnChanged()
        End Sub

        Public ReadOnly Property Items As ComboBoxItemCollection

        Friend Overrides Function CreateEditor() As Control
            Return New ComboBoxEdit(Me)
        End Function
    End Class

    ''' <summary>
    ''' Font settings get a ComboBoxEdit with an empty list here, while the DevExpress font editor
    ''' lists the installed fonts.
    ''' </summary>
    Public Class RepositoryItemFontEdit
        Inherits RepositoryItemComboBox
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit

        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""

        Public Sub New()
            Columns = New LookUpColumnInfoCollection()
        End Sub

        Public ReadOnly Property Columns As LookUpColumnInfoCollection
        Public Property ShowHeader As Boolean = True
        Public Property ShowFooter As Boolean = True
        Public Property DropDownRows As Integer = 7

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value : OnChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "") : OnChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "") : OnChanged()
            End Set
        End Property

        ''' <summary>Makes one column per field of the data source.</summary>
        Public Sub PopulateColumns()
            Columns.Clear()
            For Each p As PropertyDescriptor In ListHelper.GetItemProperties(_dataSource)
                Columns.Add(New LookUpColumnInfo(p.Name, p.DisplayName))
            Next
        End Sub

        Friend Overrides Function CreateEditor() As Control
            Return New LookUpEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit

        Public Sub New()
            CalendarTimeProperties = New RepositoryItemTimeEdit()
        End Sub

        Public ReadOnly Property CalendarTimeProperties As RepositoryItemTimeEdit

        Friend Overrides Function CreateEditor() As Control
            Return New DateEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        Private _min As Decimal
        Private _max As Decimal
        Private _isFloat As Boolean = True

        Public Property MinValue As Decimal
            Get
                Return _min
            End Get
            Set(value As Decimal)
                _min = value : OnChanged()
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return _max
            End Get
            Set(value As Decimal)
                _max = value : OnChanged()
            End Set
        End Property

        Public Property IsFloatValue As Boolean
            Get
                Return _isFloat
            End Get
            Set(value As Boolean)
                _isFloat = value : OnChanged()
            End Set
        End Property

        Friend Overrides Function CreateEditor() As Control
            Return New SpinEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemButtonEdit

        Public Property PopupControl As PopupContainerControl
    End Class

    Public Class CheckEditImageOptions
        Public Property ImageChecked As Image
        Public Property ImageUnchecked As Image
        Public Property ImageGrayed As Image
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private _caption As String = ""

        Public Event CheckedChanged As EventHandler

        Public Sub New()
            ImageOptions = New CheckEditImageOptions()
        End Sub

        Public ReadOnly Property ImageOptions As CheckEditImageOptions
        Public Property CheckStyle As CheckStyles
        Public Property NullStyle As StyleIndeterminate
        Public Property ValueGrayed As Object
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : OnChanged()
            End Set
        End Property

        Friend Sub RaiseCheckedChanged(sender As Object)
            RaiseEvent CheckedChanged(sender, EventArgs.Empty)
        End Sub

        Friend Overrides Function CreateEditor() As Control
            Return New CheckEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemToggleSwitch
        Inherits RepositoryItemCheckEdit
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Private _border As BorderStyles
        Private _sizeMode As PictureSizeMode

        Public Property ZoomAccelerationFactor As Double = 1
        Public Property ShowMenu As Boolean = True
        Public Property NullText As String = ""

        Public Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value : OnChanged()
            End Set
        End Property

        Public Property SizeMode As PictureSizeMode
            Get
                Return _sizeMode
            End Get
            Set(value As PictureSizeMode)
                _sizeMode = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Public Sub New()
            Items = New RadioGroupItemCollection()
            AddHandler Items.Changed, Sub(s, e) OnChanged()
        End Sub

        Public ReadOnly Property Items As RadioGroupItemCollection
        ''' <summary>
        ''' Changing Columns raises no Changed, so a RadioGroup lays out its buttons again only when
        ''' the items change or it is resized. In DevExpress, a new column count takes effect at
        ''' once.
        ''' </summary>
        Public Property Columns As Integer
    End Class

End Namespace
