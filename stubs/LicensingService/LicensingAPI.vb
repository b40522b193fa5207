' Stand-in for the vendor's licensing web service (LicensingAPI), which cannot be had here.
' It ALWAYS REFUSES: no licence is ever made or accepted. ActivateTrial and UpdateLicense answer
' False with an empty licence, CheckLicenseIsValid answers "" (which no signature check accepts).
' Only what is no licence decision works: CheckConnection, and the country and partner lists of
' the trial form, read from the data folder (Countries.xml, Partners.xml).
' Same SOAP namespace, actions and element names as the program's proxy (LicensingWebService.LicensingAPI).
Imports System.ComponentModel
Imports System.Web.Services

<WebService(Namespace:="http://licenseserver.example/")>
<WebServiceBinding(Name:="LicensingAPISoap", ConformsTo:=WsiProfiles.BasicProfile1_1)>
<ToolboxItem(False)>
Public Class LicensingAPI
    Inherits WebService

    <WebMethod()>
    Public Function UpdateLicense(ProductLicenseName As String, CustomerName As String, SerialNumber As String, ByRef LicenseXML As String) As Boolean
        LicenseXML = ""
        Return False
    End Function

    <WebMethod()>
    Public Function CheckLicenseIsValid(CustomerName As String, SerialNumber As String, ProductLicenseName As String) As String
        Return ""
    End Function

    <WebMethod()>
    Public Function ActivateTrial(ProductLicenseName As String, CustomerName As String, EmailAddress As String, ContactName As String, Country As String, PartnerID As Integer, ByRef LicenseXML As String, LicenseConstraintData As String) As Boolean
        LicenseXML = ""
        Return False
    End Function

    <WebMethod()>
    Public Function CheckConnection() As Boolean
        Return True
    End Function

    ''' <summary>The trial form's partner list: CustomerID (its value) and CustomerName.</summary>
    <WebMethod()>
    Public Function GetPartnerList() As DataTable
        Return XmlTables.Load(XmlTables.NewTable("Partners", "CustomerID:int", "CustomerName"), "Partners.xml")
    End Function

    ''' <summary>The trial form's country list: CountryName.</summary>
    <WebMethod()>
    Public Function GetCountryList() As DataTable
        Return XmlTables.Load(XmlTables.NewTable("Countries", "CountryName"), "Countries.xml")
    End Function

End Class
