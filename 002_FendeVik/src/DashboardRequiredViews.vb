''' <summary>
''' Links a dashboard to a view it needs, with a cache of all such links. DashboardRequiredViews
''' reads the whole table into a new list and replaces the cached one only once every row has been
''' built. Lookups by dashboard filter that cached list, loading it first if there is none. A single
''' shared instance comes from Instance, and Dashboards.RefreshDashboards reloads it.
''' </summary>
Public Class DashboardRequiredView
    Public Property ID As Long
    Public Property DashboardID As Long
    Public Property ViewID As Long
End Class

Public Class DashboardRequiredViews
    Dim oDatabase As Database = Database.Instance
    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance


    Private Shared singleInstance As DashboardRequiredViews

    Public Shared ReadOnly Property Instance() As DashboardRequiredViews
        Get
            If singleInstance Is Nothing Then singleInstance = New DashboardRequiredViews()
            Return singleInstance
        End Get
    End Property

    Private _DashboardRequiredViewList As List(Of DashboardRequiredView)
    ''' <summary>
    ''' The returned list is the cache itself. Passing True forces one reload before it is returned.
    ''' </summary>
    Public ReadOnly Property LoadDashboardRequiredViewList(Optional ForceRefresh As Boolean = False) As List(Of DashboardRequiredView)
        Get
            If ForceRefresh = True Then GetDashboardRequiredViews()
            If IsNothing(_DashboardRequiredViewList) Then GetDashboardRequiredViews()
            Return _DashboardRequiredViewList
        End Get
    End Property

    Public Sub GetDashboardRequiredViews()
        Dim NewDashboardRequiredViewList As New List(Of DashboardRequiredView)
        Dim oDataTable As DataTable
        oDataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM DashboardRequiredViews")

        For Each oRow As DataRow In oDataTable.Rows
            Dim ADashboardRequiredView As New DashboardRequiredView
            ' A DBNull in any of these columns fails the implicit conversion to Long, which leaves
            ' the earlier list in place.
            ADashboardRequiredView.ID = oRow("ID")
            ADashboardRequiredView.ViewID = oRow("FKViewID")
            ADashboardRequiredView.DashboardID = oRow("FKDashboardID")

            NewDashboardRequiredViewList.Add(ADashboardRequiredView)
        Next
        _DashboardRequiredViewList = NewDashboardRequiredViewList
    End Sub

    Public ReadOnly Property GetRequiredViewsByDashboardID(ByVal DashboardID As Long) As List(Of DashboardRequiredView)
        Get
            ' A dashboard with no linked views yields an empty list.
            Dim oDashboardRequiredViews = (From i In Me.LoadDashboardRequiredViewList Where i.DashboardID = DashboardID).ToList
            Return oDashboardRequiredViews
        End Get
    End Property

End Class
