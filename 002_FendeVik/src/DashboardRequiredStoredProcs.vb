''' <summary>
''' Links a dashboard to a stored procedure it needs, and caches every such link for lookup by
''' dashboard. DashboardRequiredStoredProcs reads the whole table into a new list and replaces the
''' cached list only after every row is built. GetRequiredStoredProcsByDashboardID filters that
''' cache. One shared instance comes from Instance, and Dashboards.RefreshDashboards also reloads
''' it.
''' </summary>
Public Class DashboardRequiredStoredProc
    Public Property ID As Long
    Public Property DashboardID As Long
    Public Property StoredProcID As Long
End Class

Public Class DashboardRequiredStoredProcs
    Dim oDatabase As Database = Database.Instance
    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance


    Private Shared singleInstance As DashboardRequiredStoredProcs

    Public Shared ReadOnly Property Instance() As DashboardRequiredStoredProcs
        Get
            If singleInstance Is Nothing Then singleInstance = New DashboardRequiredStoredProcs()
            Return singleInstance
        End Get
    End Property

    Private _DashboardRequiredStoredProcList As List(Of DashboardRequiredStoredProc)
    ''' <summary>
    ''' Returns the shared list itself. ForceRefresh reloads once; otherwise the table is read only
    ''' while no list has been loaded.
    ''' </summary>
    Public ReadOnly Property LoadDashboardRequiredStoredProcList(Optional ForceRefresh As Boolean = False) As List(Of DashboardRequiredStoredProc)
        Get
            If ForceRefresh = True Then GetDashboardRequiredStoredProcs()
            If IsNothing(_DashboardRequiredStoredProcList) Then GetDashboardRequiredStoredProcs()

            Return _DashboardRequiredStoredProcList
        End Get
    End Property

    Public Sub GetDashboardRequiredStoredProcs()
        Dim NewDashboardRequiredStoredProcList As New List(Of DashboardRequiredStoredProc)

        Dim oDataTable As DataTable
        oDataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM DashboardRequiredStoredProcs")

        For Each oRow As DataRow In oDataTable.Rows
            Dim ADashboardRequiredStoredProc As New DashboardRequiredStoredProc
            ' Each column value is converted to Long implicitly. A DBNull throws and ends the load
            ' before the cached list is replaced.
            ADashboardRequiredStoredProc.ID = oRow("ID")
            ADashboardRequiredStoredProc.StoredProcID = oRow("FKStoredProcID")
            ADashboardRequiredStoredProc.DashboardID = oRow("FKDashboardID")

            NewDashboardRequiredStoredProcList.Add(ADashboardRequiredStoredProc)
        Next
        _DashboardRequiredStoredProcList = NewDashboardRequiredStoredProcList
    End Sub

    Public ReadOnly Property GetRequiredStoredProcsByDashboardID(ByVal DashboardID As Long) As List(Of DashboardRequiredStoredProc)
        Get
            ' Returns a new filtered list. A dashboard with no links gives an empty list, not
            ' Nothing.
            Dim oDashboardRequiredStoredProcs = (From i In Me.LoadDashboardRequiredStoredProcList Where i.DashboardID = DashboardID).ToList
            Return oDashboardRequiredStoredProcs
        End Get
    End Property

End Class
