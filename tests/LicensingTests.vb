Imports FendeVik.Licensing

' The licence check of part 005 refuses whatever the vendor did not sign; no key is made here.
<TestFixture>
Public Class LicensingTests

    <Test>
    Public Sub MissingCorruptAndUnsignedLicencesAreRefused()
        Dim oLicense As New License(frmMain.ApplicationLicenseName, frmMain.LicensePublicKey)
        Assert.AreEqual(License.LicenseStatus.MissingLicenseFile, oLicense.ExamineLicense("").Status)
        Assert.AreEqual(License.LicenseStatus.CorruptLicenseFile, oLicense.ExamineLicense("<License><unclosed>").Status)
        Dim unsigned = "<License><ProductName>Snapshot</ProductName><SerialNumber>1</SerialNumber><CustomerName>A</CustomerName></License>"
        Assert.AreNotEqual(License.LicenseStatus.ValidLicense, oLicense.ExamineLicense(unsigned).Status)
        Assert.IsFalse(oLicense.IsLicenseValid(unsigned))
    End Sub

End Class
