''' <summary>
''' Hosts a report viewer window that disposes of itself once it closes; its load handler does
''' nothing.
''' </summary>
Public Class frmReportViewer

    Private Sub frmReportViewer_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmReportViewer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
