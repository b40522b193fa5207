' Stand-in for DevExpress XtraForm, LabelControl, SimpleButton, PanelControl, GroupControl and splitters on WinForms controls.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode
        [Default] = 0
        None = 1
        Horizontal = 2
        Vertical = 3
    End Enum

    ''' <summary>A plain WinForms Form in the default skin's colours.</summary>
    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()

        Protected Overrides Sub OnLoad(e As EventArgs)
            If UserLookAndFeel.Skinned Then UserLookAndFeel.ApplySkin(Me)
            MyBase.OnLoad(e)
        End Sub
    End Class

    ''' <summary>A Label that sizes itself to its text unless AutoSizeMode says otherwise.</summary>
    Public Class LabelControl
        Inherits Label

        Private _autoSizeMode As LabelAutoSizeMode

        Public Sub New()
            Appearance = New AppearanceObject()
            AddHandler Appearance.Changed, Sub(s, e) ApplyAppearance()
            AutoSize = True
            FollowBindingSources(Me)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject

        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                _autoSizeMode = value
                ' Vertical only turns AutoSize off here, so the label keeps its set size, whereas
                ' DevExpress wraps the text and grows its height to fit.
                AutoSize = (value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal)
            End Set
        End Property

        Private Sub ApplyAppearance()
            Appearance.ApplyTo(Me)
            TextAlign = Appearance.TextOptions.ToContentAlignment(ContentAlignment.TopLeft)
        End Sub
    End Class

    Public Class SimpleButtonImageOptions
        Private ReadOnly _owner As ButtonBase

        Friend Sub New(owner As ButtonBase)
            _owner = owner
        End Sub

        Public Property Image As Image
            Get
                Return _owner.Image
            End Get
            Set(value As Image)
                _owner.Image = value
                If value IsNot Nothing Then
                    _owner.ImageAlign = ContentAlignment.MiddleLeft
                    _owner.TextImageRelation = TextImageRelation.ImageBeforeText
                End If
            End Set
        End Property

        ''' <summary>
        ''' Location is only stored and nothing here reads it, so unlike DevExpress it never moves
        ''' the image; an image set through Image always sits left of the text.
        ''' </summary>
        Public Property Location As Object
    End Class

    ''' <summary>A WinForms Button.</summary>
    Public Class SimpleButton
        Inherits Button

        Public Sub New()
            Appearance = New AppearanceObject()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            ImageOptions = New SimpleButtonImageOptions(Me)
            FollowBindingSources(Me)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions
        ''' <summary>
        ''' ToolTip is only stored; nothing here shows it on hover as DevExpress does.
        ''' </summary>
        Public Property ToolTip As String = ""
    End Class

    ''' <summary>A Panel with a DevExpress-style border setting.</summary>
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Private _border As BorderStyles

        Public Sub New()
            Appearance = New AppearanceObject()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel()

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A GroupBox: a captioned panel.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub New()
            Appearance = New AppearanceObject()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
        ''' <summary>
        ''' AppearanceCaption is never applied to the control, so changing it leaves the caption's
        ''' look unchanged, unlike DevExpress.
        ''' </summary>
        Public ReadOnly Property AppearanceCaption As New AppearanceObject()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A SplitContainer; Horizontal = False stacks the panels.</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                ' A value that SplitContainer refuses with an InvalidOperationException or
                ' ArgumentException is dropped here, so the splitter stays where it was and the
                ' caller sees no error.
                Try
                    SplitterDistance = value
                Catch ex As InvalidOperationException
                Catch ex As ArgumentException
                End Try
            End Set
        End Property
    End Class

    ''' <summary>A WinForms Splitter.</summary>
    Public Class SplitterControl
        Inherits Splitter
    End Class

    ''' <summary>
    ''' Mono finds a binding's "(property)Changed" event by exact case, so a binding on "text" or
    ''' "checked" never writes back on change as it does on .NET; the editors write such bindings
    ''' back themselves.
    ''' </summary>
    Friend Module BindingWriteBack
        Friend Sub WriteBindingsBack(control As Control, propertyName As String)
            For Each b As Binding In control.DataBindings
                If b.DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged AndAlso b.PropertyName <> propertyName AndAlso
                   String.Equals(b.PropertyName, propertyName, StringComparison.OrdinalIgnoreCase) Then b.WriteValue()
            Next
        End Sub

        ''' <summary>Mono's bindings don't follow their source's PropertyChanged either: the editors read such a binding again.</summary>
        Friend Sub FollowBindingSources(control As Control)
            AddHandler control.DataBindings.CollectionChanged,
                Sub(s, e)
                    Dim b = TryCast(e.Element, Binding)
                    Dim source = TryCast(If(b Is Nothing, Nothing, b.DataSource), INotifyPropertyChanged)
                    If e.Action <> CollectionChangeAction.Add OrElse source Is Nothing Then Return
                    AddHandler source.PropertyChanged, Sub(o, p)
                                                           If p.PropertyName = b.BindingMemberInfo.BindingField AndAlso b.Control Is control Then b.ReadValue()
                                                       End Sub
                End Sub
        End Sub
    End Module

End Namespace
