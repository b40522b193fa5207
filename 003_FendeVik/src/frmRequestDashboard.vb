''' <summary>
''' Collects a request for a new dashboard and sends it to the reporting web service. On send,
''' fields are checked in order (contact name, then an email or phone number, then a suggested
''' title), and the first blank one, counting whitespace as blank, stops the send with an error
''' popup. When the configured service address is one particular local address, a fixed hosted
''' address replaces it. The service receives the licence's customer name and serial, product name
''' and version, the form text and the current user name. The dialog returns OK whether or not the
''' send succeeds, and Cancel returns Cancel.
''' </summary>
Public Class frmRequestDashboard

    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdSendRequest.Click
        If txtContactName.Text.Trim.Length <= 0 Then
            Common.PopupError("Contact Name must not be blank.", "Invalid Data")
            Exit Sub
        End If

        If txtContactEmail.Text.Trim.Length <= 0 AndAlso txtContactNumber.Text.Trim.Length <= 0 Then
            Common.PopupError("You must enter a contact email address, or a contact number.", "Invalid Data")
            Exit Sub
        End If

        If txtDashboardDescription.Text.Trim.Length <= 0 Then
            Common.PopupError("Suggested dashboard title must not be blank.", "Invalid Data")
            Exit Sub
        End If

        Dim oLicense As Licensing.License
        Dim reportingWebSvc As New ReportingAppWebSVC.ReportingAppWebService()

        If My.Settings.Reporting_Application_ReportingAppWebSVC_ReportingAppWebService = "http://localhost:62484/ReportingAppWebService.asmx" Then
            reportingWebSvc.Url = "https://webservice.example/ReportingAppWebSvc/ReportingAppWebService.asmx"
        Else
            reportingWebSvc.Url = My.Settings.Reporting_Application_ReportingAppWebSVC_ReportingAppWebService
        End If

        oLicense = Licensing.License.Instance

        If reportingWebSvc.RequestNewDashboardEmail(oLicense.CustomerName, _
                                                      oLicense.SerialNumber, _
                                                      oBusSysDatabase.GetProductName & " - " & oBusSysDatabase.GetProductVersion(True, ""), _
                                                      txtDashboardDescription.Text, _
                                                      memoAdditionalDetails.Text, _
                                                      txtContactName.Text, _
                                                      txtContactNumber.Text, _
                                                      txtContactEmail.Text, _
                                                      Environment.UserName) = True Then
            Common.PopupInfo("Request has been sent.", "Request sent")
        Else
            Common.PopupError("Unable to send request at this time, please try again later, or contact your business partner.", "Unable to send request")
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
