#Region " Imports "

Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Imports System.Text

#End Region

''' <summary>The encrytpion module handles encrypting and decrypting strings and byte arrays using a common encryption method. It also supports third party controlled encryption keys.</summary>
Public Module Encryption


#Region " Constant Values "

    ''' <summary>The encryption key to use with logins so they can be encrypted.</summary>
    Private Const constEncryptionKeyLogin As String = "<LOGIN_ENCRYPTION_KEY>"

    ''' <summary>The encryption key to use with data so it can encrypted.</summary>
    Private Const constEncryptionKeyData As String = "<DATA_ENCRYPTION_KEY>"

    ''' <summary>The encryption key to use with a settings (ini file) so it can encrypted.</summary>
    Private Const constEncryptionKeySettings As String = "<SETTINGS_ENCRYPTION_KEY>"

#End Region

#Region " AES Encryption Functions "

    ''' <summary>Data encrypted as a string.</summary>
    Public Function AES_Encrypt(ByVal input As String, ByVal pass As String) As String

        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESEncrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(input)
            encrypted = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return encrypted
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>Data encrypted as a byte array.</summary>
    Public Function AES_Encrypt(ByVal input() As Byte, ByVal pass As String) As Byte()
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider

        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESEncrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = input
            Return Common.ConvertStringToByteArray(Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length)))
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>Data decrypted as a string.</summary>
    Public Function AES_Decrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim decrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESDecrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            decrypted = System.Text.Encoding.UTF8.GetString(DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return decrypted
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>Data decrypted as a byte array.</summary>
    Public Function AES_Decrypt(ByVal input() As Byte, ByVal pass As String) As Byte()
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider

        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim DESDecrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            Dim Buffer As Byte() = Convert.FromBase64String(ConvertByteArrayToString(input))
            Return DESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region

#Region " Login Encryption Functions "

    ''' <summary>Encrypt login values.</summary>
    Public Function Encrypt_Login(ByVal data As String) As String
        Return AES_Encrypt(data, constEncryptionKeyLogin)
    End Function

    'Decrypt an Encrypted String
    ''' <summary>Decrypt login values.</summary>
    Public Function Decrypt_Login(ByVal data As String) As String
        Return AES_Decrypt(data, constEncryptionKeyLogin)
    End Function

#End Region

#Region " Data Encryption Functions "

    ''' <summary>Encrypt string values.</summary>
    Public Function Encrypt_Data(ByVal data As String) As String
        Return AES_Encrypt(data, constEncryptionKeyData)
    End Function

    ''' <summary>Encrypt byte array values.</summary>
    Public Function Encrypt_Data(ByVal data() As Byte) As Byte()
        Return AES_Encrypt(data, constEncryptionKeyData)
    End Function

    ''' <summary>Decryption for encrypted, binary data as a string.</summary>
    Public Function Decrypt_Data(ByVal data As String) As String
        Return AES_Decrypt(data, constEncryptionKeyData)
    End Function

    ''' <summary>Decryption for encrypted, binary data as a byte array.</summary>
    Public Function Decrypt_Data(ByVal data() As Byte) As Byte()
        Return AES_Decrypt(data, constEncryptionKeyData)
    End Function

#End Region

#Region " Settings Encryption Functions "

    ''' <summary>Encrypt string values.</summary>
    Public Function Encrypt_Settings(ByVal data As String) As String
        Return AES_Encrypt(data, constEncryptionKeySettings)
    End Function

    ''' <summary>Decryption for encrypted, binary data as a string.</summary>
    Public Function Decrypt_Settings(ByVal data As String) As String
        Return AES_Decrypt(data, constEncryptionKeySettings)
    End Function

#End Region


End Module
