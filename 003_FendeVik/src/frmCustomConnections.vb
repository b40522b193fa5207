' Lists the saved custom connections in a grid and lets the user add, edit or delete them. Add and
' Edit open frmCustomConnectionsAdd modally and reload the grid only when it returns OK. Delete
' runs a parameterised SQL statement on the shared Database instance's connection and then
' reloads. Edit and Delete both act on the focused grid row and only when that row is also
' selected.
Imports FendeVik.Snapshot
Public Class frmCustomConnections
    Dim odatabase As Database = Database.Instance
    Dim oCustomConnections As CustomConnections = CustomConnections.Instance

    Private Sub frmCustomConnections_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadCustomConnections()
    End Sub

    Private Sub LoadCustomConnections()

        ' Rebinding the whole list is how every change made through this form becomes visible.
        gcCustomConnections.DataSource = oCustomConnections.LoadCustomConnectionsList()

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        'Close
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Dim oForm As New frmCustomConnectionsAdd

        If oForm.ShowDialog() = DialogResult.OK Then
            LoadCustomConnections()
        End If

        oForm.Dispose()

    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Dim id As Integer

        'selected row handle
        id = gvCustomConnections.FocusedRowHandle


        ' A negative handle means no data row has focus. Both conditions must hold, or an error
        ' pops up instead.
        If (id >= 0) And (gvCustomConnections.IsRowSelected(id) = True) Then

            Dim orow As DataRow
            Dim ocustomconnection As CustomConnection
            Dim oForm As frmCustomConnectionsAdd

            orow = gvCustomConnections.GetDataRow(id)

            oForm = New frmCustomConnectionsAdd
            ' The id tells the add form which record it is editing. Its fields are prefilled from
            ' a CustomConnection loaded by that id.
            oForm.id = CInt(orow("ID"))

            ocustomconnection = New CustomConnection(oForm.id)

            oForm.txtConnectionName.Text = ocustomconnection.ConnectionName
            oForm.memoConnectionString.Text = ocustomconnection.ConnectionString
            oForm.lueDashboards.EditValue = ocustomconnection.DashboardID

            If oForm.ShowDialog() = DialogResult.OK Then
                LoadCustomConnections()
            End If

            oForm.Dispose()

        Else
            Common.PopupError("You havent selected a connection.", "Error")
        End If

    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Dim id As Integer

        'selected row handle
        id = gvCustomConnections.FocusedRowHandle


        If (id >= 0) And (gvCustomConnections.IsRowSelected(id) = True) Then

            Dim orow As DataRow

            orow = gvCustomConnections.GetDataRow(id)

            If MsgBox("Are you sure you want to delete the connection '" & DirectCast(orow("ConnectionName"), String) & "' ?", MsgBoxStyle.YesNo, "Delete confirmation") = MsgBoxResult.Yes Then
                'Delete
                Dim oCommand As New SqlClient.SqlCommand
                oCommand.Connection = odatabase.DatabaseConnection
                oCommand.CommandType = CommandType.Text
                oCommand.CommandText = "DELETE FROM CustomConnections WHERE id=@id"
                ' DirectCast needs the id column to hold a boxed Integer; any other type throws
                ' InvalidCastException.
                oCommand.Parameters.AddWithValue("id", DirectCast(orow("id"), Integer))
                oCommand.ExecuteNonQuery()
                oCommand.Dispose()
                'Reload
                LoadCustomConnections()

            End If

        Else
            Common.PopupError("You havent selected a connection.", "Error")
        End If

    End Sub

End Class
