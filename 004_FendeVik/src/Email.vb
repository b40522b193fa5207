#Region " Imports "
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.Net
Imports System.Net.Mail

#End Region

Public Module Email

    Public Function sendEmail(ByVal SMTPServer As String, ByVal SMTPPort As String, ByVal RequireAuth As Boolean, ByVal SMTPUsername As String, ByVal SMTPPassword As String, ByVal ToEmail As String, ByVal FromEmail As String, ByVal FromName As String, ByVal CCEmail As String, ByVal BCCEmail As String, ByVal Subject As String, ByVal BodyText As String, Optional ByVal HtmlText As String = "", Optional ByVal EmailImage() As Byte = Nothing) As Boolean

        Try

            'Setup Email
            Dim smtp As New System.Net.Mail.SmtpClient
            Dim sent As Mail.MailMessage = New Mail.MailMessage

            Try

                'Setup password
                smtp.UseDefaultCredentials = False

                If RequireAuth Then
                    smtp.Credentials = New System.Net.NetworkCredential(SMTPUsername, SMTPPassword)
                End If

                smtp.Port = CInt(SMTPPort)
                smtp.Host = SMTPServer


                'Assign email addresses
                sent.Dispose()
                sent = New System.Net.Mail.MailMessage
                sent.From = New System.Net.Mail.MailAddress(FromEmail, FromName)
                sent.To.Add(ToEmail)

                'Optionally add CC and BCC
                If CCEmail <> "" Then sent.CC.Add(CCEmail)
                If BCCEmail <> "" Then sent.Bcc.Add(BCCEmail)

                'Assign subject and body
                sent.Subject = Subject

                'If we specified an HTML Body then use to the body html
                If HtmlText <> "" Then

                    'This unique ID value will be replaced in our HTML to specify which image to use if we select
                    Dim uniqueimageid As String = "imageattachment-" & String.Format("{0:yyyyMMddhhmmss}", Date.Now)

                    'Inject our unique ID into our html we are sending before sending it
                    HtmlText = Replace(HtmlText, "#imageuniqueid#", uniqueimageid)

                    'Create our HTML body message
                    sent.IsBodyHtml = True
                    sent.Body = HtmlText

                    'Create our alternate view html
                    Dim htmlView As AlternateView = AlternateView.CreateAlternateViewFromString(HtmlText, Nothing, Net.Mime.MediaTypeNames.Text.Html)

                    'Add the correpsonding image to the HTML
                    If Not EmailImage Is Nothing Then

                        'Create our body image attachment
                        Dim image As LinkedResource = New LinkedResource(New System.IO.MemoryStream(EmailImage))
                        image.ContentId = uniqueimageid

                        'Link the resource to our HTML view
                        htmlView.LinkedResources.Add(image)

                        'Add the HTML to our mail message
                        sent.AlternateViews.Add(htmlView)

                    Else

                        htmlView.Dispose()

                    End If


                Else

                    'Otherwise send a normal text body message which uses the body text field
                    sent.IsBodyHtml = False
                    sent.Body = BodyText

                End If

                smtp.Send(sent)
                Return True

            Finally
                sent.Dispose()
                smtp.Dispose()
            End Try

        Catch ex As Exception
            Return False

        End Try


    End Function

End Module
