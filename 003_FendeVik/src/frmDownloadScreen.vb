Imports System.ComponentModel
Imports System.Net

''' <summary>
''' Downloads the update named by update.xml's File link into the temp folder, showing the
''' progress, then starts it. Cancel stops the download and closes with DialogResult.Cancel.
''' </summary>
Public Class frmDownloadScreen
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly _DownloadLink As String
    ''' <summary>
    ''' WithEvents lets the Handles clauses below receive this client's progress and completion
    ''' events.
    ''' </summary>
    Private WithEvents Downloader As New WebClient()
    Friend WithEvents lblStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pbDownload As ProgressBar
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton

    ''' <summary>Where the file is saved.</summary>
    Public ReadOnly Property DownloadedFile As String

    Public Sub New(DownloadLink As String)
        _DownloadLink = DownloadLink
        ' Only the last path segment of the link names the file, so a link ending
        ' "/files/setup.exe" saves to setup.exe in the temp folder. An invalid link makes the
        ' constructor throw.
        DownloadedFile = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetFileName(New Uri(DownloadLink).LocalPath))
        lblStatus = New DevExpress.XtraEditors.LabelControl() With {.Text = "Downloading update...", .Location = New Point(12, 12), .AutoSize = True}
        pbDownload = New ProgressBar() With {.Location = New Point(12, 36), .Size = New Size(360, 20)}
        cmdCancel = New DevExpress.XtraEditors.SimpleButton() With {.Text = "&Cancel", .Location = New Point(297, 66), .Size = New Size(75, 23)}
        ClientSize = New Size(384, 100)
        Controls.AddRange(New Control() {lblStatus, pbDownload, cmdCancel})
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        Text = "Snapshot Update"
    End Sub

    Private Sub frmDownloadScreen_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The download starts once the form is visible and runs asynchronously, so the dialog
        ' stays responsive. Its events come back on the UI thread, where the handlers update
        ' controls directly.
        Downloader.DownloadFileAsync(New Uri(_DownloadLink), DownloadedFile)
    End Sub

    Private Sub Downloader_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs) Handles Downloader.DownloadProgressChanged
        ' Each progress event moves the bar to the reported percentage, from 0 to 100.
        pbDownload.Value = e.ProgressPercentage
    End Sub

    Private Sub Downloader_DownloadFileCompleted(sender As Object, e As AsyncCompletedEventArgs) Handles Downloader.DownloadFileCompleted
        ' A cancelled download needs nothing more here, because the Cancel click has already set
        ' DialogResult.
        If e.Cancelled Then Exit Sub
        If e.Error IsNot Nothing Then
            Common.PopupError("Unable to download the update. " & e.Error.Message, "Update")
            DialogResult = DialogResult.Cancel
            Exit Sub
        End If
        ' The bar is forced to 100 because the last progress event may have reported less.
        pbDownload.Value = 100
        ' The downloaded file is launched through its shell association before the dialog closes
        ' with OK.
        Process.Start(DownloadedFile)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' CancelAsync leads to a completion event with Cancelled set. Setting DialogResult closes
        ' the modal form.
        Downloader.CancelAsync()
        DialogResult = DialogResult.Cancel
    End Sub

End Class
