''' <summary>
''' Asks for the values of a dashboard's visible parameters: one row each, a label and an
''' editor named "custom" and the parameter name inside PanelControl2, where the caller reads
''' the values back after OK.
''' </summary>
Public Class frmDashboardParameters

    ''' <summary>
    ''' Rows are spaced 30 pixels apart from the top of the row above.
    ''' </summary>
    Private Const RowHeight As Integer = 30
    Private Const EditorLeft As Integer = 200

    ''' <summary>
    ''' Rows are 1-based: row 1 sits at 10, and row 3 at 10 + 2 * 30 = 70.
    ''' </summary>
    Private Function RowTop(row As Integer) As Integer
        Return 10 + (row - 1) * RowHeight
    End Function

    Public Sub AddLabel(row As Integer, name As String, caption As String)
        Dim lbl As New DevExpress.XtraEditors.LabelControl()
        lbl.Name = "label" & name
        lbl.Text = caption
        ' The label sits 3 pixels below the top of its row's editor.
        lbl.Location = New Point(10, RowTop(row) + 3)
        PanelControl2.Controls.Add(lbl)
    End Sub

    Public Sub AddLabelTip(row As Integer, name As String, tip As String)
        Dim lbl As New DevExpress.XtraEditors.LabelControl()
        ' The "tip" prefix keeps this label apart from the "custom" names that the caller reads
        ' back, and it takes the place where the editor would go.
        lbl.Name = "tip" & name
        lbl.Text = tip
        lbl.AutoSize = True
        lbl.Location = New Point(EditorLeft, RowTop(row) + 3)
        PanelControl2.Controls.Add(lbl)
    End Sub

    Public Sub AddDatebox(row As Integer, name As String, value As Date)
        Dim edit As New DevExpress.XtraEditors.DateEdit()
        edit.EditValue = value
        AddEditor(row, name, edit)
    End Sub

    Public Sub AddTextbox(row As Integer, name As String, value As String)
        Dim edit As New DevExpress.XtraEditors.TextEdit()
        edit.Text = value
        AddEditor(row, name, edit)
    End Sub

    Public Sub AddNumericTextbox(row As Integer, name As String, value As String)
        Dim edit As New DevExpress.XtraEditors.SpinEdit()
        ' A value that IsNumeric rejects, such as "abc", leaves the spin editor at its default
        ' value.
        If IsNumeric(value) Then edit.Value = CDec(value)
        AddEditor(row, name, edit)
    End Sub

    Public Sub AddBoolean(row As Integer, name As String, value As Boolean)
        Dim edit As New DevExpress.XtraEditors.CheckEdit()
        edit.Checked = value
        ' With no caption, only the box shows beside the row's label.
        edit.Text = ""
        AddEditor(row, name, edit)
    End Sub

    ''' <summary>
    ''' The "custom" prefix plus the parameter name is the key that the caller's read-back uses. A
    ''' repeated name adds a second control with the same name, and a lookup by key finds only the
    ''' first.
    ''' </summary>
    Private Sub AddEditor(row As Integer, name As String, edit As Control)
        edit.Name = "custom" & name
        edit.Location = New Point(EditorLeft, RowTop(row))
        edit.Width = 240
        PanelControl2.Controls.Add(edit)
    End Sub

End Class
