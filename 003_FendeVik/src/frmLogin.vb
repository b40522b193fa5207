Imports System.Xml
Imports System.Threading

Public Class frmLogin
    Private oDatabase As Database = Database.Instance
    Private oReportingApp As ReportingApp = ReportingApp.Instance

    Private bsCompanies As New BindingSource

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf frmLogin_Load
        AddHandler cmdLogin.Click, AddressOf cmdLogin_Click
    End Sub

    ''' <summary>
    ''' Shows the version and the saved user name, and the password when it was saved; logs in at once
    ''' for /AUTOLOGIN with a saved password. The update check runs in the background.
    ''' </summary>
    Private Sub frmLogin_Load(sender As Object, e As EventArgs)
        bsiVersion.Caption = "v" & Application.ProductVersion
        txtUsername.Text = GetUserSetting("Username")
        checkeditSavePassword.Checked = (GetUserSetting("SavePassword") = "True")
        If checkeditSavePassword.Checked Then
            txtPassword.Text = Decrypt_Login(GetUserSetting("Password"))
            If CommandLineParameters.AutoLogin Then Me.BeginInvoke(Sub() cmdLogin.PerformClick())
        End If
        Dim CheckUpdate As New Thread(AddressOf WebUpdater)
        CheckUpdate.IsBackground = True
        CheckUpdate.Start()
    End Sub

    Private Sub cmdLogin_Click(sender As Object, e As EventArgs)
        Dim Problem As String = ""
        If Not oReportingApp.Login(txtUsername.Text, txtPassword.Text, Problem) Then
            Common.PopupError(Problem, "Login failed")
            Exit Sub
        End If
        oReportingApp.GetRolePermissions()
        oReportingApp.GetExtraPermissions()
        oReportingApp.LoginLog()
        SetUserSetting("Username", txtUsername.Text)
        SetUserSetting("SavePassword", checkeditSavePassword.Checked.ToString)
        SetUserSetting("Password", If(checkeditSavePassword.Checked, Encrypt_Login(txtPassword.Text), ""))
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmLogin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.cmdLogin.PerformClick()
            e.Handled = True
        ElseIf e.KeyChar = ChrW(Keys.Escape) Then
            Me.cmdCancel.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub UpdateDatabaseName()
    End Sub

#Region " Settings "
    Private Sub cmdSettings_Click(sender As Object, e As EventArgs) Handles cmdSettings.Click
        Dim fDBSettings As frmDBSettings = New frmDBSettings

        If fDBSettings.ShowDialog() = DialogResult.OK Then
        End If
        fDBSettings.Dispose()

        UpdateDatabaseName()
    End Sub
#End Region

#Region "Double click"
    Private Sub frmLogin_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick
    End Sub
#End Region

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs)
    End Sub

#Region "Do Update"
    Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click
        If Common.Popup("Warning: Running this update will mean Snapshot will not work for other users in the organisation until they also update." + vbNewLine + "If you use the web version of Snapshot, this will also need to be updated." + vbNewLine + "Would you like to continue ?", "Update Warning", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            Dim RunUpdate As New Threading.Thread(AddressOf RunUpdater)
            RunUpdate.Start()
        End If
    End Sub

    Private Sub RunUpdater()
        Try
            'Update button to grayed out
            Me.BeginInvoke(Sub() updatecmdBtn(False))
            Dim updateAvailability = UpdateAvailable()
            If updateAvailability.Item1 Then
                Me.BeginInvoke(Sub() BeginDownload(updateAvailability.Item2))
            Else
                Me.BeginInvoke(Sub() NoUpdateNeeded())
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub updatecmdBtn(ByVal e As Boolean)
        cmdUpdate.Enabled = e
    End Sub

    Private Sub NoUpdateNeeded()
    End Sub

    Private Sub BeginDownload(dLink As String)
        Dim splashForm As New frmDownloadScreen(dLink)
        If splashForm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Try
                'Update the button back to enabled if cancelled
                Me.BeginInvoke(Sub() updatecmdBtn(True))
            Catch ex As Exception
            End Try
        End If
        splashForm.Dispose()
    End Sub
#End Region

#Region "Web updater"

    Private Sub WebUpdater()
        Try
            Dim updateAvailability = UpdateAvailable()
            If updateAvailability.Item1 Then
                Me.BeginInvoke(Sub() updatecmdBtn(True))

                Me.BeginInvoke(Sub() Tooltip())
            Else
                Me.BeginInvoke(Sub() updatecmdBtn(False))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Tooltip()
        Me.Height = Me.Height + 40
        lblUpdate.Visible = True
    End Sub
#End Region

#Region "Check for updates"
    Private Function UpdateAvailable() As Tuple(Of Boolean, String)
        Try
            'The 2 values for our tuples, to check if an update is needed, and also for the update itself
            Dim numbers As New List(Of Tuple(Of String, Integer))
            'The current version that the user is running
            Dim currentVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
            'Create a web request to our xml file, with a Timeout of 10 seconds.
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(My.Settings.FendeVik_UpdateURL)
            request.Timeout = 10000
            'Get the response from this request via a web response
            Using response As System.Net.WebResponse = request.GetResponse()
                'Output this response as a stream, as we need to read through each part of the xml
                Dim dataStream As IO.Stream = response.GetResponseStream()
                Dim downloadLink As String = ""
                'Wait a few seconds, simulate a "big" file being downloaded
                System.Threading.Thread.Sleep(2000)
                'Create an xml document to load our stream into, so we can hunt through it with xpath
                Dim xdoc As New XmlDocument()
                xdoc.XmlResolver = Nothing
                xdoc.Load(dataStream)
                response.Close()
                Dim xmlnode As XmlNodeList = xdoc.SelectNodes("//PlusSoftware/Snapshot/Version")
                'Now go through each node of Version
                For Each node As XmlNode In xmlnode
                    'We expect a version to have child nodes, so we check for this as well
                    If node.HasChildNodes Then
                        'Check the children, and retrieve the download url
                        For Each childnode As XmlNode In node.ChildNodes
                            If IsNumeric(childnode.InnerText) Then
                                numbers.Add(New Tuple(Of String, Integer)(childnode.Name, CInt(childnode.InnerText)))
                            Else
                                If childnode.Name = "File" Then
                                    downloadLink = childnode.InnerText
                                End If
                            End If
                        Next
                    End If
                Next
                'If we have values from our xml, then continue to check for an update and if available, download it
                If numbers.Any() Then
                    'Get our most recent version listed on our xml.
                    Dim major As Integer = numbers.Where(Function(w) w.Item1 = "Major").Last().Item2
                    Dim minor As Integer = numbers.Where(Function(w) w.Item1 = "Minor").Last().Item2
                    Dim build As Integer = numbers.Where(Function(w) w.Item1 = "Build").Last().Item2
                    Dim revision As Integer = numbers.Where(Function(w) w.Item1 = "Revision").Last().Item2
                    'Now our long check to see if we have an update or not
                    If AppInfo.MajorVersion() < major Then
                        Return New Tuple(Of Boolean, String)(True, downloadLink)
                    ElseIf AppInfo.MajorVersion() = major Then
                        If AppInfo.MinorVersion < minor Then
                            Return New Tuple(Of Boolean, String)(True, downloadLink)
                        ElseIf AppInfo.MinorVersion = minor Then
                            If AppInfo.BuildVersion < build Then
                                Return New Tuple(Of Boolean, String)(True, downloadLink)
                            ElseIf AppInfo.BuildVersion = build Then
                                If AppInfo.RevisionVersion < revision Then
                                    Return New Tuple(Of Boolean, String)(True, downloadLink)
                                End If
                            End If
                        End If
                    End If
                End If
            End Using
        Catch ex As Exception
            Logger.errorlog(ex.Message.ToString, ex)
        End Try
        Return New Tuple(Of Boolean, String)(False, "")
    End Function
#End Region
End Class
