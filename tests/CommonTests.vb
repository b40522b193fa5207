' Rules of part 004 that the later jobs rest on: encryption, the settings file, SQL quoting.
<TestFixture>
Public Class CommonTests

    <Test>
    Public Sub EncryptionRoundTripsWithEachKey()
        ' Each key is tested only as a round trip, so the assertions hold whatever the ciphertext
        ' looks like; the byte overload is compared element by element.
        Assert.AreEqual("s3cret", Decrypt_Login(Encrypt_Login("s3cret")))
        Assert.AreEqual("data", Decrypt_Data(Encrypt_Data("data")))
        Assert.AreEqual("pw", Decrypt_Settings(Encrypt_Settings("pw")))
        Dim bytes = Text.Encoding.ASCII.GetBytes("layout")
        Assert.AreEqual(bytes, Decrypt_Data(Encrypt_Data(bytes)))
        ' Each purpose has its own key, and bad input gives "" rather than an error.
        Assert.AreNotEqual(Encrypt_Login("x"), Encrypt_Data("x"))
        Assert.AreEqual("", Decrypt_Login("not base64!"))
    End Sub

    <Test>
    Public Sub SettingsFileLookupAndQuotes()
        Dim folder = GetSettingsPath()
        Dim file = IO.Path.Combine(folder, GetSettingsFilename())
        ' Deleting the file first makes the missing-file case real; the writes below then recreate
        ' it, and the second write to SQLServer must replace the first value rather than add
        ' another.
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Assert.AreEqual("", GetSetting("SQLServer"), "missing file gives empty value")
        SetSetting("SQLServer", "127.0.0.1")
        SetSetting("O'Brien", "quoted")
        SetSetting("SQLServer", "changed")
        Assert.AreEqual("changed", GetSetting("SQLServer"))
        Assert.AreEqual("quoted", GetSetting("O'Brien"))
        Assert.AreEqual("", GetSetting("NoSuchKey"))
        SetUserSetting("Username", "anna")
        Assert.AreEqual("anna", GetUserSetting("Username"))
    End Sub

    <Test>
    Public Sub CleanSQLDoublesQuotesAndTrims()
        ' Both spaces are trimmed and the one apostrophe is doubled, which is the form a value
        ' needs inside a SQL string literal.
        Assert.AreEqual("O''Brien", Common.CleanSQL("  O'Brien "))
    End Sub

End Class
