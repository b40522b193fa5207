' Modal dialog that gathers a dashboard's name, description and category. Under a partner license
' it also gathers a customer for custom dashboards, plus the IDs of the views and stored
' procedures the dashboard requires. The caller sets DashboardID, CategoryID, CustomerID and
' isCustomDashboard before showing the form. The Load handler uses them to fill the lookups and,
' for partner licenses, the grids. The add and remove buttons change only the in-memory required
' tables, and nothing is written to the database here. On OK the inputs are checked and copied
' into private fields that the caller reads through the read-only properties once the dialog
' returns OK.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports FendeVik.Licensing
Public Class frmDashboardSave
    ''' <summary>
    ''' Shared instances supply the connection, the product filter applied to the view, stored
    ''' procedure and category queries, and the license switch that decides which controls are
    ''' shown.
    ''' </summary>
    Private oDatabase As Database = Database.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private oLicense As License = License.Instance
    ''' <summary>
    ''' dtAViews and dtASP hold every view or stored procedure for the current product. dtRViews and
    ''' dtRSP hold those linked to this dashboard, and are the only tables btnOK_Click reads back.
    ''' </summary>
    Private dtAViews As New DataTable
    Private dtRViews As New DataTable
    Private dtASP As New DataTable
    Private dtRSP As New DataTable

    ''' <summary>
    ''' These are read in Load through their backing fields, so they must be set before the form is
    ''' shown. A DashboardID of 0 or less loads empty required lists.
    ''' </summary>
    Public Property DashboardID As Integer
    Public Property CategoryID As Integer
    ''' <summary>
    ''' -1 keeps the customer lookup empty on load. btnOK_Click replaces it only for a custom
    ''' dashboard under a partner license.
    ''' </summary>
    Public Property CustomerID As Integer = -1
    Public Property isCustomDashboard As Boolean
        Get
            Return _isCustomDashboard
        End Get
        Set(value As Boolean)
            _isCustomDashboard = value
        End Set
    End Property
    Private _Description As String = ""
    ''' <summary>
    ''' Both lists are cleared and refilled on each accepted OK, so they reflect only the last
    ''' confirmed grid contents.
    ''' </summary>
    Private _dashboardViews As New Generic.List(Of Integer)
    Private _dashboardStoredProcs As New Generic.List(Of Integer)
    Private _isCustomDashboard As Boolean = False
    Private _Name As String = ""
    Public ReadOnly Property DashboardDescription() As String
        Get
            Return _Description
        End Get
    End Property
    Public ReadOnly Property DashboardName() As String
        Get
            Return _Name
        End Get
    End Property
    ''' <summary>
    ''' Returns the field's own list, so the caller and the form share one instance.
    ''' </summary>
    Public ReadOnly Property DashboardViews() As Generic.List(Of Integer)
        Get
            Return _dashboardViews
        End Get
    End Property
    Public ReadOnly Property DashboardStoredProcs() As Generic.List(Of Integer)
        Get
            Return _dashboardStoredProcs
        End Get
    End Property
    ''' <summary>
    ''' Stops at the first failed check and leaves the form open. Only when every check passes does
    ''' it copy the inputs and set DialogResult, which closes the modal form.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Verify Information
        If Trim(txtName.Text).Length <= 0 Then
            Common.Popup("Dashboard Name must not be blank.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Trim(txtDescription.Text).Length <= 0 Then
            Common.Popup("Dashboard Description must not be blank.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If lueCategories.EditValue.ToString = "" Then
            Common.PopupError("You must select a category.", "error")
            Exit Sub
        End If
        ' A customer is required only when the customer lookup is shown in Load: partner license
        ' and custom dashboard.
        If oLicense.SnapshotPartner AndAlso (_isCustomDashboard And (lueCustomers.EditValue.ToString = "")) Then
            Common.PopupError("You must select a customer.", "error")
            Exit Sub
        End If
        'Add to collection
        Me._Name = txtName.Text
        Me._Description = txtDescription.Text
        Me._CategoryID = DirectCast(lueCategories.EditValue, Integer)
        If _isCustomDashboard AndAlso oLicense.SnapshotPartner Then
            Me._CustomerID = DirectCast(lueCustomers.EditValue, Integer)
        End If
        ' Example: the dashboard loaded views 3 and 5, then the user added 7 and removed 5. Rows 3
        ' (Unchanged), 5 (Deleted) and 7 (Added) remain in dtRViews, so DashboardViews becomes {3,
        ' 7}.
        Me._dashboardViews.Clear()
        For Each dr As DataRow In dtRViews.Rows
            ' Rows loaded by Fill stay in the table with Deleted state after removal. Reading a
            ' field from such a row throws, so they must be skipped.
            If dr.RowState <> DataRowState.Deleted Then
                Me._dashboardViews.Add(CInt(dr("ViewID")))
            End If
        Next
        Me._dashboardStoredProcs.Clear()
        For Each dr As DataRow In dtRSP.Rows
            If dr.RowState <> DataRowState.Deleted Then
                Me._dashboardStoredProcs.Add(CInt(dr("StoredProcID")))
            End If
        Next
        'Return OK
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmDashboardSave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without a partner license none of the four grid tables is filled. They keep no columns
        ' and no rows, so OK returns empty view and stored procedure lists.
        If oLicense.SnapshotPartner Then
            'Get data for datagrids
            Dim daAViews As New SqlDataAdapter("SELECT * FROM Views WHERE ProductID=" & CInt(oBusSysDatabase.BusinessSystemType), oDatabase.DatabaseConnection)
            daAViews.Fill(dtAViews)
            Me.gcAViews.DataSource = dtAViews
            Dim daRViews As SqlDataAdapter
            If Me._DashboardID > 0 Then
                daRViews = New SqlDataAdapter("SELECT V.ViewID, V.ViewName FROM Views V INNER JOIN DashboardRequiredViews DRV ON DRV.FKViewID=V.ViewID WHERE DRV.FKDashboardID=" & Me._DashboardID, oDatabase.DatabaseConnection)
            Else
                ' The 1=2 filter returns no rows but still gives the table its ViewID and ViewName
                ' columns. The add button needs these columns so NewRow can be filled for a new
                ' dashboard.
                daRViews = New SqlDataAdapter("SELECT V.ViewID, V.ViewName FROM Views V INNER JOIN DashboardRequiredViews DRV ON DRV.FKViewID=V.ViewID WHERE 1=2", oDatabase.DatabaseConnection)
            End If
            daRViews.Fill(dtRViews)
            Me.gcRViews.DataSource = dtRViews

            Dim daASP As New SqlDataAdapter("SELECT * FROM StoredProcs WHERE ProductID=" & CInt(oBusSysDatabase.BusinessSystemType), oDatabase.DatabaseConnection)
            daASP.Fill(dtASP)
            Me.gcASP.DataSource = dtASP
            Dim daRSP As SqlDataAdapter
            If Me._DashboardID > 0 Then
                daRSP = New SqlDataAdapter("SELECT SP.StoredProcID, SP.StoredProcName FROM StoredProcs SP INNER JOIN DashboardRequiredStoredProcs DRSP ON DRSP.FKStoredProcID=SP.StoredProcID WHERE DRSP.FKDashboardID=" & Me._DashboardID, oDatabase.DatabaseConnection)
            Else
                ' Same empty-but-shaped query as for views, so StoredProcID and StoredProcName
                ' exist for SimpleButtonAddStoredProc_Click.
                daRSP = New SqlDataAdapter("SELECT SP.StoredProcID, SP.StoredProcName FROM StoredProcs SP INNER JOIN DashboardRequiredStoredProcs DRSP ON DRSP.FKStoredProcID=SP.StoredProcID WHERE 1=2", oDatabase.DatabaseConnection)
            End If
            daRSP.Fill(dtRSP)
            Me.gcRSP.DataSource = dtRSP
        End If
        'Dashboard Category Dropdown
        Dim dtrepCategories As New DataTable
        Dim dafrepCategories As New SqlDataAdapter("SELECT CategoryID, RTRIM(CategoryName) AS CategoryName FROM Category WHERE ProductID=" & CInt(oBusSysDatabase.BusinessSystemType), oDatabase.DatabaseConnection)
        dafrepCategories.Fill(dtrepCategories)
        lueCategories.Properties.DataSource = dtrepCategories
        lueCategories.Properties.ValueMember = "CategoryID"
        lueCategories.Properties.DisplayMember = "CategoryName"
        lueCategories.Properties.Columns.Clear()
        lueCategories.Properties.Columns.Add(New LookUpColumnInfo("CategoryName", "Category Name"))
        ' Any value of 0 or more is preselected, including the default 0 when the caller never set
        ' CategoryID.
        If Me._CategoryID >= 0 Then
            lueCategories.EditValue = Me._CategoryID
        End If

        'Customer Dropdown
        If oLicense.SnapshotPartner Then
            ' For a non-custom dashboard the customer controls are left as designed and no
            ' customer query runs.
            If Me._isCustomDashboard Then
                lueCustomers.Enabled = _isCustomDashboard
                lueCustomers.Visible = _isCustomDashboard
                lblCustomer.Enabled = _isCustomDashboard
                lblCustomer.Visible = _isCustomDashboard
                Dim dtrepCustomers As New DataTable
                Dim dafrepCustomers As New SqlDataAdapter("SELECT CustomerID, RTRIM(CustomerName) AS CustomerName FROM Customers", oDatabase.DatabaseConnection)
                dafrepCustomers.Fill(dtrepCustomers)
                lueCustomers.Properties.DataSource = dtrepCustomers
                lueCustomers.Properties.ValueMember = "CustomerID"
                lueCustomers.Properties.DisplayMember = "CustomerName"
                lueCustomers.Properties.Columns.Clear()
                lueCustomers.Properties.Columns.Add(New LookUpColumnInfo("CustomerName", "Customer Name"))
                ' Sorts the dropdown list by customer name.
                lueCustomers.Properties.Columns(0).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                If Me._CustomerID >= 0 Then
                    lueCustomers.EditValue = Me._CustomerID
                End If
            End If
        Else
            ' Non-partner layout hides the customer picker, the view buttons and grids, and both
            ' group panels, then shrinks the form to fit what is left.
            lueCustomers.Enabled = False
            lueCustomers.Visible = False
            lblCustomer.Visible = False
            'buttons and grids - not used for dashboards as we wont use stored procs etc.
            SimpleButton1.Enabled = False
            SimpleButton1.Visible = False
            SimpleButton2.Enabled = False
            SimpleButton2.Visible = False
            gcAViews.Enabled = False
            gcAViews.Visible = False
            gcRViews.Enabled = False
            gcRViews.Visible = False
            LabelControl3.Visible = False
            LabelControl4.Visible = False
            GroupControlViews.Visible = False
            GroupControlViews.Enabled = False
            GroupControlStoredProcs.Visible = False
            GroupControlStoredProcs.Enabled = False
            GroupControlStoredProcs.Visible = False
            GroupControlStoredProcs.Enabled = False
            'lets resize the form
            Me.Height = 320
        End If
    End Sub

    Private Sub frmDashboardSave_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub
    ''' <summary>
    ''' Opens the designer for the current DashboardID, loading the stored layout of a new Dashboard
    ''' object. It reads nothing from this form's inputs and runs independently of OK or Cancel.
    ''' </summary>
    Private Sub cmdEditDashboard_Click(sender As Object, e As EventArgs) Handles cmdEditDashboard.Click
        Dim frmDashboardDesignerInstance As New frmDashboardDesigner
        Dim oDashboard As New Dashboard(_DashboardID)
        'Load designer with selected dashboard
        frmDashboardDesignerInstance.DashboardID = _DashboardID
        frmDashboardDesignerInstance.DashboardDesigner1.LoadDashboard(oDashboard.LayoutMS)
        'Display dashboard designer
        frmDashboardDesignerInstance.ShowDialog()
        frmDashboardDesignerInstance.Dispose()
    End Sub


    ''' <summary>
    ''' Copies each selected row of the full view list into dtRViews as a new Added row. No check is
    ''' made for IDs already present, so adding a view twice produces two rows and two entries in
    ''' DashboardViews.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim row As Integer
        Dim drv As DataRowView
        Dim dr As DataRow
        For Each row In gvAViews.GetSelectedRows()
            drv = CType(gvAViews.GetRow(row), DataRowView)
            dr = dtRViews.NewRow
            dr("ViewID") = drv("ViewID")
            dr("ViewName") = drv("ViewName")
            dtRViews.Rows.Add(dr)
        Next row
    End Sub

    ''' <summary>
    ''' Deleting an Added row removes it from the table at once. A row that came from the database
    ''' stays behind, marked Deleted, which is why btnOK_Click filters on RowState.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim row As Integer
        Dim drv As DataRowView
        For Each row In gvRViews.GetSelectedRows()
            drv = CType(gvRViews.GetRow(row), DataRowView)
            drv.Delete()
        Next row
    End Sub

    ''' <summary>
    ''' Only the shown text is trimmed. The DataTable values stay as loaded, so the IDs and names
    ''' copied by the add buttons are unchanged.
    ''' </summary>
    Private Sub gvAViews_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles gvAViews.CustomColumnDisplayText
        e.DisplayText = Trim(e.DisplayText)
    End Sub

    Private Sub gvRViews_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles gvRViews.CustomColumnDisplayText
        e.DisplayText = Trim(e.DisplayText)
    End Sub

    Private Sub gvASP_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles gvASP.CustomColumnDisplayText
        e.DisplayText = Trim(e.DisplayText)
    End Sub

    Private Sub gvRSP_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles gvRSP.CustomColumnDisplayText
        e.DisplayText = Trim(e.DisplayText)
    End Sub

    ''' <summary>
    ''' Same as SimpleButton1_Click, but for the stored procedure grids and dtRSP, including the
    ''' lack of a duplicate check.
    ''' </summary>
    Private Sub SimpleButtonAddStoredProc_Click(sender As Object, e As EventArgs) Handles SimpleButtonAddStoredProc.Click
        Dim row As Integer
        Dim drv As DataRowView
        Dim dr As DataRow
        For Each row In gvASP.GetSelectedRows()
            drv = CType(gvASP.GetRow(row), DataRowView)
            dr = dtRSP.NewRow
            dr("StoredProcID") = drv("StoredProcID")
            dr("StoredProcName") = drv("StoredProcName")
            dtRSP.Rows.Add(dr)
        Next row
    End Sub

    ''' <summary>
    ''' Same row-state behaviour as SimpleButton2_Click: added rows vanish, loaded rows become
    ''' Deleted and are skipped on OK.
    ''' </summary>
    Private Sub SimpleButtonRemoveStoredProc_Click(sender As Object, e As EventArgs) Handles SimpleButtonRemoveStoredProc.Click
        Dim row As Integer

        Dim drv As DataRowView
        For Each row In gvRSP.GetSelectedRows()
            drv = CType(gvRSP.GetRow(row), DataRowView)
            drv.Delete()
        Next row


    End Sub
End Class
