''' <summary>
''' A dialog that shows the status of the shared singleton license and lets the user replace it from
''' a file or through an unlock dialog. Every path that changes the license goes through
''' SaveLicenseToDB, which sets LicenseXML on the singleton. DisplayLicenseStatus then reads the
''' text back from the singleton to refresh the labels. The display is filled on Load, and once the
''' form is shown, a missing license opens the unlock dialog automatically.
''' </summary>
Public Class frmShowLicense

    ' Here we are using Singleton License class
    Private oLicense As License = License.Instance

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' When the form is shown modally, setting DialogResult closes it and returns OK to the
        ' caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdLoadLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadLicense.Click
        Dim OFD As New OpenFileDialog

        OFD.Filter = "SELRABEX License Files|*.lic|XML Files|*.xml|All Files|*.*"
        OFD.Title = "Load SELRABEX License File"

        If OFD.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        ' The license is checked before saving, so text that fails the check never replaces the
        ' current license.
        If oLicense.IsLicenseValid(System.IO.File.ReadAllText(OFD.FileName)) Then
            SaveLicenseToDB(System.IO.File.ReadAllText(OFD.FileName))
            DisplayLicenseStatus(oLicense.LicenseXML)
        Else
            Dim fi As New System.IO.FileInfo(OFD.FileName)
            Dim fiLength As Long = fi.Length

            ' A zero-length file gets its own message; any other failed check is reported as
            ' invalid or expired.
            If fiLength = 0 Then
                Common.PopupError("License file is blank. Please ensure you have a valid License file.", "Invalid License file")
            Else
                Common.PopupError("License is not valid or has expired. Please select another License file.", "Invalid License file")
            End If

        End If
        OFD.Dispose()
    End Sub


    ''' <summary>
    ''' Any exception from the setter is ignored, so the refresh that follows shows whatever
    ''' LicenseXML then holds.
    ''' </summary>
    Private Sub SaveLicenseToDB(ByVal tmpLicenseXML As String)
        'Save the license file here
        Try
            oLicense.LicenseXML = tmpLicenseXML
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DisplayLicenseStatus(ByVal LicenseXML As String)
        Dim detail As License.LicenseFileDetail

        ' Everything starts in the bad state with blank labels, so nothing from the previous
        ' license stays on screen unless the new one sets it again.
        picLicenseStatus.Image = picBad.Image
        lblLicensedTo.Text = ""
        lblSerialNumber.Text = ""
        lblLicenseExpiry.Text = ""

        detail = oLicense.ExamineLicense(LicenseXML)

        If detail.Status = License.LicenseStatus.ValidLicense Then picLicenseStatus.Image = picGood.Image

        LicenseStatusText.Text = oLicense.GetLicenseStatus(LicenseXML)

        ' An ampersand is doubled so the label shows it literally instead of as a mnemonic marker,
        ' e.g. "A&B" becomes "A&&B".
        lblLicensedTo.Text = Replace(detail.Name, "&", "&&")
        lblSerialNumber.Text = detail.SerialNumber

        ' Check whether this is a Partner license
        If detail.SnapshotPartner Then
            lblLicenseType.Text = "Partner License"
            Me.lblLicenseTypeLabel.Visible = True
            Me.lblLicenseType.Visible = True
        Else
            lblLicenseType.Text = ""
            Me.lblLicenseTypeLabel.Visible = False
            Me.lblLicenseType.Visible = False
        End If

        ' Whether the expiry row is shown depends on the singleton's ContainsExpiry, not on the
        ' examined detail.
        If oLicense.ContainsExpiry Then
            Me.lblLicenseExpiry.Visible = True
            Me.LabelControl5.Visible = True
        Else
            Me.lblLicenseExpiry.Visible = False
            Me.LabelControl5.Visible = False
        End If

        ' A non-empty name is taken as the sign that a license was read, and only then is a date
        ' shown.
        If detail.Name <> "" Then
            lblLicenseExpiry.Text = Format(detail.ExpiryDate, "Long Date")
        Else
            lblLicenseExpiry.Text = ""
        End If

    End Sub

    Private Sub frmShowLicense_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DisplayLicenseStatus(oLicense.LicenseXML)
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim frm As New frmWebUnlock
        Dim detail As License.LicenseFileDetail

        ' The unlock fields are pre-filled from the current license; if reading it fails, the
        ' dialog still opens with blank fields.
        Try
            Dim tmpLic As String = oLicense.LicenseXML
            If tmpLic.Trim.Length > 0 Then
                detail = oLicense.ExamineLicense(tmpLic)
                frm.txtCustomerName.Text = detail.Name
                frm.txtSerialNumber.Text = detail.SerialNumber
            End If
        Catch ex As Exception
        End Try

        ' The license is saved and refreshed only when the unlock dialog returns OK.
        If frm.ShowDialog = DialogResult.OK Then
            SaveLicenseToDB(frm.LicenseXML)
            DisplayLicenseStatus(oLicense.LicenseXML)
            Common.PopupInfo("License has been updated.", "License updated")
        End If
        frm.Dispose()
    End Sub

    Private Sub cmdRequestTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRequestTrial.Click
        Dim frm As New frmActivateTrial
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub frmShowLicense_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The unlock dialog opens through the button's click handler, so the save and refresh
        ' steps above are reused.
        If oLicense.GetLicenseStatusEnum(oLicense.LicenseXML) = License.LicenseStatus.MissingLicenseFile Then
            SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub PurchaseButton_Click(sender As System.Object, e As System.EventArgs) Handles PurchaseButton.Click
        Dim frmBuy As New frmBuy("Snapshot")
        frmBuy.ShowDialog()
    End Sub
End Class
