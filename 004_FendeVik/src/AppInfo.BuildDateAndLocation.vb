' Reports file-system facts about assemblies: the creation time of the calling assembly's file,
' and the path, folder and file name of the assembly containing this code.
Imports System.IO

Partial Public Class AppInfo

    Public Shared Function GetBuildDate() As String

        ' GetCallingAssembly resolves to the assembly whose code called this method, so the date
        ' comes from that caller's file.
        Dim path = System.Reflection.Assembly.GetCallingAssembly().Location

        Dim file = New System.IO.FileInfo(path)
        Dim date_of_creation = file.CreationTime

        Return date_of_creation
    End Function

    Private Shared f As System.IO.FileInfo

    Public Shared Function ExeLocation() As String
        Return System.Reflection.Assembly.GetExecutingAssembly().Location
    End Function

    Public Shared Function ExeLocationDirectoryOnly() As String
        Dim fi As New FileInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)

        Return fi.DirectoryName
    End Function

    Public Shared Function ExeLocationFilenameOnly() As String
        Dim fi As New FileInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)

        Return fi.Name
    End Function

End Class
