' Collects the details for a trial activation request and hands back the outcome through the
' form's DialogResult. On load it checks the licensing server connection through the shared
' License instance and fills the country and partner lookups from it. The request button runs its
' checks one after another, stops at the first failure with an error popup, and sets OK only when
' every check passes.
Option Explicit On
Imports System.Net.Mail

Public Class frmActivateTrial

    Dim oLicense As License = License.Instance


    Private Sub frmRequestTrial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only a popup on failure; loading carries on and both lookups are still filled.
        If Not oLicense.CheckConnection Then
            PopupError("Unable to contact licensing server at this time. Check your internet connection and try again later. " & vbCrLf & _
                       "Details:" & vbLf & _
                       oLicense.ConnectionErrorText, "Error")
        End If

        lueCountry.Properties.DataSource = oLicense.GetCountryList
        ' ValueMember fixes what EditValue holds: the country name here, the numeric CustomerID
        ' for partners.
        lueCountry.Properties.ValueMember = "CountryName"
        lueCountry.Properties.DisplayMember = "CountryName"
        lueCountry.Properties.Columns.Clear()
        lueCountry.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CountryName", "Country"))

        lueCustomers.Properties.DataSource = oLicense.GetPartnerList
        lueCustomers.Properties.ValueMember = "CustomerID"
        lueCustomers.Properties.DisplayMember = "CustomerName"
        lueCustomers.Properties.Columns.Clear()
        lueCustomers.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerName", "Partner Name"))
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdRequestTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRequestTrial.Click
        ' Each failed check exits without setting DialogResult, so nothing is reported to the
        ' caller.
        If txtCustomerName.Text.Trim.Length <= 0 Then
            PopupError("Company name must not be blank.", "Error")
            Exit Sub
        End If

        If txtContactName.Text.Trim.Length <= 0 Then
            PopupError("Contact name must not be blank.", "Error")
            Exit Sub
        End If

        If txtEmailAddress.Text.Trim.Length <= 0 Then
            PopupError("Email address must not be blank.", "Error")
            Exit Sub
        End If

        If lueCountry.EditValue.ToString.Length <= 0 Then
            PopupError("You must select a country from the list.", "Error")
            Exit Sub
        End If

        If lueCustomers.EditValue.ToString.Length <= 0 Then
            PopupError("You must select a AlroNix business partner from the list.", "Error")
            Exit Sub
        End If

        ' Compares the CustomerID numerically, so an ID of 0 or below is rejected as no selection.
        If lueCustomers.EditValue <= 0 Then
            PopupError("You must select a AlroNix business partner from the list.", "Error")
            Exit Sub
        End If

        Try
            ' MailAddress throws on a malformed address; the object is discarded and serves only
            ' as a format check.
            Dim email As New MailAddress(Me.txtEmailAddress.Text)

        Catch ex As Exception
            PopupError("You must enter a valid email address.", "Error")
            Exit Sub
        End Try

        ' Reached only after all the checks above pass.
        Me.DialogResult = Windows.Forms.DialogResult.OK


    End Sub
End Class
