Imports System.IO

''' <summary>
''' Writes the program's log: one line per call with the time and the level, appended to
''' Snapshot.log in the per-user settings folder.
''' </summary>
Public Module Logger

    Private ReadOnly LogLock As New Object

    Public Sub debug(ByVal Message As String)
        WriteLog("DEBUG", Message)
    End Sub

    Public Sub info(ByVal Message As String)
        WriteLog("INFO", Message)
    End Sub

    Public Sub warn(ByVal Message As String)
        WriteLog("WARN", Message)
    End Sub

    Public Sub trace(ByVal Message As String)
        WriteLog("TRACE", Message)
    End Sub

    ''' <summary>Logs only in DEBUG builds.</summary>
    Public Sub DebugOnlyLog(ByVal Message As String)
#If DEBUG Then
        WriteLog("DEBUG", Message)
#End If
    End Sub

    Public Sub errorlog(ByVal Message As String, Optional ByVal ex As Exception = Nothing)
        WriteLog("ERROR", If(ex Is Nothing, Message, Message & " " & ex.ToString))
    End Sub

    Private Sub WriteLog(ByVal Level As String, ByVal Message As String)
        Try
            SyncLock LogLock
                Directory.CreateDirectory(GetUserSettingsPath())
                File.AppendAllText(GetUserSettingsPath() & "\Snapshot.log", Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & Level & " " & Message & vbCrLf)
            End SyncLock
        Catch
            ' A log that can't be written must not stop the program.
        End Try
    End Sub

End Module
