' Stores name and value pairs per user in the CustomParameters table. A CustomParameter is loaded
' by ID or created empty and written back through SaveToDB, which inserts while the ID is -1 and
' updates once the database has assigned one. The shared CustomParameters instance lists a user's
' parameters, finds a parameter's ID by user and name, and deletes rows by ID, optionally
' restricted to one user.
Imports System.Data
Imports System.Data.SqlClient

Public Class CustomParameter

    Dim oDatabase As Database = Database.Instance
    ''' <summary>
    ''' -1 until the row is read or inserted; SaveToDB tests it to pick insert or update.
    ''' </summary>
    Private _ID As Integer = -1
    Private _ParameterName As String
    Private _ParameterValue As String
    Private _UserID As Integer

    Public Property ParameterName() As String
        Get
            Return _ParameterName
        End Get
        Set(ByVal value As String)
            _ParameterName = value
        End Set
    End Property

    Public Property ParameterValue() As String
        Get
            Return _ParameterValue
        End Get
        Set(ByVal value As String)
            _ParameterValue = value
        End Set
    End Property

    Public Property UserID() As Integer
        Get
            Return _UserID
        End Get
        Set(ByVal value As Integer)
            _UserID = value
        End Set
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ByVal CustomParameterID As Integer)
        GetCustomParameterFromDB(CustomParameterID)
    End Sub

    ''' <summary>
    ''' Copies the matching row into the fields. If no row has the ID, nothing changes and _ID
    ''' remains -1, so saving creates a new row. Failures pop up a message and are logged rather
    ''' than thrown to the caller.
    ''' </summary>
    Public Sub GetCustomParameterFromDB(ByVal CustomParameterID As Integer)
        Dim CustomParameters As DataTable
        Try
            CustomParameters = oDatabase.SQLExecuteDataTable("SELECT * FROM CustomParameters WHERE ID=@ID", _
                                                             oDatabase.Parameter("ID", CustomParameterID))
            For Each dr As DataRow In CustomParameters.Rows
                _ID = CustomParameterID
                _ParameterName = dr("ParameterName")
                _ParameterValue = dr("ParameterValue")
                _UserID = dr("FKUserID")
            Next
        Catch ex As Exception
            Common.PopupError("Unable to load custom parameter from database.", "Error")
            Logger.debug("Error loading custom parameter: " & CustomParameterID & " - " & ex.Message.ToString())
        End Try
    End Sub

    Public Sub SaveToDB()
        ' For example, New() followed by SaveToDB inserts and sets _ID from the returned identity;
        ' calling SaveToDB again after changing ParameterValue updates that same row.
        If _ID > 0 Then
            UpdateRecordInDB()
        Else
            CreateRecordInDB()
        End If
    End Sub

    Private Sub UpdateRecordInDB()
        Dim sql As String = ""
        sql &= " UPDATE CustomParameters SET"
        sql &= " ParameterName=@ParameterName,"
        sql &= " ParameterValue=@ParameterValue,"
        sql &= " FKUserID=@UserID"
        sql &= " "
        ' Every column is rewritten, so all three properties must hold current values before an
        ' update.
        sql &= " WHERE ID=@ID"

        oDatabase.SQLExecuteNonQuery(sql, _
                                     oDatabase.Parameter("ParameterName", _ParameterName), _
                                     oDatabase.Parameter("ParameterValue", _ParameterValue), _
                                     oDatabase.Parameter("UserID", _UserID), _
                                     oDatabase.Parameter("ID", _ID))
    End Sub

    Private Sub CreateRecordInDB()
        Dim sql As String = ""
        sql &= " INSERT INTO CustomParameters ("
        sql &= "   ParameterName,"
        sql &= "   ParameterValue,"
        sql &= "   FKUserID"
        sql &= " ) VALUES ("
        sql &= "   @ParameterName,"
        sql &= "   @ParameterValue,"
        sql &= "   @UserID"
        ' The trailing SELECT @@IDENTITY returns the identity created by the insert in the same
        ' batch, and that value becomes _ID.
        sql &= " ) SELECT @@IDENTITY"

        _ID = oDatabase.SQLExecuteScalar(sql, _
                                         oDatabase.Parameter("ParameterName", _ParameterName), _
                                         oDatabase.Parameter("ParameterValue", _ParameterValue), _
                                         oDatabase.Parameter("UserID", _UserID))
    End Sub

End Class

Public Class CustomParameters
    Dim oDatabase As Database = Database.Instance
    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance

    Private Shared singleInstance As CustomParameters
    Public Shared ReadOnly Property Instance As CustomParameters
        Get
            If singleInstance Is Nothing Then
                singleInstance = New CustomParameters()
            End If
            Return singleInstance
        End Get
    End Property

    Public Function LoadCustomParameterList(ByVal UserID As Integer) As DataTable
        Dim sql As String = "SELECT * FROM CustomParameters WHERE FKUserID=@UserID"
        Return oDatabase.SQLExecuteDataTable(sql, oDatabase.Parameter("UserID", UserID))
    End Function

    ''' <summary>
    ''' Together with SaveToDB this lets a caller check whether a user already has a parameter of
    ''' that name before creating another.
    ''' </summary>
    Public Function GetCustomParameterID(ByVal UserID As Integer, ByVal ParameterName As String) As Integer
        Return oDatabase.SQLExecuteScalar("SELECT ID FROM CustomParameters WHERE FKUserID=@UserID AND ParameterName=@ParameterName", _
                                          oDatabase.Parameter("UserID", UserID), _
                                          oDatabase.Parameter("ParameterName", ParameterName))
    End Function

    ''' <summary>
    ''' Deletes by ID alone, whichever user owns the row.
    ''' </summary>
    Public Sub RemoveCustomParameter(ByVal ID As Integer)
        Dim sql As String = "DELETE FROM CustomParameters WHERE ID=@ID"
        oDatabase.SQLExecuteNonQuery(sql, oDatabase.Parameter("ID", ID))
    End Sub

    ''' <summary>
    ''' Also matches FKUserID, so nothing is deleted when the row belongs to a different user; for
    ''' example, ID 5 owned by user 2 is kept when called with user 3.
    ''' </summary>
    Public Sub RemoveCustomParameter(ByVal ID As Integer, ByVal UserID As Integer)
        Dim sql As String = "DELETE FROM CustomParameters WHERE FKUserID=@UserID AND ID=@ID"
        oDatabase.SQLExecuteNonQuery(sql, oDatabase.Parameter("UserID", UserID), oDatabase.Parameter("ID", ID))
    End Sub

End Class
