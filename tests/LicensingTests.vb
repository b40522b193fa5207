Imports FendeVik.Licensing

' The licence check of part 005 refuses whatever the vendor did not sign; no key is made here.
<TestFixture>
Public Class LicensingTests

    ' The program's own public key (frmMain.LicensePublicKey): it checks signatures, it can't make them.
    Private Const ProgramPublicKey As String = "<RSAKeyValue><Modulus>xnD8kMnnZgCVaJBFrch9FaUo1epkDR7XHhw92CV8VXeZa0jUv2IIpWGLt/S1T0J7xA6f2Um/UP880ILYW6TdoeQgLr0XtQllgGYDi9ks0rbC5H7gxk5pV36QTs0niad1QX/3oQ3tsCmbUbMXf2aGcs8VKwVJfEaU69ZdEsl/PWc=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"

    <Test>
    Public Sub MissingCorruptAndUnsignedLicencesAreRefused()
        Dim oLicense As New License("Snapshot", ProgramPublicKey)
        Assert.AreEqual(License.LicenseStatus.MissingLicenseFile, oLicense.ExamineLicense("").Status)
        Assert.AreEqual(License.LicenseStatus.CorruptLicenseFile, oLicense.ExamineLicense("<License><unclosed>").Status)
        Dim unsigned = "<License><ProductName>Snapshot</ProductName><SerialNumber>1</SerialNumber><CustomerName>A</CustomerName></License>"
        Assert.AreNotEqual(License.LicenseStatus.ValidLicense, oLicense.ExamineLicense(unsigned).Status)
        Assert.IsFalse(oLicense.IsLicenseValid(unsigned))
    End Sub

End Class
