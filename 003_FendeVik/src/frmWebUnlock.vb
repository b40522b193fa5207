' Collects a customer name and serial number and passes them, with the LicenceXML value, to the
' main form's remote web service to update the licence. The dialog result becomes OK only when
' that call succeeds; a failure shows an error and leaves the dialog open for another try.
Imports DevExpress.XtraEditors

Public Class frmWebUnlock

#Region "Public Properties"
    Private _LicenceXML As String
    Public Property LicenceXML() As String
        Get
            Return _LicenceXML
        End Get
        Set(ByVal value As String)
            _LicenceXML = value
        End Set
    End Property
#End Region

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdUnlock_Click(sender As System.Object, e As System.EventArgs) Handles cmdUnlock.Click
        ' Trimmed text is written back, so whitespace-only entries fail the blank checks and the
        ' service receives trimmed values.
        Me.txtCustomerName.Text = Me.txtCustomerName.Text.Trim
        Me.txtSerialNumber.Text = Me.txtSerialNumber.Text.Trim

        If txtCustomerName.Text.Length <= 0 Then
            Common.PopupError("Customer name must not be blank.", "Invalid data")
            Exit Sub
        ElseIf txtSerialNumber.Text.Length <= 0 Then
            Common.PopupError("Serial number must not be blank.", "Invalid data")
            Exit Sub
        End If
        If frmMain.remoteWebService.UpdateLicence(Me.txtCustomerName.Text, Me.txtSerialNumber.Text, _LicenceXML) Then
            Me.DialogResult = DialogResult.OK
        Else
            Common.PopupError("Unable to process web unlock. Licence not found, or invalid.", "Web Unlock")
        End If
    End Sub
End Class
