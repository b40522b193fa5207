' A dialog that creates or edits a custom connection linked to a dashboard. On load, the dashboard
' lookup is filled from the custom dashboards list, showing names and holding IDs. On OK, a
' positive id builds the connection from that id, otherwise a new one is made. The name,
' connection string and chosen dashboard are then saved, and the dialog closes with OK. The caller
' sets id before showing the form to edit.
Imports FendeVik.Common

Public Class frmCustomConnectionsAdd
    Dim oDatabase As Database = Database.Instance
    ''' <summary>
    ''' Zero means a new connection is created.
    ''' </summary>
    Dim _id As Integer = 0
    Public Property id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal Value As Integer)
            _id = Value
        End Set
    End Property

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' An empty selection gives Nothing, which CInt turns into 0, so it is rejected here.
        If CInt(lueDashboards.EditValue) <= 0 Then
            Common.PopupError("You must select a dashboard from the list", "Error saving custom connection")
            Exit Sub
        End If

        Dim objDBConn As CustomConnection
        If _id > 0 Then
            objDBConn = New CustomConnection(_id)
        Else
            objDBConn = New CustomConnection
        End If

        objDBConn.ConnectionName = txtConnectionName.Text
        objDBConn.ConnectionString = memoConnectionString.Text
        objDBConn.DashboardID = CInt(lueDashboards.EditValue)
        objDBConn.SaveToDB()
        ' Setting DialogResult closes the modal form and reports success to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmCustomConnectionsAdd_Load(sender As Object, e As EventArgs) Handles Me.Load
        ''Load Dashboards
        Dim oDashboards As New Dashboards
        lueDashboards.Properties.DataSource = oDashboards.GetCustomDashboards(False)
        lueDashboards.Properties.ValueMember = "DashboardID"
        lueDashboards.Properties.DisplayMember = "DashboardName"
        ' Columns are cleared first so the dropdown shows only the name column.
        lueDashboards.Properties.Columns.Clear()
        lueDashboards.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DashboardName", "Dashboard Name"))
    End Sub

End Class
