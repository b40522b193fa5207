''' <summary>
''' Holds each user's default dashboard in a cached list and keeps it in step with the
''' DefaultDashboard table. LoadDefaultList reads the table on first use, and MyDefault and the
''' status checks read from the cache. AddAsMyDefault first clears the current user's default
''' through RemoveAsMyDefault, then adds the new one to both cache and table, so adding a default
''' replaces the previous one. DashboardUser carries the dashboard and user pair, and
''' DefaultDashboard adds nothing to it. If a removal fails, the cache is dropped so the next read
''' reloads from the table.
''' </summary>
Public Class DashboardUser
    Public Property DashboardID As Long
    Public Property UserID As Long
End Class

Public Class DefaultDashboard
    Inherits DashboardUser
End Class

Public Class DefaultDashboards
    Dim oDatabase As Database = Database.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance


    Private Shared singleInstance As DefaultDashboards
    Public Shared ReadOnly Property Instance() As DefaultDashboards
        Get
            If singleInstance Is Nothing Then singleInstance = New DefaultDashboards()
            Return singleInstance
        End Get
    End Property

    Private _DefaultList As List(Of DefaultDashboard)
    ''' <summary>
    ''' Returns the cache itself, so the Add and Remove calls below change the shared list directly.
    ''' A forced refresh reads the table once.
    ''' </summary>
    Public ReadOnly Property LoadDefaultList(Optional ForceRefresh As Boolean = False) As List(Of DefaultDashboard)
        Get
            If ForceRefresh = True Then RefreshDefaults()
            If IsNothing(_DefaultList) Then RefreshDefaults()

            Return _DefaultList
        End Get
    End Property

    Public Sub RefreshDefaults()
        Dim NewDefaultList As New List(Of DefaultDashboard)

        Dim oDataTable As DataTable
        oDataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM DefaultDashboard")

        For Each oRow As DataRow In oDataTable.Rows
            Dim AFavorite As New DefaultDashboard


            AFavorite.DashboardID = CInt(oRow("DashboardId_Fk"))
            AFavorite.UserID = CInt(oRow("UserId_Fk"))

            NewDefaultList.Add(AFavorite)
        Next
        _DefaultList = NewDefaultList
    End Sub

    ''' <summary>
    ''' Takes the first cached default for the current user. With none, Return Nothing yields 0 for
    ''' an Integer.
    ''' </summary>
    Public ReadOnly Property MyDefault As Integer
        Get
            Dim oUserDefaults = GetDefaultsByUserID(oReportingApp.UserID)

            If oUserDefaults.Any Then
                Return oUserDefaults.FirstOrDefault.DashboardID
            End If

            Return Nothing
        End Get
    End Property

    Public ReadOnly Property GetDefaultsByUserID(ByVal UserID As Long) As List(Of DefaultDashboard)
        Get
            Dim aDefaultList = (From i In Me.LoadDefaultList Where i.UserID = UserID).ToList
            Return aDefaultList
        End Get
    End Property

    Public Function GetDefaultStatusByDashboardIDAndUserID(ByVal DashboardID As Long, ByVal UserID As Long) As Boolean
        Dim favoriteCount = (From i In Me.LoadDefaultList Where i.UserID = UserID Where i.DashboardID = DashboardID).Any

        Return favoriteCount
    End Function

    Public Function GetMyDefaultStatusByDashboardID(ByVal DashboardID As Long) As Boolean
        Return GetDefaultStatusByDashboardIDAndUserID(DashboardID, oReportingApp.UserID)
    End Function

    Public Sub AddAsMyDefault(ByVal DashboardID As Long)
        If Not GetMyDefaultStatusByDashboardID(DashboardID) Then
            ' Clearing first means the insert replaces the user's old default rather than adding a
            ' second one. It runs only when the chosen dashboard is not already the default.
            RemoveAsMyDefault()

            Me.LoadDefaultList.Add(New DefaultDashboard With {.DashboardID = DashboardID, .UserID = oReportingApp.UserID})

            Dim SQL As String
            ' With no column list, the values rely on the table ordering its user column before
            ' its dashboard column.
            SQL = "INSERT INTO DefaultDashboard VALUES (@UserID, @DashboardID)"
            oDatabase.SQLExecuteNonQuery(SQL, oDatabase.Parameter("UserID", oReportingApp.UserID),
                                         oDatabase.Parameter("DashboardID", DashboardID))
        End If
    End Sub

    Public Sub RemoveAsMyDefault()
        Try
            Dim lUserID = oReportingApp.UserID
            ' With no entry for the user, FirstOrDefault gives Nothing and Remove finds nothing to
            ' remove.
            Dim OriginalDefault = (From i In Me.LoadDefaultList Where i.UserID = oReportingApp.UserID).FirstOrDefault
            Me.LoadDefaultList.Remove(OriginalDefault)

            Dim SQL As String 'Only one default per user
            SQL = "DELETE FROM DefaultDashboard WHERE UserId_Fk=@UserID"
            oDatabase.SQLExecuteNonQuery(CType(Nothing, SqlTransaction), SQL, oDatabase.Parameter("UserID", oReportingApp.UserID))
        Catch ex As Exception
            ' Clearing the cache forces the next LoadDefaultList to reread the table, since the
            ' cache may already have lost an entry the failed delete kept. The exception is then
            ' rethrown.
            _DefaultList = Nothing
            Throw
        End Try
    End Sub

End Class
