' Stand-in for the DevExpress.Utils appearance types: plain settings that controls apply to themselves.
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum

    Public Enum FormatType
        None = 0
        Numeric = 1
        DateTime = 2
        Custom = 3
    End Enum

    ''' <summary>A display format: FormatType plus a .NET format string.</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType = FormatType.None
        Public Property FormatString As String = ""

        Friend Function Format(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If FormatType <> FormatType.None AndAlso Not String.IsNullOrEmpty(FormatString) AndAlso TypeOf value Is IFormattable Then
                Dim fs = FormatString
                If fs.Contains("{") Then Return String.Format(fs, value)
                Return DirectCast(value, IFormattable).ToString(fs, Nothing)
            End If
            Return value.ToString()
        End Function
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseImage As Boolean
    End Class

    Public Class TextOptions
        Private ReadOnly _owner As AppearanceObject
        Private _h As HorzAlignment
        Private _v As VertAlignment
        Private _w As WordWrap

        Friend Sub New(owner As AppearanceObject)
            _owner = owner
        End Sub

        Public Property HAlignment As HorzAlignment
            Get
                Return _h
            End Get
            Set(value As HorzAlignment)
                _h = value : _owner.OnChanged()
            End Set
        End Property

        Public Property VAlignment As VertAlignment
            Get
                Return _v
            End Get
            Set(value As VertAlignment)
                _v = value : _owner.OnChanged()
            End Set
        End Property

        Public Property WordWrap As WordWrap
            Get
                Return _w
            End Get
            Set(value As WordWrap)
                _w = value : _owner.OnChanged()
            End Set
        End Property

        Public Property Trimming As StringTrimming

        ''' <summary>The content alignment matching HAlignment/VAlignment.</summary>
        Friend Function ToContentAlignment(fallback As ContentAlignment) As ContentAlignment
            If _h = HorzAlignment.Default AndAlso _v = VertAlignment.Default Then Return fallback
            Dim col = If(_h = HorzAlignment.Center, 1, If(_h = HorzAlignment.Far, 2, 0))
            Dim row = If(_v = VertAlignment.Top, 0, If(_v = VertAlignment.Bottom, 2, 1))
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function
    End Class

    ''' <summary>Colours, font and text options; raises Changed so the owning control can apply them.</summary>
    Public Class AppearanceObject
        Private _back As Color = Color.Empty
        Private _back2 As Color = Color.Empty
        Private _fore As Color = Color.Empty
        Private _border As Color = Color.Empty
        Private _font As Font

        Public Event Changed As EventHandler

        Public Sub New()
            Options = New AppearanceOptions()
            TextOptions = New TextOptions(Me)
        End Sub

        Public ReadOnly Property Options As AppearanceOptions
        Public ReadOnly Property TextOptions As TextOptions

        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : OnChanged()
            End Set
        End Property

        Public Property BackColor2 As Color
            Get
                Return _back2
            End Get
            Set(value As Color)
                _back2 = value : OnChanged()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : OnChanged()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _border
            End Get
            Set(value As Color)
                _border = value : OnChanged()
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value : OnChanged()
            End Set
        End Property

        Public Property Image As Image

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Applies the set colours and font to a control.</summary>
        Friend Sub ApplyTo(c As Control)
            ' Only whether a colour or font was set is checked. Options.UseBackColor, UseForeColor
            ' and UseFont are neither set by the setters nor read here. In DevExpress, setting a
            ' colour or font turns its Use flag on, and clearing that flag makes controls ignore
            ' the value.
            If Not _back.IsEmpty Then c.BackColor = _back
            If Not _fore.IsEmpty Then c.ForeColor = _fore
            If _font IsNot Nothing Then c.Font = _font
        End Sub
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
        Office2003 = 3
        Skin = 4
    End Enum

    ''' <summary>Skin settings. The default look-and-feel's skin colours the open forms and those loaded later: its
    ''' background, its editors' background and its text; the default skin gives the system colours back.</summary>
    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
        Public Property SkinName As String = ""

        ''' <summary>Background, editor background and text of each skin the skin gallery offers but the default.</summary>
        Private Shared ReadOnly SkinColors As New Dictionary(Of String, Color()) From {
            {"Office 2019 Colorful", {Color.FromArgb(222, 232, 246), Color.FromArgb(255, 255, 255), Color.FromArgb(0, 0, 0)}},
            {"Office 2019 Black", {Color.FromArgb(45, 45, 48), Color.FromArgb(70, 70, 74), Color.FromArgb(240, 240, 240)}},
            {"The Bezier", {Color.FromArgb(234, 228, 244), Color.FromArgb(255, 255, 255), Color.FromArgb(0, 0, 0)}},
            {"Basic", {Color.FromArgb(248, 248, 248), Color.FromArgb(255, 255, 255), Color.FromArgb(0, 0, 0)}}}

        Public Sub SetSkinStyle(skinName As String)
            Me.SkinName = skinName
            If Me IsNot _default Then Return
            ' Only the back and fore colours of open forms and their child controls change, and
            ' only to this table's three colours. DevExpress paints skinned controls from the
            ' skin's own images and colours, so everything else a real skin restyles stays
            ' unchanged here.
            For Each f As Form In Application.OpenForms
                ApplySkin(f)
            Next
        End Sub

        Friend Shared ReadOnly Property Skinned As Boolean
            Get
                Return SkinColors.ContainsKey(_default.SkinName)
            End Get
        End Property

        ''' <summary>Colours a control and those inside it with the default skin; colours the program chose stay.</summary>
        Friend Shared Sub ApplySkin(c As Control)
            Dim colors As Color() = Nothing
            If Not SkinColors.TryGetValue(_default.SkinName, colors) Then colors = {SystemColors.Control, SystemColors.Window, SystemColors.ControlText}
            Dim ours = Function(x As Color) x.IsSystemColor OrElse SkinColors.Values.Any(Function(s) s.Contains(x))
            If ours(c.BackColor) Then c.BackColor = If(TypeOf c Is TextBoxBase OrElse TypeOf c Is ListControl, colors(1), colors(0))
            If ours(c.ForeColor) Then c.ForeColor = colors(2)
            For Each child As Control In c.Controls
                ApplySkin(child)
            Next
        End Sub

        Private Shared ReadOnly _default As New UserLookAndFeel()
        Public Shared ReadOnly Property [Default] As UserLookAndFeel
            Get
                Return _default
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.Data

    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum SummaryItemType
        Sum = 0
        Min = 1
        Max = 2
        Count = 3
        Average = 4
        Custom = 5
        None = 6
    End Enum

    Public Enum UnboundColumnType
        Bound = 0
        [Integer] = 1
        [Decimal] = 2
        DateTime = 3
        [String] = 4
        [Boolean] = 5
        [Object] = 6
    End Enum

End Namespace
