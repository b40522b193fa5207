' Holds connection settings shared across the program, the opened SQL Server connection for one
' instance, a check that classifies a database by its system tables, and SMTP mail sending.
' ConnectToDatabase must run before DatabaseConnection returns a usable connection, and it reads
' the shared DBConnectionString, which has to be set first. DatabaseType and sendEmail are shared
' and stand alone. Both catch their own errors, show a message box and return a fallback value
' instead of throwing.
Imports Microsoft.VisualBasic
Imports System
Imports FendeVik.Snapshot
Imports System.Data.SqlClient
Imports System.Net.Mail

Public Class clsCommonClass

    ''' <summary>
    ''' Two-by-one string arrays shared by every caller: the first index runs 0 to 1 and the second
    ''' only 0.
    ''' </summary>
    Public Shared SelectedInvoiceNumbersArray(1, 0) As String
    Public Shared SelectedSuppInvoiceNumbersArray(1, 0) As String

    Public Shared Property DBName As String
    Public Shared Property DBConnectionString As String
    Public Shared Property iDatabaseType As Integer

    Private Property _DBConnection As SqlConnection

    ''' <summary>
    ''' Builds a new connection on each call and replaces the previous field value. On any failure
    ''' it returns False and the field keeps the unopened connection.
    ''' </summary>
    Public Function ConnectToDatabase() As Boolean
        Try

            _DBConnection = New SqlConnection

            _DBConnection.ConnectionString = DBConnectionString

            _DBConnection.Open()

            ConnectToDatabase = True

        Catch ex As Exception
            ConnectToDatabase = False
        End Try

    End Function

    ''' <summary>
    ''' Returns Nothing until ConnectToDatabase has been called on this same instance.
    ''' </summary>
    Public Function DatabaseConnection() As SqlConnection
        DatabaseConnection = _DBConnection
    End Function

    ''' <summary>
    ''' Opens its own connection from connString and ignores the shared properties. It returns 1
    ''' when a table named SystemCore exists, 2 when either of the other two named tables exists,
    ''' and 0 otherwise.
    ''' </summary>
    Public Shared Function DatabaseType(ByVal connString As String) As Integer

        DatabaseType = 0 'Unknown

        Try

            Dim oDSO As SqlClient.SqlDataAdapter
            Dim oDs As DataSet
            Dim cSQL As String


            Dim oConn As New SqlConnection
            oConn.ConnectionString = connString
            oConn.Open()

            ' SystemCore is tested first, so a database holding both kinds of table reports 1.
            cSQL = ""

            cSQL = cSQL & "IF EXISTS(SELECT * FROM sys.tables WHERE name='SystemCore') "
            cSQL = cSQL & "BEGIN "
            cSQL = cSQL & "  SELECT 1 AS DatabaseType "
            cSQL = cSQL & "END "
            cSQL = cSQL & "ELSE "
            cSQL = cSQL & "BEGIN "
            cSQL = cSQL & "  IF EXISTS(SELECT * FROM sys.tables WHERE name='_etblSystem' OR name='_rtblSystem') "
            cSQL = cSQL & "  BEGIN"
            cSQL = cSQL & "    SELECT 2  AS DatabaseType "
            cSQL = cSQL & "  END ELSE BEGIN "
            cSQL = cSQL & "    SELECT 0 AS DatabaseType "
            cSQL = cSQL & "  END "
            cSQL = cSQL & "END"


            oDSO = New System.Data.SqlClient.SqlDataAdapter(cSQL, oConn)
            oDs = New DataSet
            oDSO.Fill(oDs, "DatabaseType")

            DatabaseType = CInt(oDs.Tables("DatabaseType").Rows(0)("DatabaseType"))

            oDs.Clear()
            oDs.Dispose()

            oConn.Close()
            oConn.Dispose()


        Catch Ex As Exception
            ' A connection error also yields 0, so callers cannot tell a failure from an unmatched
            ' database.
            MsgBox("Error accessing database. ")
            DatabaseType = 0
        End Try

    End Function

    ''' <summary>
    ''' Returns True only after Send completes. A non-numeric SMTPPort makes CInt throw, which ends
    ''' in the error box and a False result.
    ''' </summary>
    Public Shared Function sendEmail(ByVal SMTPServer As String, ByVal SMTPPort As String, ByVal RequireAuth As Boolean, ByVal SMTPUsername As String, ByVal SMTPPassword As String, ByVal ToEmail As String, ByVal FromEmail As String, ByVal FromName As String, ByVal BCCEmail As String, ByVal Subject As String, ByVal BodyText As String, Optional ByVal HtmlText As String = "", Optional ByVal EmailImage() As Byte = Nothing) As Boolean
        Dim smtp As System.Net.Mail.SmtpClient = Nothing
        Dim oMailMessage As System.Net.Mail.MailMessage = Nothing
        Try
            smtp = New System.Net.Mail.SmtpClient
            oMailMessage = New System.Net.Mail.MailMessage

            ' Default Windows credentials are never sent, so without RequireAuth the server
            ' receives no login.
            smtp.UseDefaultCredentials = False

            If RequireAuth = True Then
                smtp.Credentials = New Net.NetworkCredential(SMTPUsername, SMTPPassword)
            End If

            smtp.Port = CInt(SMTPPort)
            smtp.Host = SMTPServer

            oMailMessage = New MailMessage()

            ' Set the sender address of the mail message
            oMailMessage.From = New MailAddress(FromEmail, FromName)
            ' Set the recepient address of the mail message
            oMailMessage.To.Add(ToEmail)

            ' An empty BCCEmail means no blind copy is added.
            If BCCEmail <> "" Then
                oMailMessage.Bcc.Add(BCCEmail)
            End If

            ' Set the subject of the mail message
            oMailMessage.Subject = Subject

            If HtmlText <> "" Then
                ' The format gives a 14-digit suffix, for example "CashFlow-" followed by
                ' yyyyMMddhhmmss with a 12-hour hour. Replacing #imageuniqueid# in the HTML makes
                ' its cid reference match the ContentId set below.
                Dim imageid As String = "CashFlow-" & String.Format("{0:yyyyMMddhhmmss}", System.DateTime.Now)
                HtmlText = Replace(HtmlText, "#imageuniqueid#", imageid)
                oMailMessage.IsBodyHtml = True
                oMailMessage.Body = HtmlText

                Dim aaltHTML As AlternateView = AlternateView.CreateAlternateViewFromString(HtmlText, Nothing, System.Net.Mime.MediaTypeNames.Text.Html)
                ' The HTML alternate view, with its linked image, is attached only when image
                ' bytes are supplied; otherwise Body alone carries the HTML.
                If Not EmailImage Is Nothing Then
                    Dim LinkedImgData As LinkedResource = New LinkedResource(New System.IO.MemoryStream(EmailImage))
                    LinkedImgData.ContentId = imageid

                    aaltHTML.LinkedResources.Add(LinkedImgData)

                    oMailMessage.AlternateViews.Add(aaltHTML)
                End If
            Else
                oMailMessage.IsBodyHtml = False
                oMailMessage.Body = BodyText
            End If

            smtp.Send(oMailMessage)

            sendEmail = True
        Catch ex As Exception
            MsgBox("Unable to send email." & vbCrLf & vbCrLf & ex.Message.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error Sending Email")
            sendEmail = False
        Finally
            ' Disposing the message and client in Finally releases them whether sending succeeded
            ' or failed.
            If oMailMessage IsNot Nothing Then oMailMessage.Dispose()
            If smtp IsNot Nothing Then smtp.Dispose()
        End Try
    End Function
End Class
