''' <summary>
''' Dialog that checks a customer name and serial number are not blank, then passes them with the
''' LicenseXML backing field to the shared License instance's UpdateLicense. On success it copies
''' all three into that instance, rechecks the license and closes with OK.
''' </summary>
Public Class frmWebUnlock

    Private oLicense As License = License.Instance
    Public Property LicenseXML As String

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdUnlock_Click(sender As Object, e As EventArgs) Handles cmdUnlock.Click

        ' Trimmed text is written back, so whitespace-only input fails the blank checks and the
        ' stored values carry no padding.
        txtCustomerName.Text = txtCustomerName.Text.Trim
        txtSerialNumber.Text = txtSerialNumber.Text.Trim

        If txtCustomerName.Text.Length <= 0 Then

            Call Common.PopupError("Customer name must not be blank.", "Invalid data")
            Exit Sub

        End If

        If txtSerialNumber.Text.Length <= 0 Then

            Call Common.PopupError("Serial number must not be blank.", "Invalid data")
            Exit Sub

        End If

        Dim b As Boolean
        b = oLicense.UpdateLicense(txtCustomerName.Text, txtSerialNumber.Text, _LicenseXML)

        If b = True Then

            oLicense.LicenseXML = _LicenseXML
            oLicense.CustomerName = txtCustomerName.Text
            oLicense.SerialNumber = txtSerialNumber.Text
            oLicense.CheckLicense(False, "", _LicenseXML)

            Me.DialogResult = Windows.Forms.DialogResult.OK

        Else

            ' DialogResult stays unset here, so the dialog remains open for another attempt.
            Call Common.PopupError("Unable to process web unlock. License not found, or invalid.", "Web Unlock")

        End If

    End Sub
End Class
