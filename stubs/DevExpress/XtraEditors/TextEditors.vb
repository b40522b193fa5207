' Stand-in for the DevExpress text editors (TextEdit, MemoEdit, PopupContainerEdit) on a WinForms TextBox.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>A TextBox with EditValue, EditValueChanging/EditValueChanged and repository settings.</summary>
    Public Class TextEdit
        Inherits TextBox
        Implements ISupportInitialize

        Private ReadOnly _props As RepositoryItemTextEdit
        Private _editValue As Object = ""
        Private _updating As Boolean

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler

        Public Sub New()
            Me.New(New RepositoryItemTextEdit())
        End Sub

        Friend Sub New(properties As RepositoryItemTextEdit)
            _props = properties
            FollowBindingSources(Me)
            AddHandler _props.Changed, Sub(s, e) ApplyProperties()
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return _props
            End Get
        End Property

        ''' <summary>
        ''' This stub stores the value but never reads it; in DevExpress the menu manager controls
        ''' the look of the editor's context menus.
        ''' </summary>
        Public Property MenuManager As Object

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                If Object.Equals(value, _editValue) Then Return
                _editValue = value
                _updating = True
                Try
                    Text = FormatValue(value)
                Finally
                    _updating = False
                End Try
                OnEditValueChanged()
            End Set
        End Property

        Protected Overridable Function FormatValue(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return _props.DisplayFormat.Format(value)
        End Function

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _updating AndAlso Not String.Equals(FormatValue(_editValue), Text) Then
                Dim args As New ChangingEventArgs(_editValue, Text)
                RaiseEvent EditValueChanging(Me, args)
                _props.RaiseEditValueChanging(Me, args)
                If args.Cancel Then
                    _updating = True
                    Try
                        Text = FormatValue(_editValue)
                    Finally
                        _updating = False
                    End Try
                    Return
                End If
                _editValue = Text
                MyBase.OnTextChanged(e)
                WriteBindingsBack(Me, "Text")
                OnEditValueChanged()
                Return
            End If
            MyBase.OnTextChanged(e)
            WriteBindingsBack(Me, "Text")
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            _props.RaiseEditValueChanged(Me)
        End Sub

        Protected Overridable Sub ApplyProperties()
            PasswordChar = _props.PasswordChar
            UseSystemPasswordChar = _props.UseSystemPasswordChar
            [ReadOnly] = _props.ReadOnly
            _props.Appearance.ApplyTo(Me)
            If _props.MaxLength > 0 Then MaxLength = _props.MaxLength
        End Sub

        ''' <summary>
        ''' Both do nothing in this stub, so property changes made during designer initialization
        ''' take effect at once; DevExpress editors defer updates between BeginInit and EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A multi-line TextEdit.</summary>
    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Me.New(New RepositoryItemMemoEdit())
        End Sub

        Friend Sub New(properties As RepositoryItemMemoEdit)
            MyBase.New(properties)
            Multiline = True
            AcceptsReturn = True
            ApplyProperties()
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Dim p = TryCast(MyBase.Properties, RepositoryItemMemoEdit)
            If p Is Nothing Then Return
            ScrollBars = p.ScrollBars
            WordWrap = p.WordWrap
        End Sub
    End Class

    ''' <summary>Holds the controls that a PopupContainerEdit shows below itself. Hidden until shown as a popup.</summary>
    Public Class PopupContainerControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend ShowingPopup As Boolean

        Public Sub New()
            BorderStyle = BorderStyle.FixedSingle
            Visible = False
        End Sub

        Protected Overrides Sub SetVisibleCore(value As Boolean)
            MyBase.SetVisibleCore(value AndAlso ShowingPopup)
        End Sub
    End Class

    ''' <summary>A TextEdit that shows its Properties.PopupControl below itself, without taking the focus.</summary>
    Public Class PopupContainerEdit
        Inherits TextEdit

        Public Sub New()
            MyBase.New(New RepositoryItemPopupContainerEdit())
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemPopupContainerEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPopupContainerEdit)
            End Get
        End Property

        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Dim p = Properties.PopupControl
                Return p IsNot Nothing AndAlso p.ShowingPopup AndAlso p.Visible
            End Get
        End Property

        ''' <summary>
        ''' This stub moves the popup control into the form itself, so the form's edges can clip it,
        ''' and it raises no QueryPopUp or Popup event; DevExpress shows the control in a separate
        ''' popup window and raises those events.
        ''' </summary>
        Public Sub ShowPopup()
            Dim p = Properties.PopupControl
            Dim f = FindForm()
            If p Is Nothing OrElse f Is Nothing Then Return
            If p.Parent IsNot f Then
                If p.Parent IsNot Nothing Then p.Parent.Controls.Remove(p)
                f.Controls.Add(p)
            End If
            p.Location = f.PointToClient(PointToScreen(New Point(0, Height)))
            p.ShowingPopup = True
            p.Visible = True
            p.BringToFront()
        End Sub

        ''' <summary>
        ''' No QueryCloseUp, CloseUp or Closed event is raised here, unlike DevExpress.
        ''' </summary>
        Public Sub ClosePopup()
            Dim p = Properties.PopupControl
            If p Is Nothing Then Return
            p.ShowingPopup = False
            p.Visible = False
        End Sub
    End Class

End Namespace
