' Shows the state of the licence stored in the database and lets the user replace it, either from
' a licence file on disk or through the web unlock dialog. Both routes write the new licence text
' into the Licence row with ID 100 through SaveLicenceToDB. They then read it back with
' GetLicenceFromDB and pass it to DisplayLicenceStatus, so the screen always reflects what the
' database now holds. All database work goes through the shared Database singleton and its
' ServerName.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI

Public Class frmShowLicence
    Private oDatabase As Database = Database.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private oReportingApp As ReportingApp = ReportingApp.Instance

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdLoadLicence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadLicence.Click
        Dim oFileDialog As OpenFileDialog
        oFileDialog = New OpenFileDialog
        oFileDialog.Filter = "Snapshot Licence Files|*.lic|XML Files|*.xml|All Files|*.*"
        oFileDialog.Title = "Load Snapshot Licence File"
        If oFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim f As New Licence
            ' The file is checked against the current server name before anything is saved, so a
            ' licence issued for another server is never written.
            If f.IsLicenceValid(System.IO.File.ReadAllText(oFileDialog.FileName), oDatabase.ServerName) Then
                SaveLicenceToDB(System.IO.File.ReadAllText(oFileDialog.FileName))
                DisplayLicenceStatus(oDatabase.GetLicenceFromDB)
            Else
                Dim info As New System.IO.FileInfo(oFileDialog.FileName)
                Dim Length As Long = info.Length
                ' A rejected file is checked for zero length, so that a blank file gets its own
                ' message.
                If Length = 0 Then
                    Common.PopupError("Licence file is blank. Please ensure you have a valid licence file.", "Invalid licence file")
                Else
                    Common.PopupError("Licence is not valid or has expired. Please select another licence file.", "Invalid licence file")
                End If
            End If
            '// Free up resources
            oFileDialog.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Overwrites only the licence text of row 100. Any exception is caught and discarded, so the
    ''' redisplay that follows shows whatever the row still contains.
    ''' </summary>
    Private Sub SaveLicenceToDB(ByVal LicenceXML As String)

        Try
            Dim cmdSaveLicence As New SqlClient.SqlCommand

            cmdSaveLicence.Connection = oDatabase.DatabaseConnection
            cmdSaveLicence.CommandType = CommandType.Text
            cmdSaveLicence.CommandText = "UPDATE Licence SET Licence=@Licence WHERE ID=100"
            cmdSaveLicence.Parameters.AddWithValue("Licence", LicenceXML)
            cmdSaveLicence.ExecuteNonQuery()
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Updates the customer name and serial number columns of the same row with ID 100, catching
    ''' and discarding any exception.
    ''' </summary>
    Private Sub SaveLicenceDetailsDB(ByVal CustomerName As String, ByVal SerialNumber As String)

        Try
            Dim cmdSaveLicence As New SqlClient.SqlCommand

            cmdSaveLicence.Connection = oDatabase.DatabaseConnection
            cmdSaveLicence.CommandType = CommandType.Text
            cmdSaveLicence.CommandText = "UPDATE Licence SET CustomerName=@CustomerName, SerialNumber=@SerialNumber WHERE ID=100"
            cmdSaveLicence.Parameters.AddWithValue("CustomerName", CustomerName)
            cmdSaveLicence.Parameters.AddWithValue("SerialNumber", SerialNumber)
            cmdSaveLicence.ExecuteNonQuery()
        Catch ex As Exception
        End Try


    End Sub

    Private Sub DisplayLicenceStatus(ByVal LicenceXML As String)

        Dim LicenceDetail As Licence.LicenceFileDetail
        Dim oLicence As New Licence

        ' Starts from the bad image and empty labels. Only the ValidLicence case switches the
        ' image to the good one.
        picLicenceStatus.Image = picBad.Image

        lblLicensedTo.Text = ""
        lblSerialNumber.Text = ""
        lblLicenceExpiry.Text = ""


        LicenceDetail = oLicence.ExamineLicence(LicenceXML, oDatabase.ServerName)

        Select Case LicenceDetail.Status
            Case Licence.LicenceStatus.ValidLicence
                picLicenceStatus.Image = picGood.Image
                LicenceStatusText.Text = "Your licence is valid."
            Case Licence.LicenceStatus.MissingLicenceFile
                LicenceStatusText.Text = "The licence could not be found."
            Case Licence.LicenceStatus.CorruptLicenceFile
                LicenceStatusText.Text = "The licence has become corrupt or contained invalid data."
            Case Licence.LicenceStatus.InvalidSignature
                LicenceStatusText.Text = "The licence has been modified and is no longer valid."
            Case Licence.LicenceStatus.NotYetLicenced
                ' The licence start date is shown for NotYetLicenced, while the expiry date is
                ' shown for LicenceExpired.
                LicenceStatusText.Text = "The licence is valid, however it cannot be used until " & Format(LicenceDetail.LicenceDate, "Long Date") & "."
            Case Licence.LicenceStatus.LicenceExpired
                LicenceStatusText.Text = "The the Licence is valid, however it expired on " & Format(LicenceDetail.ExpiryDate, "Long Date") & "."
            Case Licence.LicenceStatus.ServerNameMismatch
                LicenceStatusText.Text = "The licence is not valid for this server. You must obtain a new/updated licence."
        End Select

        ' A label treats a single "&" as a mnemonic marker, so it is doubled. For example, "Smith
        ' & Co" becomes "Smith && Co" and displays as "Smith & Co".
        lblLicensedTo.Text = Replace(LicenceDetail.Name, "&", "&&")
        lblSerialNumber.Text = LicenceDetail.SerialNumber

        ' An empty name is taken to mean no licence details were read, so no expiry date is shown.
        If LicenceDetail.Name <> "" Then
            lblLicenceExpiry.Text = Format(LicenceDetail.ExpiryDate, "Long Date")
        Else
            lblLicenceExpiry.Text = ""
        End If

    End Sub

    Private Sub frmShowLicence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DisplayLicenceStatus(oDatabase.GetLicenceFromDB)
    End Sub

    ''' <summary>
    ''' Pre-fills the unlock dialog with the name and serial number from the stored licence. Any
    ''' error while reading it is ignored, so the dialog still opens, with empty fields.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click

        Dim f As New frmWebUnlock
        Try
            Dim oLicence As New Licence
            Dim LicenceDetail As Licence.LicenceFileDetail
            Dim sLicenceXML As String

            Dim oDB As Database = Database.Instance
            sLicenceXML = oDB.GetLicenceFromDB()

            ' A blank stored licence skips parsing and leaves the dialog fields empty.
            If sLicenceXML.Trim().Length > 0 Then
                LicenceDetail = oLicence.ExamineLicence(sLicenceXML, oDB.ServerName)
                f.txtCustomerName.Text = LicenceDetail.Name
                f.txtSerialNumber.Text = LicenceDetail.SerialNumber
            End If
        Catch ex As Exception
        End Try

        ' The licence is saved only when the dialog returns OK; any other result leaves the
        ' database unchanged.
        If f.ShowDialog = DialogResult.OK Then
            SaveLicenceToDB(f.LicenceXML)
            DisplayLicenceStatus(oDatabase.GetLicenceFromDB)
            Common.PopupInfo("Licence has been updated.", "Licence updated")
        End If

        f.Dispose()

    End Sub
End Class
