' Stand-in for the DevExpress list editors (ComboBoxEdit, LookUpEdit) on a WinForms ComboBox.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>A ComboBox whose list is Properties.Items; QueryPopUp is raised before the list opens.</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly _props As RepositoryItemComboBox
        Private _filling As Boolean

        Public Event QueryPopUp As CancelEventHandler
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Me.New(New RepositoryItemComboBox())
        End Sub

        Friend Sub New(properties As RepositoryItemComboBox)
            _props = properties
            AddHandler _props.Changed, Sub(s, e) ApplyProperties()
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return _props
            End Get
        End Property

        Public Property MenuManager As Object

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                If SelectedIndex >= 0 Then Return SelectedItem
                Return Text
            End Get
            Set(value As Object)
                Dim i = _props.Items.IndexOf(value)
                If i >= 0 Then
                    SelectedIndex = i
                Else
                    Text = If(value Is Nothing, "", value.ToString())
                End If
            End Set
        End Property

        Private Sub ApplyProperties()
            DropDownStyle = If(_props.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            _props.Appearance.ApplyTo(Me)
            Dim current = Text
            _filling = True
            Try
                BeginUpdate()
                Items.Clear()
                For Each i In _props.Items
                    Items.Add(i)
                Next
                EndUpdate()
                If DropDownStyle = ComboBoxStyle.DropDown Then Text = current
            Finally
                _filling = False
            End Try
        End Sub

        Protected Overrides Sub OnDropDown(e As EventArgs)
            Dim args As New CancelEventArgs()
            RaiseEvent QueryPopUp(Me, args)
            If args.Cancel Then
                ' When a QueryPopUp handler cancels, the list has already begun to open here and
                ' is closed afterwards through BeginInvoke, so it can flash briefly. In
                ' DevExpress, a cancelled QueryPopUp keeps the popup from opening at all.
                BeginInvoke(New MethodInvoker(Sub() DroppedDown = False))
                Return
            End If
            MyBase.OnDropDown(e)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not _filling Then
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                _props.RaiseEditValueChanged(Me)
            End If
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If _filling Then Return
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' A drop-down list over Properties.DataSource showing DisplayMember; EditValue is the ValueMember value
    ''' of the chosen row, and keeps whatever was assigned when no row matches.
    ''' </summary>
    Public Class LookUpEdit
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly _props As RepositoryItemLookUpEdit
        Private _editValue As Object
        Private _filling As Boolean

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler

        Private Class Entry
            Public Row As Object
            Public Value As Object
            Public Display As String
            Public Overrides Function ToString() As String
                Return Display
            End Function
        End Class

        Public Sub New()
            Me.New(New RepositoryItemLookUpEdit())
        End Sub

        Friend Sub New(properties As RepositoryItemLookUpEdit)
            _props = properties
            FollowBindingSources(Me)
            DropDownStyle = ComboBoxStyle.DropDownList
            ' The list is filled only when a setting raises Changed, so a LookUpEdit whose
            ' properties are never set stays empty. Columns, ShowHeader, ShowFooter and
            ' DropDownRows are not used, because the list is a plain combo box rather than the
            ' DevExpress popup grid.
            AddHandler _props.Changed, Sub(s, e) Fill()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemLookUpEdit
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
            Set(value As Object)
                If Object.Equals(value, _editValue) Then Return
                _editValue = value
                SelectMatching()
                OnEditValueChanged()
            End Set
        End Property

        ''' <summary>The data-source row of the current value.</summary>
        Public Function GetSelectedDataRow() As Object
            Dim en = TryCast(SelectedItem, Entry)
            Return If(en Is Nothing, Nothing, en.Row)
        End Function

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                For i = 0 To Items.Count - 1
                    If String.Equals(Items(i).ToString(), value) Then
                        SelectedIndex = i
                        Return
                    End If
                Next
                MyBase.Text = value
            End Set
        End Property

        Private Sub Fill()
            _props.Appearance.ApplyTo(Me)
            _filling = True
            Try
                BeginUpdate()
                Items.Clear()
                For Each row In ListHelper.GetList(_props.DataSource)
                    Dim display = ListHelper.GetValue(row, If(_props.DisplayMember <> "", _props.DisplayMember, _props.ValueMember))
                    Items.Add(New Entry With {
                        .Row = row,
                        .Value = ListHelper.GetValue(row, _props.ValueMember),
                        .Display = If(display Is Nothing, "", display.ToString())})
                Next
                EndUpdate()
                SelectMatching()
            Finally
                _filling = False
            End Try
        End Sub

        Private Sub SelectMatching()
            Dim was = _filling
            _filling = True
            Try
                Dim index = -1
                If _editValue IsNot Nothing AndAlso Not TypeOf _editValue Is DBNull Then
                    For i = 0 To Items.Count - 1
                        If ListHelper.ValuesEqual(DirectCast(Items(i), Entry).Value, _editValue) Then index = i : Exit For
                    Next
                End If
                SelectedIndex = index
            Finally
                _filling = was
            End Try
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If _filling Then Return
            Dim en = TryCast(SelectedItem, Entry)
            Dim newValue = If(en Is Nothing, Nothing, en.Value)
            If Not Object.Equals(newValue, _editValue) Then
                Dim args As New ChangingEventArgs(_editValue, newValue)
                RaiseEvent EditValueChanging(Me, args)
                _props.RaiseEditValueChanging(Me, args)
                If args.Cancel Then
                    SelectMatching()
                    Return
                End If
                _editValue = newValue
                MyBase.OnSelectedIndexChanged(e)
                OnEditValueChanged()
                Return
            End If
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            _props.RaiseEditValueChanged(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
