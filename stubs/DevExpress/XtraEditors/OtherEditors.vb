' Stand-in for DevExpress CheckEdit, SpinEdit, DateEdit, RadioGroup and PictureEdit on the matching WinForms controls.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>A CheckBox; Properties.Caption is its text, EditValue its checked state.</summary>
    Public Class CheckEdit
        Inherits CheckBox
        Implements ISupportInitialize

        Private ReadOnly _props As RepositoryItemCheckEdit

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Me.New(New RepositoryItemCheckEdit())
        End Sub

        Friend Sub New(properties As RepositoryItemCheckEdit)
            _props = properties
            FollowBindingSources(Me)
            AddHandler _props.Changed, Sub(s, e) ApplyProperties()
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return _props
            End Get
        End Property

        Public Property MenuManager As Object

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                ' EditValue here is always the Boolean Checked state, and the setter converts any
                ' non-null value with Convert.ToBoolean, ignoring Properties.ValueChecked,
                ' ValueUnchecked and ValueGrayed. In DevExpress, EditValue returns and accepts
                ' those mapped values.
                Return Checked
            End Get
            Set(value As Object)
                Checked = value IsNot Nothing AndAlso Not TypeOf value Is DBNull AndAlso Convert.ToBoolean(value)
            End Set
        End Property

        Private Sub ApplyProperties()
            If _props.Caption <> "" Then Text = _props.Caption
            _props.Appearance.ApplyTo(Me)
            AutoCheck = Not _props.ReadOnly
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            WriteBindingsBack(Me, "Checked")
            _props.RaiseCheckedChanged(Me)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            _props.RaiseEditValueChanged(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A NumericUpDown; no limits unless Properties.MinValue/MaxValue are set.</summary>
    Public Class SpinEdit
        Inherits NumericUpDown

        Private ReadOnly _props As RepositoryItemSpinEdit

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Me.New(New RepositoryItemSpinEdit())
        End Sub

        Friend Sub New(properties As RepositoryItemSpinEdit)
            _props = properties
            Minimum = Decimal.MinValue
            Maximum = Decimal.MaxValue
            AddHandler _props.Changed, Sub(s, e) ApplyProperties()
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return _props
            End Get
        End Property

        Public Property MenuManager As Object

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                ' A null or DBNull value becomes 0 here, so EditValue never returns null. A
                ' DevExpress SpinEdit can hold a null EditValue and show an empty box.
                Value = If(v Is Nothing OrElse TypeOf v Is DBNull, 0D, Convert.ToDecimal(v))
            End Set
        End Property

        Private Sub ApplyProperties()
            If _props.MinValue <> 0D OrElse _props.MaxValue <> 0D Then
                Minimum = _props.MinValue
                Maximum = Math.Max(_props.MinValue, _props.MaxValue)
            End If
            ' Two decimal places are fixed here whenever IsFloatValue is set, which the DevExpress
            ' editor does not do.
            DecimalPlaces = If(_props.IsFloatValue, 2, 0)
            [ReadOnly] = _props.ReadOnly
            _props.Appearance.ApplyTo(Me)
        End Sub

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            _props.RaiseEditValueChanged(Me)
        End Sub
    End Class

    ''' <summary>A DateTimePicker; EditValue is Nothing until a date is set or picked.</summary>
    Public Class DateEdit
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private ReadOnly _props As RepositoryItemDateEdit
        Private _editValue As Object
        Private _updating As Boolean

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Me.New(New RepositoryItemDateEdit())
        End Sub

        Friend Sub New(properties As RepositoryItemDateEdit)
            _props = properties
            ' The DateTimePicker always shows a date, so while EditValue is Nothing this box still
            ' shows one, unlike a DevExpress DateEdit, which shows an empty editor for a null
            ' EditValue. Properties settings are never applied here, since this constructor does
            ' not handle Changed.
            Format = DateTimePickerFormat.Short
        End Sub

        Public ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return _props
            End Get
        End Property

        Public Property MenuManager As Object

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(v As Object)
                If Object.Equals(v, _editValue) Then Return
                _editValue = If(TypeOf v Is DBNull, Nothing, v)
                If TypeOf _editValue Is Date Then
                    _updating = True
                    Try
                        Dim d = DirectCast(_editValue, Date)
                        If d >= MinDate AndAlso d <= MaxDate Then Value = d
                    Finally
                        _updating = False
                    End Try
                End If
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                _props.RaiseEditValueChanged(Me)
            End Set
        End Property

        Public Property DateTime As Date
            Get
                Return If(TypeOf _editValue Is Date, DirectCast(_editValue, Date), Date.MinValue)
            End Get
            Set(v As Date)
                EditValue = v
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            If _updating Then Return
            _editValue = Value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            _props.RaiseEditValueChanged(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Radio buttons made from Properties.Items; EditValue is the value of the checked item.</summary>
    Public Class RadioGroup
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _props As RepositoryItemRadioGroup
        Private ReadOnly _buttons As New List(Of RadioButton)
        Private _selectedIndex As Integer = -1
        Private _pendingValue As Object
        Private _building As Boolean

        Public Event SelectedIndexChanged As EventHandler
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _props = New RepositoryItemRadioGroup()
            AddHandler _props.Changed, Sub(s, e) Build()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return _props
            End Get
        End Property

        Public Property MenuManager As Object

        Public Property SelectedIndex As Integer
            Get
                Return _selectedIndex
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= _props.Items.Count Then value = -1
                If value = _selectedIndex Then Return
                _selectedIndex = value
                _building = True
                Try
                    For i = 0 To _buttons.Count - 1
                        _buttons(i).Checked = (i = value)
                    Next
                Finally
                    _building = False
                End Try
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                _props.RaiseEditValueChanged(Me)
            End Set
        End Property

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                If _selectedIndex >= 0 Then Return _props.Items(_selectedIndex).Value
                Return _pendingValue
            End Get
            Set(value As Object)
                _pendingValue = value
                SelectedIndex = IndexOfValue(value)
            End Set
        End Property

        Private Function IndexOfValue(value As Object) As Integer
            For i = 0 To _props.Items.Count - 1
                If ListHelper.ValuesEqual(_props.Items(i).Value, value) Then Return i
            Next
            Return -1
        End Function

        Private Sub Build()
            _building = True
            Try
                SuspendLayout()
                For Each b In _buttons
                    Controls.Remove(b)
                    b.Dispose()
                Next
                _buttons.Clear()
                For Each item In _props.Items
                    Dim b As New RadioButton With {.Text = item.Description, .AutoSize = False, .Enabled = item.Enabled}
                    AddHandler b.CheckedChanged, AddressOf ButtonChanged
                    _buttons.Add(b)
                    Controls.Add(b)
                Next
                LayoutButtons()
                ResumeLayout()
                If _selectedIndex >= _buttons.Count OrElse _selectedIndex < 0 Then _selectedIndex = IndexOfValue(_pendingValue)
                For i = 0 To _buttons.Count - 1
                    _buttons(i).Checked = (i = _selectedIndex)
                Next
            Finally
                _building = False
            End Try
        End Sub

        Private Sub LayoutButtons()
            Dim n = _buttons.Count
            If n = 0 Then Return
            Dim cols = If(_props.Columns > 0, _props.Columns, If(ClientSize.Height >= n * 22, 1, n))
            Dim rows = CInt(Math.Ceiling(n / cols))
            Dim w = Math.Max(20, (ClientSize.Width - 4) \ cols)
            Dim h = Math.Max(18, (ClientSize.Height - 2) \ Math.Max(rows, 1))
            For i = 0 To n - 1
                _buttons(i).SetBounds(2 + (i Mod cols) * w, 1 + (i \ cols) * h, w, Math.Min(h, 24))
            Next
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutButtons()
        End Sub

        Private Sub ButtonChanged(sender As Object, e As EventArgs)
            If _building Then Return
            Dim b = DirectCast(sender, RadioButton)
            If b.Checked Then SelectedIndex = _buttons.IndexOf(b)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A PictureBox; EditValue takes an Image or the bytes of one.</summary>
    Public Class PictureEdit
        Inherits PictureBox

        Private ReadOnly _props As New RepositoryItemPictureEdit()

        Public Sub New()
            AddHandler _props.Changed, Sub(s, e) ApplyProperties()
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return _props
            End Get
        End Property

        Public Property MenuManager As Object

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                ' EditValue returns the Image even when bytes were assigned, whereas a DevExpress
                ' PictureEdit keeps the assigned bytes as its EditValue.
                Return Image
            End Get
            Set(value As Object)
                If TypeOf value Is Image Then
                    Image = DirectCast(value, Image)
                ElseIf TypeOf value Is Byte() AndAlso DirectCast(value, Byte()).Length > 0 Then
                    Image = Image.FromStream(New IO.MemoryStream(DirectCast(value, Byte())))
                Else
                    Image = Nothing
                End If
            End Set
        End Property

        Private Sub ApplyProperties()
            Select Case _props.SizeMode
                ' Squeeze maps to Zoom here, so small images are enlarged; DevExpress Squeeze
                ' shows an image that fits at its own size. StretchHorizontal and StretchVertical
                ' stretch both ways here.
                Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze : SizeMode = PictureBoxSizeMode.Zoom
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical : SizeMode = PictureBoxSizeMode.StretchImage
                Case Else : SizeMode = PictureBoxSizeMode.CenterImage
            End Select
            BorderStyle = If(_props.BorderStyle = BorderStyles.NoBorder, BorderStyle.None, BorderStyle.FixedSingle)
            _props.Appearance.ApplyTo(Me)
        End Sub
    End Class

End Namespace
