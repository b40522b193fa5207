' Holds the logged-in user's identity and permission flags in one lazily created shared instance,
' and decides whether that user may run a given dashboard or report. Login or GetUserFromDB fills
' the identity fields. GetExtraPermissions and GetRolePermissions then read the user's own flags
' and the role's flags by the stored user id, so they must run after one of those two. Each public
' permission property is true when either the user's flag or the role's flag is set.
' GetAutomaticParameters fills date-valued dashboard parameters by name, relative to the current
' clock.
Imports FendeVik.Logger
Imports DevExpress.DashboardCommon
Imports DevExpress.DataAccess.Native
Imports DevExpress.Dashboard.Native
Imports DevExpress.Dashboard.Extensions
Imports DevExpress.Utils
Imports System.Globalization
Imports DevExpress.XtraEditors
Imports FendeVik.LookAndFeel
Imports System.Data.SqlClient

Public Class ReportingApp

    ''' <summary>
    ''' The shared instance, created on the first read of Instance and reused after that.
    ''' </summary>
    Private Shared singleInstance As ReportingApp
    Private oDatabase As Database = Database.Instance

    ''' <summary>
    ''' Each permission has two flags: the Login fields come from the user's own row and the Role
    ''' fields come from the joined role row. The public properties OR each pair together.
    ''' </summary>
    Private Property _IsAdminLogin As Boolean = False
    Private Property _IsAdminRole As Boolean = False
    Private Property _username As String = ""
    Private Property _displayname As String = ""
    Private Property _UserID As Integer
    ''' <summary>
    ''' Stays 0 until GetRolePermissions finds a role; AllowedToRunDashboard skips its role lookup
    ''' while this is 0.
    ''' </summary>
    Private Property _RoleID As Integer = 0

    Private Property _IsDashCreatorLogin As Boolean = False
    Private Property _IsDashEditorLogin As Boolean = False
    Private Property _IsDashDeletorLogin As Boolean = False
    Private Property _IsDashMigratorLogin As Boolean = False

    Private Property _IsDashCreatorRole As Boolean = False
    Private Property _IsDashEditorRole As Boolean = False
    Private Property _IsDashDeletorRole As Boolean = False
    Private Property _IsDashMigratorRole As Boolean = False

    ''' <summary>
    ''' Private, so the class can only be obtained through Instance.
    ''' </summary>
    Private Sub New()

    End Sub

    Public Shared ReadOnly Property Instance() As ReportingApp
        Get
            If singleInstance Is Nothing Then
                singleInstance = New ReportingApp
            End If
            Return singleInstance
        End Get
    End Property

    ''' <summary>
    ''' True when either the user row or the role grants admin. AllowedToRunDashboard and
    ''' AllowedToRunReport both return True at once when this is set.
    ''' </summary>
    Public ReadOnly Property IsAdmin() As Boolean
        Get
            If _IsAdminLogin = True Then
                Return True
            Else
                Return _IsAdminRole
            End If
        End Get
    End Property

    Public ReadOnly Property IsDashCreator() As Boolean
        Get
            If _IsDashCreatorLogin = True Then
                Return True
            Else
                Return _IsDashCreatorRole
            End If
        End Get
    End Property

    Public ReadOnly Property IsDashEditor() As Boolean
        Get
            If _IsDashEditorLogin = True Then
                Return True
            Else
                Return _IsDashEditorRole
            End If
        End Get
    End Property

    Public ReadOnly Property IsDashDeletor() As Boolean
        Get
            If _IsDashDeletorLogin = True Then
                Return True
            Else
                Return _IsDashDeletorRole
            End If
        End Get
    End Property

    Public ReadOnly Property IsDashMigrator() As Boolean
        Get
            If _IsDashMigratorLogin = True Then
                Return True
            Else
                Return _IsDashMigratorRole
            End If
        End Get
    End Property

    Public ReadOnly Property Username() As String
        Get
            Return _username
        End Get
    End Property

    Public ReadOnly Property DisplayName() As String
        Get
            Return _displayname
        End Get
    End Property

    Public ReadOnly Property UserID() As Integer
        Get
            Return _UserID
        End Get
    End Property

    Public ReadOnly Property RoleID() As Integer
        Get
            Return _RoleID
        End Get
    End Property

    ''' <summary>
    ''' Finds users by name regardless of case, then compares the stored password with
    ''' Encryption.Encrypt_Login of the given one, upper-casing both sides. On a match the identity
    ''' fields are set and True is returned. Every False result, including one caused by an
    ''' exception, sets Problem to a message the caller can show.
    ''' </summary>
    Public Function Login(ByVal username As String, ByVal password As String, Optional ByRef Problem As String = "") As Boolean
        Try
            Dim strProblem As String = ""
            Dim strSQLUserLogin As String = "SELECT id, username, password, isadmin, displayname FROM Users WHERE UPPER(username)=UPPER(@username)"
            Dim oDT = oDatabase.SQLExecuteDataTable(strSQLUserLogin, oDatabase.Parameter("username", username))
            If oDT.Rows.Count > 0 Then
                ' Both branches return, so only the first row the query yields decides the result.
                For Each oRow As DataRow In oDT.Rows
                    If oRow("Password").ToString.ToUpper = Encryption.Encrypt_Login(password).ToUpper Then
                        _IsAdminLogin = CType(oRow("isadmin"), Boolean)
                        ' The name is stored upper-cased, matching the UPPER comparison in the
                        ' query, and LoginLog writes it in this form.
                        _username = oRow("username").ToString.ToUpper
                        _displayname = oRow("displayname").ToString
                        _UserID = CType(oRow("id"), Integer)
                        Return True
                    Else
                        Problem = "Username or password was invalid."
                        Return False
                    End If
                Next
            Else
                Problem = "Username or password was invalid."
                Return False
            End If
        Catch ex As Exception
            Problem = "Unable to login."
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes one audit row for the current session, so call it after Login has set _username. Any
    ''' exception is swallowed, so a failed insert never reaches the caller.
    ''' </summary>
    Public Sub LoginLog(Optional ByVal AppType As String = "", Optional ByVal AppVersion As String = "")
        Try
            ' An empty version falls back to AppInfo.Version().
            If AppVersion = "" Then
                AppVersion = AppInfo.Version()
            End If

            Dim strSQL As String = ""

            strSQL = ""
            strSQL = "INSERT INTO LoginLog" & _
                                " (AppUsername," & _
                                " WindowsUsername," & _
                                " ComputerName," & _
                                " AppVersion," & _
                                " WindowsVersion," & _
                                " WindowsVersionString," & _
                                " AppType)" & _
                            " VALUES" & _
                                " (@AppUsername," & _
                                " @WindowsUsername," & _
                                " @ComputerName," & _
                                " @AppVersion," & _
                                " @WindowsVersion," & _
                                " @WindowsVersionString," & _
                                " @AppType)"
            ' Left cuts each value to the width given (50, 20 or 100 characters). For example, a
            ' 60-character machine name is stored as its first 50 characters.
            oDatabase.SQLExecuteNonQuery(strSQL, oDatabase.Parameter("AppUsername", Left(_username, 50)),
                                            oDatabase.Parameter("WindowsUsername", Left(Environment.UserName, 50)),
                                            oDatabase.Parameter("ComputerName", Left(Environment.MachineName, 50)),
                                            oDatabase.Parameter("AppVersion", Left(AppVersion, 20)),
                                            oDatabase.Parameter("WindowsVersion", Left(Environment.OSVersion.Version.ToString, 20)),
                                            oDatabase.Parameter("WindowsVersionString", Left(Environment.OSVersion.VersionString, 100)),
                                            oDatabase.Parameter("AppType", Left(AppType, 20)))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reloads identity by id instead of by name and password. Columns are read by position: 0 id,
    ''' 1 username, 3 isadmin and 4 displayname, so the Users column order returned by SELECT * must
    ''' stay as it is. Permission flags are not touched. The reader and command are closed in
    ''' Finally even if a read throws.
    ''' </summary>
    Public Sub GetUserFromDB(ByVal UserID As Integer)
        Dim oCMDUser As New SqlClient.SqlCommand
        oCMDUser.Connection = oDatabase.DatabaseConnection
        oCMDUser.CommandType = CommandType.Text
        oCMDUser.CommandText = "SELECT * FROM Users WHERE id=@UserID"
        oCMDUser.Parameters.AddWithValue("UserID", UserID)
        Dim oDR As SqlClient.SqlDataReader = oCMDUser.ExecuteReader
        Try
            If oDR.HasRows Then
                ' With no matching row, the identity fields keep whatever values they already had.
                While oDR.Read
                    _IsAdminLogin = oDR.GetBoolean(3)
                    _username = oDR.GetString(1).ToUpper
                    _displayname = oDR.GetString(4)
                    _UserID = oDR.GetInt32(0)
                End While
            End If
        Finally
            oDR.Close()
            oCMDUser.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the user's own dashboard flags for _UserID. Flags here are only ever set to True and
    ''' never cleared, so grants from an earlier call stay in place.
    ''' </summary>
    Public Sub GetExtraPermissions()
        Dim strSQL As String
        Dim oDT As DataTable

        strSQL = ""
        strSQL = "SELECT isDashCreator, isDashEditor, isDashDeletor, isDashMigrator FROM Users WHERE id=@UserID"
        oDT = oDatabase.SQLExecuteDataTable(strSQL, oDatabase.Parameter("UserID", _UserID))
        For Each oDR As DataRow In oDT.Rows
            If CType(oDR("isDashCreator"), Boolean) = True Then
                _IsDashCreatorLogin = True
            End If
            If CType(oDR("isDashEditor"), Boolean) = True Then
                _IsDashEditorLogin = True
            End If
            If CType(oDR("isDashDeletor"), Boolean) = True Then
                _IsDashDeletorLogin = True
            End If
            If CType(oDR("isDashMigrator"), Boolean) = True Then
                _IsDashMigratorLogin = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' The inner join returns no row when the user has no matching role, which leaves _RoleID at 0
    ''' and the role flags unchanged. As in GetExtraPermissions, flags are only ever set to True.
    ''' </summary>
    Public Sub GetRolePermissions()
        Dim strSQL As String
        Dim oDT As DataTable

        strSQL = ""
        strSQL = "SELECT U.ID, R.isadmin, R.isDashCreator, R.isDashEditor, R.IsDashDeletor, R.IsDashMigrator, R.ID AS RoleID FROM Users U INNER JOIN Roles R ON R.ID=U.RoleID AND U.ID=@UserID"
        oDT = oDatabase.SQLExecuteDataTable(strSQL, oDatabase.Parameter("UserID", _UserID))
        For Each oDR As DataRow In oDT.Rows
            ' The role id is recorded even when the role grants nothing, because
            ' AllowedToRunDashboard uses it for its role-level fallback.
            _RoleID = CType(oDR("RoleID"), Integer)
            If CType(oDR("isadmin"), Boolean) = True Then
                _IsAdminRole = True
            End If
            If CType(oDR("isDashCreator"), Boolean) = True Then
                _IsDashCreatorRole = True
            End If
            If CType(oDR("isDashEditor"), Boolean) = True Then
                _IsDashEditorRole = True
            End If
            If CType(oDR("isDashDeletor"), Boolean) = True Then
                _IsDashDeletorRole = True
            End If
            If CType(oDR("isDashMigrator"), Boolean) = True Then
                _IsDashMigratorRole = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks in this order: admin grants everything, then a user-level row with Allowed true
    ''' grants, then the role-level row decides if a role is known. For example, with no user row
    ''' and role 3 having Allowed = 1, the result is True. Any exception gives False.
    ''' </summary>
    Public Function AllowedToRunDashboard(ByVal DashboardID As Integer) As Boolean
        If IsAdmin = True Then
            Return True
        Else
            Try
                Dim oBool As Boolean = False
                oBool = oDatabase.SQLExecuteScalar("SELECT Allowed FROM DashboardPermissions WHERE FKDashboardID=@DashboardID AND UserID=@UserID", oDatabase.Parameter("DashboardID", DashboardID),
                                oDatabase.Parameter("UserID", _UserID))

                If oBool = True Then
                    Return True
                Else
                    If _RoleID > 0 Then
                        oBool = oDatabase.SQLExecuteScalar("SELECT Allowed FROM DashboardPermissions WHERE FKDashboardID=@DashboardID AND roleid=@RoleID", oDatabase.Parameter("DashboardID", DashboardID),
                                                oDatabase.Parameter("RoleID", _RoleID))
                    End If
                    Return oBool
                End If

            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Consults only the user-level ReportPermissions row, with no role fallback, using a command
    ''' on the shared connection. When no row exists, ExecuteScalar returns Nothing, which CType
    ''' turns into False.
    ''' </summary>
    Public Function AllowedToRunReport(ByVal ReportID As Integer) As Boolean
        If IsAdmin = True Then
            Return True
        Else
            Try
                Dim oCMDRole As New SqlClient.SqlCommand
                oCMDRole.Connection = oDatabase.DatabaseConnection
                oCMDRole.CommandType = CommandType.Text
                oCMDRole.CommandText = "SELECT Allowed FROM ReportPermissions WHERE FKReportID=@ReportID AND UserID=@UserID"
                oCMDRole.Parameters.AddWithValue("UserID", _UserID)
                oCMDRole.Parameters.AddWithValue("ReportID", ReportID)

                Return CType(oCMDRole.ExecuteScalar, Boolean)
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Each check upper-cases the name, so matching ignores case. Names not listed leave Value
    ''' unchanged. Month boundaries start from the current month's first day, built by parsing
    ''' "01/MM/yyyy" with the invariant culture.
    ''' </summary>
    Public Sub GetAutomaticParameters(ByRef param As DashboardParameter)
        If param.Name.ToUpper = "CURRENT_DATE" Then
            param.Value = Now.Date
        End If

        If param.Name.ToUpper = "CURRENT_MONTH_START_DATE" Then
            ' Right("0" & Month, 2) pads the month to two digits so "dd/MM/yyyy" parses; month 3
            ' becomes "03".
            param.Value = Date.ParseExact("01/" & Microsoft.VisualBasic.Right("0" & Month(Now), 2) & "/" & Year(Now), "dd/MM/yyyy", CultureInfo.InvariantCulture)
        End If

        If param.Name.ToUpper = "CURRENT_MONTH_END_DATE" Then
            ' The first of next month minus one day gives the last day of this month, which
            ' handles 28- to 31-day months and leap years.
            param.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, Date.ParseExact("01/" & Microsoft.VisualBasic.Right("0" & Month(Now), 2) & "/" & Year(Now), "dd/MM/yyyy", CultureInfo.InvariantCulture)))
        End If

        If param.Name.ToUpper = "PRIOR_MONTH_START_DATE" Then
            ' One month before this month's first day; in January this rolls back to December of
            ' the previous year.
            param.Value = DateAdd(DateInterval.Month, -1, Date.ParseExact("01/" & Microsoft.VisualBasic.Right("0" & Month(Now), 2) & "/" & Year(Now), "dd/MM/yyyy", CultureInfo.InvariantCulture))
        End If

        If param.Name.ToUpper = "PRIOR_MONTH_END_DATE" Then
            ' The day before this month's first day is the last day of the prior month.
            param.Value = DateAdd(DateInterval.Day, -1, Date.ParseExact("01/" & Microsoft.VisualBasic.Right("0" & Month(Now), 2) & "/" & Year(Now), "dd/MM/yyyy", CultureInfo.InvariantCulture))
        End If

        If param.Name.ToUpper = "CURRENT_CALENDAR_YEAR_START_DATE" Then
            param.Value = Date.ParseExact("01/01/" & Year(Now), "dd/MM/yyyy", CultureInfo.InvariantCulture)
        End If

        If param.Name.ToUpper = "CURRENT_CALENDAR_YEAR_END_DATE" Then
            param.Value = Date.ParseExact("31/12/" & Year(Now), "dd/MM/yyyy", CultureInfo.InvariantCulture)
        End If

        If param.Name.ToUpper = "CURRENT_WEEK_START_DATE" Then
            ' Weeks start on Sunday because GetStartOfWeek subtracts DayOfWeek, where Sunday is 0;
            ' adding 6 days gives Saturday as the week end.
            param.Value = GetStartOfWeek(Now.Date)
        End If

        If param.Name.ToUpper = "CURRENT_WEEK_END_DATE" Then
            param.Value = GetStartOfWeek(Now.Date).AddDays(6)
        End If

        If param.Name.ToUpper = "CURRENT_WORK_WEEK_START_DATE" Then
            ' Monday and Friday are 1 and 5 days after that Sunday. When today is Sunday, the work
            ' week is the Monday to Friday that follows.
            param.Value = GetStartOfWeek(Now.Date).AddDays(1) '+1 because it starts monday
        End If

        If param.Name.ToUpper = "CURRENT_WORK_WEEK_END_DATE" Then
            param.Value = GetStartOfWeek(Now.Date).AddDays(5)
        End If

    End Sub

    ''' <summary>
    ''' Goes back DayOfWeek days; a Wednesday (3) moves back 3 days to the Sunday before it. XDate
    ''' is passed ByRef but is not changed.
    ''' </summary>
    Public Function GetStartOfWeek(ByRef XDate As Date) As Date
        Return XDate.AddDays(-XDate.DayOfWeek)
    End Function
End Class
