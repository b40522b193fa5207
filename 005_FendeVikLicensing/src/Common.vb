' Shared helpers: message popups that log their text and then show it word-wrapped in a DevExpress
' message box, a width-based word wrapper, and small hashing, GUID and string/byte/stream
' conversion utilities. Every popup passes through DefaultWordWrap, so changing
' _DefaultWordWrapWidth changes how all popups wrap. WordWrap calls BreakLine whenever a line is
' too long. The string conversions use Encoding.Default in both directions so they round-trip with
' each other.
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Public Module Common
    Public Property _DefaultWordWrapWidth As Integer = 100
    Public Function Popup(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.None) As DialogResult
        Return If(IsNothing(icon), XtraMessageBox.Show(DefaultWordWrap(text), caption, buttons, MessageBoxIcon.Information), XtraMessageBox.Show(DefaultWordWrap(text), caption, buttons, icon))
    End Function
    Public Function PopupError(ByVal text As String, ByVal caption As String) As DialogResult
        ' Logging happens before the modal box is shown, so the entry is written even while the
        ' dialog is still open.
        Logger.errorlog(text)
        Return Popup(text, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Function
    Public Function PopupWarning(ByVal text As String, ByVal caption As String) As DialogResult
        Logger.warn(text)
        Return Popup(text, caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Function
    Public Function PopupInfo(ByVal text As String, ByVal caption As String) As DialogResult
        Logger.info(text)
        Return Popup(text, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Function
    ''' <summary>
    ''' By default, wordwrap the string to _DefaultWordWrapWidth
    ''' </summary>
    Public Function DefaultWordWrap(ByVal data As String) As String
        Return WordWrap(data, _DefaultWordWrapWidth)
    End Function
    ''' <summary>
    ''' Works one newline-delimited segment at a time and re-wraps each one to at most width
    ''' characters. A width below 1 returns the input unchanged.
    ''' </summary>
    Public Function WordWrap(ByVal data As String, ByVal width As Integer) As String
        Dim str As New StringBuilder()
        Dim i As Integer
        Dim startOfNewLine, newLineLength As Integer
        Dim nextReturn As Integer
        If width < 1 Then
            Return data
        Else
            i = 0
            Do While i < data.Length
                nextReturn = data.IndexOf(Environment.NewLine, i)

                ' With no further newline, the segment runs to the end, and setting startOfNewLine
                ' to Length ends the outer loop.
                If nextReturn = -1 Then
                    startOfNewLine = data.Length
                    nextReturn = data.Length
                Else
                    startOfNewLine = nextReturn + Environment.NewLine.Length
                End If

                ' An empty segment (two newlines in a row) emits just a newline, so blank lines
                ' are kept.
                If nextReturn > i Then
                    Do
                        newLineLength = nextReturn - i
                        If newLineLength <= width Then

                        Else
                            ' Example: width 10 and segment "hello world": index 10 is 'd',
                            ' BreakLine steps back to the space at 5 and returns 5, so "hello" is
                            ' emitted and the next pass starts at "world".
                            newLineLength = BreakLine(data, i, width)
                        End If
                        str.Append(data, i, newLineLength)
                        ' Every segment, including the last, gets a trailing newline, so the
                        ' result always ends with one even when the input did not.
                        str.Append(Environment.NewLine)
                        i += newLineLength

                        ' Skips whitespace left at a break so the continuation line does not start
                        ' with blanks.
                        While i < nextReturn
                            If Not Char.IsWhiteSpace(data.Chars(i)) Then Exit While
                            If Char.IsWhiteSpace(data.Chars(i)) Then i += 1
                        End While
                    Loop While nextReturn > i
                Else
                    str.Append(Environment.NewLine)
                End If
                i = startOfNewLine
            Loop
            Return str.ToString()
        End If
    End Function
    ''' <summary>
    ''' Returns how many characters from pos to keep on the line. It needs pos+max to be inside
    ''' text, which holds in WordWrap because it calls this only when the segment is longer than
    ''' max.
    ''' </summary>
    Public Function BreakLine(ByVal text As String, ByVal pos As Integer, ByVal max As Integer) As Integer
        Dim i As Integer = max
        While i >= 0 AndAlso Not Char.IsWhiteSpace(text.Chars(pos + i))
            i -= 1
        End While
        ' No whitespace in the window: hard-break after max characters.
        If i < 0 Then
            Return max
        End If
        ' Trailing spaces before the break are dropped from the returned length.
        While i >= 0 AndAlso Char.IsWhiteSpace(text.Chars(pos + i))
            i -= 1
        End While
        Return i + 1
    End Function
    Public Function CleanSQL(ByVal data As String) As String
        ' Doubles single quotes and trims the ends; " O'Neil " becomes "O''Neil".
        Return Trim(Replace(data, "'", "''"))
    End Function
    Function EncryptSHA256Managed(ByVal ClearString As String) As String
        ' UnicodeEncoding hashes the UTF-16 little-endian bytes, so the Base64 of the 32-byte
        ' digest is 44 characters.
        Dim uEncode As New UnicodeEncoding()
        Dim bytClearString() As Byte = uEncode.GetBytes(ClearString)
        Dim sha256 As New SHA256Managed()
        Dim hash() As Byte = sha256.ComputeHash(bytClearString)
        Return Convert.ToBase64String(hash)
    End Function
    Public Function GenerateNewGUID() As String
        ' Gives the hyphenated 36-character form in upper case.
        Return Guid.NewGuid().ToString().ToUpper()
    End Function
    Function ConvertMemoryStreamToByteArray(ByVal stream As MemoryStream) As Byte()
        ' ToArray copies the whole buffer whatever the stream's Position is.
        Return stream.ToArray
    End Function
    Function ConvertByteArrayToMemoryStream(ByVal data As Byte()) As MemoryStream
        Return New MemoryStream(data)
    End Function
    Function ConvertByteArrayToString(ByVal data As Byte()) As String
        ' Characters the default encoding cannot represent do not survive a
        ' string-to-bytes-to-string round trip.
        Return System.Text.Encoding.Default.GetString(data)
    End Function
    Function ConvertStringToByteArray(ByVal data As String) As Byte()
        Return System.Text.Encoding.Default.GetBytes(data)
    End Function
    Function ConvertStringToMemoryStream(ByVal data As String) As MemoryStream
        Return ConvertByteArrayToMemoryStream(ConvertStringToByteArray(data))
    End Function
    Function ConvertMemoryStreamToString(ByVal data As MemoryStream) As String
        Return ConvertByteArrayToString(ConvertMemoryStreamToByteArray(data))
    End Function
End Module
