' Stores named connection strings per dashboard in the CustomConnections table and supplies the
' application's own SQL Server connection to DevExpress data access. A CustomConnection is loaded
' by ID or created empty; SaveToDB then inserts it while its ID is still -1 and updates it
' afterwards. CustomConnections is a shared instance that lists all stored connections with their
' dashboard names and finds an ID by dashboard and name. CustomConnectionProviderService is handed
' to DevExpress as its IConnectionProviderService and opens a connection built from
' BusSysDatabase.
Imports System.Data
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Imports Pervasive.Data.SqlClient
Imports Npgsql
Imports DevExpress.DataAccess.Sql
Imports DevExpress.DataAccess.Wizard.Services
Imports DevExpress.DataAccess.ConnectionParameters
Imports System.ComponentModel
Imports FendeVik.Snapshot.BO


Public Class CustomConnection


    Dim oDatabase As Database = Database.Instance
    ''' <summary>
    ''' -1 means not yet stored; SaveToDB relies on this to choose insert over update.
    ''' </summary>
    Private _ID As Integer = -1
    Private _ConnectionName As String
    Private _ConnectionString As String
    Private _DashboardID As Integer

    Public Property ConnectionName() As String
        Get
            Return _ConnectionName
        End Get
        Set(ByVal value As String)
            _ConnectionName = value
        End Set
    End Property

    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property

    Public Property DashboardID() As Integer
        Get
            Return _DashboardID
        End Get
        Set(ByVal value As Integer)
            _DashboardID = value
        End Set
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ByVal CustomConnectionID As Integer)
        GetCustomConnectionFromDB(CustomConnectionID)
    End Sub

    ''' <summary>
    ''' Fills the fields from the row with this ID. With no matching row the fields keep their
    ''' values and _ID stays -1, so a later SaveToDB inserts a new record. Errors are shown in a
    ''' popup and logged, not rethrown.
    ''' </summary>
    Public Sub GetCustomConnectionFromDB(ByVal CustomConnectionID As Integer)
        Dim CustomConnections As DataTable
        Try
            CustomConnections = oDatabase.SQLExecuteDataTable("SELECT * FROM CustomConnections WHERE ID=@ID", _
                                                          oDatabase.Parameter("ID", CustomConnectionID))
            For Each dr As DataRow In CustomConnections.Rows
                _ID = CustomConnectionID
                _ConnectionName = dr("ConnectionName")
                _ConnectionString = dr("ConnectionString")
                _DashboardID = dr("FKDashboardID")
            Next
        Catch ex As Exception
            Common.PopupError("Unable to load custom connection from database.", "Error")
            Logger.debug("Error loading custom connection: " & CustomConnectionID & " - " & ex.Message.ToString())
        End Try
    End Sub

    Public Sub SaveToDB()
        ' Example: a new object has _ID -1, so the first call inserts; if the database returns
        ' identity 42, _ID becomes 42 and the next call updates row 42.
        If _ID > 0 Then
            UpdateRecordInDB()
        Else
            CreateRecordInDB()
        End If
    End Sub

    Private Sub UpdateRecordInDB()
        Dim sql As String = ""
        sql &= " UPDATE CustomConnections SET"
        sql &= " ConnectionName=@ConnectionName,"
        sql &= " ConnectionString=@ConnectionString,"
        sql &= " FKDashboardID=@DashboardID"
        sql &= " "
        sql &= " WHERE ID=@ID"

        oDatabase.SQLExecuteNonQuery(sql, _
                                     oDatabase.Parameter("ConnectionName", _ConnectionName), _
                                     oDatabase.Parameter("ConnectionString", _ConnectionString), _
                                     oDatabase.Parameter("DashboardID", _DashboardID), _
                                     oDatabase.Parameter("ID", _ID))
    End Sub

    Private Sub CreateRecordInDB()
        Dim sql As String = ""
        sql &= " INSERT INTO CustomConnections ("
        sql &= "   ConnectionName,"
        sql &= "   ConnectionString,"
        sql &= "   FKDashboardID"
        sql &= " ) VALUES ("
        sql &= "   @ConnectionName,"
        sql &= "   @ConnectionString,"
        sql &= "   @DashboardID"
        ' SELECT @@IDENTITY runs in the same batch after the insert and returns the new identity
        ' value, which SQLExecuteScalar hands back as _ID.
        sql &= " ) SELECT @@IDENTITY"

        _ID = oDatabase.SQLExecuteScalar(sql, _
                                         oDatabase.Parameter("ConnectionName", _ConnectionName), _
                                         oDatabase.Parameter("ConnectionString", _ConnectionString), _
                                         oDatabase.Parameter("DashboardID", _DashboardID))
    End Sub

End Class

Public Class CustomConnectionProviderService
    Implements IConnectionProviderService


    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private ReadOnly connectionStorageService As IConnectionStorageService


    Public Sub New(ByVal connectionStorageService As IConnectionStorageService)
        Me.connectionStorageService = connectionStorageService
    End Sub

    ''' <summary>
    ''' The connection returned is always named Application and built from BusSysDatabase's
    ''' connection string with an XPO provider prefix, whatever connectionName is requested; the
    ''' name appears only in the error message.
    ''' </summary>
    Public Function LoadConnection(ByVal connectionName As String) As SqlDataConnection Implements IConnectionProviderService.LoadConnection
        Try
            Dim c As New SqlDataConnection()
            c.Name = "Application"
            c.ConnectionString = "XpoProvider=MSSqlServer;" + oBusSysDatabase.ConnectionString()
            With c
                ' Open runs while the real connection string is set; it is overwritten afterwards,
                ' so anything reading ConnectionString from the returned object sees only the
                ' placeholder.
                .Open()
                .ConnectionString = "[Hidden]"
            End With
            Return c
        Catch ex As Exception
            Throw New InvalidOperationException(("Error connecting to datasource '" & connectionName & "'."))
        End Try
    End Function

End Class

Public Class CustomConnections
    Dim oDatabase As Database = Database.Instance
    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance

    Private Shared singleInstance As CustomConnections
    Public Shared ReadOnly Property Instance As CustomConnections
        Get
            If singleInstance Is Nothing Then
                singleInstance = New CustomConnections()
            End If
            Return singleInstance
        End Get
    End Property

    ''' <summary>
    ''' The LEFT OUTER JOIN keeps connections with no matching dashboard, giving them a null
    ''' DashboardName; RTRIM strips trailing spaces from the name. The adapter opens and closes the
    ''' connection itself if it is closed.
    ''' </summary>
    Public Function LoadCustomConnectionsList() As DataTable
        Dim sql As String
        Dim adp As SqlDataAdapter
        Dim dt As DataTable
        sql = "SELECT CC.*, RTRIM(D.DashboardName) AS DashboardName FROM CustomConnections CC " & _
              "LEFT OUTER JOIN Dashboard D ON D.DashboardID=CC.FKDashboardID"
        adp = New SqlDataAdapter(sql, oDatabase.DatabaseConnection)
        dt = New DataTable
        adp.Fill(dt)
        Return dt
    End Function

    ''' <summary>
    ''' Finds the record for a dashboard and connection name pair, letting a caller learn an
    ''' existing ID before saving a new CustomConnection.
    ''' </summary>
    Public Function GetCustomConnectionID(ByVal DashboardID As Integer, ByVal ConnectionName As String) As Integer
        Return oDatabase.SQLExecuteScalar("SELECT ID FROM CustomConnections WHERE FKDashboardID=@DashboardID AND ConnectionName=@ConnectionName", _
                                          oDatabase.Parameter("DashboardID", DashboardID), _
                                          oDatabase.Parameter("ConnectionName", ConnectionName))
    End Function

End Class
