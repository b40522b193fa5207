''' <summary>
''' Caches the dashboards for the current business system and hands out filtered lists of them:
''' home, community, custom and favorite. Each list keeps only dashboards whose CanViewDashboard is
''' True and, when asked, only compatible ones. RefreshDashboards is the one reload point. It also
''' reloads the favorites, required views and required stored procedures before rebuilding the
''' dashboard list. Favorite changes are passed on to DashboardFavorites, while the existence check
''' goes straight to the database.
''' </summary>
Public Class Dashboards
    Dim oDatabase As Database = Database.Instance
    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance
    Dim oDashboardFavorites As DashboardFavorites = DashboardFavorites.Instance


    Private Shared singleInstance As Dashboards
    Public Shared ReadOnly Property Instance() As Dashboards
        Get
            If singleInstance Is Nothing Then singleInstance = New Dashboards()
            Return singleInstance
        End Get
    End Property

    Public Sub AddAsFavorite(ByVal DashboardID As Integer, ByVal UserID As Integer)
        oDashboardFavorites.AddAsMyFavorite(DashboardID)
    End Sub

    Public Sub DeleteFavorite(ByVal DashboardID As Integer, ByVal UserID As Integer)
        oDashboardFavorites.RemoveAsMyFavorite(DashboardID)
    End Sub

    Public Function IsFavorite(ByVal DashboardID As Integer, ByVal UserID As Integer) As Boolean
        ' Reads the cached favorite list, so a row written directly to the table shows up here
        ' only after a refresh.
        Return oDashboardFavorites.GetFavoriteStatusByDashboardIDAndUserID(DashboardID, UserID)
    End Function

    Public Function DashboardExists(ByVal DashboardID As Integer) As Boolean
        Dim sSql As String
        sSql = "IF EXISTS(SELECT * FROM Dashboard WHERE DashboardID=@DashboardID) " &
               "SELECT 1 " &
               "ELSE " &
               "SELECT 0"

        Dim oResult As Boolean
        ' The query returns 1 or 0, which converts to True or False. The table is queried on each
        ' call rather than the cache.
        oResult = oDatabase.SQLExecuteScalar(sSql, oDatabase.Parameter("DashboardID", DashboardID))
        Return oResult
    End Function

    Private _Dashboards As List(Of Dashboard)
    ''' <summary>
    ''' Without CompatibleOnly, the cached list itself is returned, so a caller's changes affect
    ''' every later call. With it, a new filtered list is built. Only the first call or
    ''' RefreshDashboards loads the list.
    ''' </summary>
    Public ReadOnly Property GetDashboards(Optional CompatibleOnly As Boolean = False) As List(Of Dashboard)
        Get
            If IsNothing(_Dashboards) Then RefreshDashboards()
            If CompatibleOnly Then
                Return (From i In _Dashboards Where i.IsCompatibleWithBusinessSystemVersion = True).ToList
            End If
            Return _Dashboards
        End Get
    End Property

    Public ReadOnly Property GetHomeDashboards(Optional CompatibleOnly As Boolean = False) As List(Of Dashboard)
        Get
            ' This list and the three below all start from GetDashboards, so they share its lazy
            ' load and its compatibility filter.
            Return (From i In Me.GetDashboards(CompatibleOnly) Where i.CanViewDashboard = True).ToList
        End Get
    End Property

    Public ReadOnly Property GetCommunityDashboards(Optional CompatibleOnly As Boolean = False) As List(Of Dashboard)
        Get
            Return (From i In Me.GetDashboards(CompatibleOnly) Where i.IsCustom = False Where i.CanViewDashboard = True).ToList
        End Get
    End Property

    Public ReadOnly Property GetCustomDashboards(Optional CompatibleOnly As Boolean = False) As List(Of Dashboard)
        Get
            Return (From i In Me.GetDashboards(CompatibleOnly) Where i.IsCustom = True Where i.CanViewDashboard = True).ToList
        End Get
    End Property

    Public ReadOnly Property GetFavoriteDashboards(Optional CompatibleOnly As Boolean = False) As List(Of Dashboard)
        Get
            Return (From i In Me.GetDashboards(CompatibleOnly) Where i.IsFavorite = True Where i.CanViewDashboard = True).ToList
        End Get
    End Property


    Public Sub RefreshDashboards()
        Dim oDataTable As DataTable
        Dim sSql = ""
        Dim oDashboardList As New List(Of Dashboard)

        ' These three caches are reloaded here so that one call refreshes them together with the
        ' dashboard list.
        oDashboardFavorites.RefreshFavorites()
        DashboardRequiredViews.Instance.GetDashboardRequiredViews()
        DashboardRequiredStoredProcs.Instance.GetDashboardRequiredStoredProcs()

        sSql = "SELECT * FROM Dashboard WHERE ProductID=@ProductID"
        ' Only dashboards whose ProductID equals the numeric value of the business system type are
        ' loaded.
        oDataTable = oDatabase.SQLExecuteDataTable(sSql, oDatabase.Parameter("ProductID", CInt(oBusSysDatabase.BusinessSystemType)))

        For Each oRow As DataRow In oDataTable.Rows
            Dim ADashboard As New Dashboard(oRow)
            oDashboardList.Add(ADashboard)
        Next

        ' The field is set only after every row is built, so a failing Dashboard constructor
        ' leaves the previous list in place.
        _Dashboards = oDashboardList
    End Sub

End Class
