''' <summary>
''' Keeps an in-memory cache of every dashboard favorite row, each pairing a dashboard with a user,
''' and answers lookups from it. LoadFavoriteList loads the cache on first use or when forced, and
''' every query and change goes through it. Adding or removing a favorite for the current user,
''' taken from ReportingApp, changes the cached list first and then writes the same change to the
''' table, so no reload is needed afterward. One shared instance is handed out through Instance.
''' </summary>
Public Class DashboardFavorites
    Dim oDatabase As Database = Database.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance

    Private Shared singleInstance As DashboardFavorites

    Public Shared ReadOnly Property Instance() As DashboardFavorites
        Get
            If singleInstance Is Nothing Then singleInstance = New DashboardFavorites()
            Return singleInstance
        End Get
    End Property

    Private _FavoriteList As List(Of DashboardFavorite)
    ''' <summary>
    ''' Returns the cached list object itself, so callers that add or remove entries change the
    ''' shared cache. A forced refresh reloads once, and the null check then finds a list and does
    ''' nothing.
    ''' </summary>
    Public ReadOnly Property LoadFavoriteList(Optional ForceRefresh As Boolean = False) As List(Of DashboardFavorite)
        Get
            If ForceRefresh = True Then RefreshFavorites()
            If IsNothing(_FavoriteList) Then RefreshFavorites()

            Return _FavoriteList
        End Get
    End Property

    Public Sub RefreshFavorites()
        ' Rows are built into a new list and the cache is swapped only after every row is built,
        ' so a failed load keeps the previous list.
        Dim NewFavoriteList As New List(Of DashboardFavorite)

        Dim oDataTable As DataTable
        oDataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM DashboardFavorites")

        For Each oRow As DataRow In oDataTable.Rows
            Dim ADashboardFavorite As New DashboardFavorite


            ' CInt throws on a DBNull or non-numeric value, which ends the load before the cache
            ' is swapped.
            ADashboardFavorite.DashboardID = CInt(oRow("FKDashboardID"))
            ADashboardFavorite.UserID = CInt(oRow("FKUserID"))

            NewFavoriteList.Add(ADashboardFavorite)
        Next
        _FavoriteList = NewFavoriteList
    End Sub

    Public ReadOnly Property MyFavorites() As List(Of DashboardFavorite)
        Get
            Return GetFavoritesByUserID(oReportingApp.UserID)
        End Get
    End Property

    Public ReadOnly Property GetFavoritesByUserID(ByVal UserID As Long) As List(Of DashboardFavorite)
        Get
            ' Filters on each call and returns a new list, so changing the result leaves the cache
            ' untouched.
            Dim aFavoriteList = (From i In Me.LoadFavoriteList Where i.UserID = UserID).ToList
            Return aFavoriteList
        End Get
    End Property

    Public Function GetFavoriteStatusByDashboardIDAndUserID(ByVal DashboardID As Long, ByVal UserID As Long) As Boolean
        Dim FavoriteCount As Integer = (From i In Me.LoadFavoriteList Where i.UserID = UserID Where i.DashboardID = DashboardID).Count
        If FavoriteCount > 0 Then Return True
        Return False
    End Function

    Public Function GetMyFavoriteStatusByDashboardID(ByVal DashboardID As Long) As Boolean
        Return GetFavoriteStatusByDashboardIDAndUserID(DashboardID, oReportingApp.UserID)
    End Function

    Public Sub AddAsMyFavorite(ByVal DashboardID As Long)
        ' The check keeps a second copy of the same user and dashboard pair out of both cache and
        ' table, so a repeated call does nothing.
        If Not GetMyFavoriteStatusByDashboardID(DashboardID) Then
            'Insert Favorite
            Me.LoadFavoriteList.Add(New DashboardFavorite With {.DashboardID = DashboardID, .UserID = oReportingApp.UserID})

            Dim SQL As String
            ' No column list is given, so the table's columns must be ordered user first, then
            ' dashboard, for the values to land in the right place.
            SQL = "INSERT INTO DashboardFavorites VALUES (@UserID, @DashboardID)"
            oDatabase.SQLExecuteNonQuery(SQL, oDatabase.Parameter("UserID", oReportingApp.UserID),
                                         oDatabase.Parameter("DashboardID", DashboardID))
        End If
    End Sub

    Public Sub RemoveAsMyFavorite(ByVal DashboardID As Long)
        If GetMyFavoriteStatusByDashboardID(DashboardID) Then
            'Remove Favorite
            Try
                Dim lUserID = oReportingApp.UserID
                Dim oExistingFavorite = (From i In Me.LoadFavoriteList Where i.UserID = oReportingApp.UserID Where i.DashboardID = DashboardID).FirstOrDefault
                Me.LoadFavoriteList.Remove(oExistingFavorite)

                Dim SQL As String
                SQL = "DELETE FROM DashboardFavorites WHERE FKUserID=@UserID AND FKDashboardID=@DashboardID"
                oDatabase.SQLExecuteNonQuery(SQL, oDatabase.Parameter("UserID", oReportingApp.UserID),
                                             oDatabase.Parameter("DashboardID", DashboardID))
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
