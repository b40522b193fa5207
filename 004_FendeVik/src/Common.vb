#Region " Imports "
Imports DevExpress
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports FendeVik.Encryption
#End Region

''' <summary>Common (generic globally used) functionality that all projects can utilize.</summary>
Public Module Common

#Region " Public Common Functions "

    'Define global wordwrap settings for this application so we can adjust it in one spot without fixing all word wrap calls.
    Public Property _DefaultWordWrapWidth As Integer = 100


#Region " Popup Functions "

    Public Function Popup(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, Optional ByVal icon As MessageBoxIcon = Nothing) As DialogResult

        'If we have not selected icon then set it as message box default (so we don't have error).
        If icon = MessageBoxIcon.None Then
            Return XtraMessageBox.Show(DefaultWordWrap(text), caption, buttons, MessageBoxIcon.Information)
        Else
            'Use default word wrap settings and show the message box.
            Return XtraMessageBox.Show(DefaultWordWrap(text), caption, buttons, icon)
        End If

    End Function

    Public Function PopupError(ByVal text As String, ByVal caption As String) As DialogResult

        'Log the error for future troubleshooting.
        Logger.errorlog(text)

        'Use default word wrap settings and show the message box.
        Return Popup(text, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Function

    Public Function PopupWarning(ByVal text As String, ByVal caption As String) As DialogResult

        'Log the warning for future troubleshooting.
        Logger.warn(text)

        'Use default word wrap settings and show the message box.
        Return Popup(text, caption, MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Function

    Public Function PopupInfo(ByVal text As String, ByVal caption As String) As DialogResult

        'Log the message for future troubleshooting.
        Logger.info(text)

        'Use default word wrap settings and show the message box.
        Return Popup(text, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Function

#End Region

#Region " WordWrap Functions "

    ''' <summary>Call the WordWrap function with the default word wrap width.</summary>
    Public Function DefaultWordWrap(ByVal data As String) As String
        Return WordWrap(data, _DefaultWordWrapWidth)
    End Function


    ''' <summary>This is the primary WordWrap function that can be used to word wrap any string to any number of line width.</summary>
    ''' <history>http://www.vbforums.com/showthread.php?t=230138</history>
    Public Function WordWrap(ByVal data As String, ByVal width As Integer) As String
        Dim len As Integer
        Dim delta As Integer
        Dim start As Integer
        Dim NewLine As String = Environment.NewLine
        Dim build As New System.Text.StringBuilder()

        If width < 1 Then
            Return data
        End If

        For start = 0 To data.Length
            len = data.IndexOf(NewLine, start)

            If len = -1 Then
                delta = data.Length
                len = data.Length
            Else
                delta = len + NewLine.Length
            End If

            If len > start Then
                Do
                    delta = len - start

                    If delta > width Then
                        delta = BreakLine(data, start, width)
                    End If

                    build.Append(data, start, delta)
                    build.Append(NewLine)

                    start += delta

                    While (start < len)
                        If Not Char.IsWhiteSpace(data(start)) Then Exit While
                        If Char.IsWhiteSpace(data(start)) Then
                            start += 1
                        End If
                    End While

                Loop While (len > start)
            Else
                build.Append(NewLine)
            End If

            start = len + NewLine.Length - 1
        Next

        Return build.ToString
    End Function

    ''' <summary>Supports the WordWrap function reaking a line.</summary>
    Public Function BreakLine(ByVal text As String, ByVal pos As Integer, ByVal max As Integer) As Integer
        Dim i As Integer = max

        While (i >= 0 And Not Char.IsWhiteSpace(text(pos + i)))
            i -= 1
        End While

        If i < 0 Then
            Return max
        End If

        While (i >= 0 And Char.IsWhiteSpace(text(pos + i)))
            i -= 1
        End While

        Return i + 1
    End Function

#End Region

#Region " Database Functions "

    ''' <summary>Clean up and data to be sent to a database, so any embeded single quotes removed.</summary>
    Public Function CleanSQL(ByVal data As String) As String
        Return Trim(Replace(data, "'", "''"))
    End Function

#End Region

#Region " Encryption Functions "

    'Encrypt the string using the SHA256Managed algorithm and return the output as a string.
    Function EncryptSHA256Managed(ByVal ClearString As String) As String

        Dim unicodeEncoding As New Text.UnicodeEncoding()
        Dim pwdclearbytes() As Byte = unicodeEncoding.GetBytes(ClearString)

        'Our algorithm to encrypt the string.
        Dim sha256 As New SHA256Managed()

        'generate the hash
        Dim hash() As Byte = sha256.ComputeHash(pwdclearbytes)
        Dim ReturnString As String = Convert.ToBase64String(hash)

        Return ReturnString

    End Function

#End Region

#Region " GUID Functions "

    Function GenerateNewGUID() As String

        Dim l_guid As Guid
        l_guid = Guid.NewGuid()

        'We need to uppercase our value so it is inserted as text in sql server properly.
        Return l_guid.ToString().ToUpper()

    End Function

#End Region

#Region " Conversion Functions "

    ''' <summary>Converts a Memory Stream into a Byte Array.</summary>
    Public Function ConvertMemoryStreamToByteArray(ByVal stream As MemoryStream) As Byte()
        Return stream.ToArray()
    End Function

    ''' <summary>Converts a Byte Array into a Memory Stream.</summary>
    Public Function ConvertByteArrayToMemoryStream(ByVal data() As Byte) As IO.MemoryStream
        Return New IO.MemoryStream(data)
    End Function

    ''' <summary>Converts a Byte Array into a String.</summary>
    Public Function ConvertByteArrayToString(ByVal data() As Byte) As String
        Return System.Text.Encoding.Default.GetString(data)
    End Function

    ''' <summary>Converts a String into a Byte Array.</summary>
    Public Function ConvertStringToByteArray(ByVal data As String) As Byte()
        Return System.Text.Encoding.Default.GetBytes(data)
    End Function

    ''' <summary>Converts a String into a Memory Stream.</summary>
    Public Function ConvertStringToMemoryStream(ByVal data As String) As MemoryStream
        Return ConvertByteArrayToMemoryStream(ConvertStringToByteArray(data))
    End Function

    ''' <summary>Converts a Memory Stream into a String.</summary>
    Public Function ConvertMemoryStreamToString(ByVal data As MemoryStream) As String
        Return ConvertByteArrayToString(ConvertMemoryStreamToByteArray(data))
    End Function

#End Region

#Region " Version Functions "

    ''' <summary>Converts and returns an EVO version number (5.12.10) to a sortable, comparable version number (005.012.010.000). Can be compared alphabetically.</summary>
    Public Function EvoVersionStringFixForComparison(ByVal VersionString As String) As String

        Dim l_VersionStringFixed As String = VersionString

        'This check if we are missing the revision # on the end, and if so add ".000" (fixes issue in trunk files where revision # is left off).
        If l_VersionStringFixed.Split(".").Count = 3 Then
            l_VersionStringFixed = l_VersionStringFixed & ".000"
        End If

        'Check to make sure our string is a correct Version Number.
        If l_VersionStringFixed.Split(".").Count = 4 Then
            'Returns version number in format of xxx.xxx.xxx.xxx so we can compare all parts of version together (i.e. 001.002.025.000 for version 1.2.25)
            l_VersionStringFixed = Microsoft.VisualBasic.Right("000" & l_VersionStringFixed.Split(".")(0), 3) & "." & Microsoft.VisualBasic.Right("000" & l_VersionStringFixed.Split(".")(1), 3) & "." & Microsoft.VisualBasic.Right("000" & l_VersionStringFixed.Split(".")(2), 3) & "." & Microsoft.VisualBasic.Right("000" & l_VersionStringFixed.Split(".")(3), 3)

        Else
            'Otherwise return the version number as passed in.
            l_VersionStringFixed = VersionString

        End If

        Return l_VersionStringFixed

    End Function

    Enum SQLDataTypeValues
        View
        [StoredProcedure]
    End Enum

#End Region

#Region " PasswordComplex Functions "

    Public Function isPasswordComplex(pwd As String, Optional minLength As Integer = 8, Optional numUpper As Integer = 2, Optional numLower As Integer = 2, Optional numNumbers As Integer = 2, Optional numSpecial As Integer = 2) As Boolean

        'Create our regex using the following link as a guide.
        'http://stackoverflow.com/questions/19605150/regex-for-password-must-contain-at-least-eight-characters-at-least-one-number-a
        Dim upper As New Regex("[A-Z]")
        Dim lower As New Regex("[a-z]")
        Dim number As New Regex("[0-9]")
        Dim special As New Regex("[^a-zA-Z0-9]")

        'Make sure we pass basic length requirement first.
        If Len(pwd) < minLength Then Return False

        'Make sure we have enough uppercase letters.
        If Not upper.Matches(pwd).Count >= numUpper Then Return False

        'Make sure we have enough lowercase letters.
        If Not lower.Matches(pwd).Count >= numLower Then Return False

        'Make sure we have enough numbers.
        If Not number.Matches(pwd).Count >= numNumbers Then Return False

        'Make sure we have enough special chars.
        If Not special.Matches(pwd).Count >= numSpecial Then Return False

        'If we make it past all checks then return true since we know it meets our complex requirements above.
        Return True


    End Function
#End Region


#End Region

End Module
