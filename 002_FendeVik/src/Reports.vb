' Records which reports each user marks as favorite, as user and report id pairs in
' ReportFavorites, through a lazily created shared instance. AddAsFavorite deletes the pair before
' inserting it, so repeated calls leave one row per user and report. IsFavorite asks the database
' to return 1 or 0.
Imports FendeVik.Logger
Imports FirebirdSql
Imports FirebirdSql.Data.FirebirdClient
Imports FendeVik.Common
Imports Pervasive.Data.SqlClient
Imports System
Imports System.Data.OleDb
Imports ADODB
Imports Npgsql
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Public Class Reports

    Private oDatabase As Database = Database.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private oReportingApp As ReportingApp = ReportingApp.Instance
    Private Shared singleInstance As Reports

    Public Sub New()

    End Sub

    Public Shared ReadOnly Property Instance() As Reports
        Get
            If singleInstance Is Nothing Then
                singleInstance = New Reports
            End If
            Return singleInstance
        End Get
    End Property

    ''' <summary>
    ''' Deleting and then inserting keeps the pair unique without a separate existence check. The
    ''' INSERT names no columns, so it relies on the table's column order being user id first, then
    ''' report id.
    ''' </summary>
    Public Sub AddAsFavorite(ByVal ReportID As Integer, ByVal UserID As Integer)
        'Remove any previous records if exists
        DeleteFavorite(ReportID, UserID)

        'Then insert anew
        Dim strSQL As String = "INSERT INTO ReportFavorites VALUES (@UserID, @ReportID)"
        oDatabase.SQLExecuteNonQuery(strSQL, oDatabase.Parameter("UserID", UserID), oDatabase.Parameter("ReportID", ReportID))
    End Sub

    Public Sub DeleteFavorite(ByVal ReportID As Integer, ByVal UserID As Integer)
        Dim strSQL As String = "DELETE FROM ReportFavorites WHERE FKUserID=@UserID AND FKReportID=@ReportID"
        oDatabase.SQLExecuteNonQuery(strSQL, oDatabase.Parameter("UserID", UserID), oDatabase.Parameter("ReportID", ReportID))
    End Sub

    Public Function IsFavorite(ByVal ReportID As Integer, ByVal UserID As Integer) As Boolean
        Dim strSQL As String = "IF EXISTS(SELECT * FROM ReportFavorites WHERE FKUserID=@UserID AND FKReportID=@ReportID) SELECT 1 ELSE SELECT 0"

        ' The database returns 1 or 0, which is converted to Boolean on return.
        Return oDatabase.SQLExecuteScalar(strSQL, oDatabase.Parameter("UserID", UserID), oDatabase.Parameter("ReportID", ReportID))
    End Function

End Class
