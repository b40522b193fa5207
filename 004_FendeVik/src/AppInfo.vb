#Region " Imports "

#End Region

''' <summary>Wrapper class to encapsulate application related common functions.</summary>
Partial Public Class AppInfo

    ''' <summary>Returns the version including major, minor, build and revision.</summary>
    Public Shared Function Version() As String
        Return System.Reflection.Assembly.GetEntryAssembly().GetName().Version.ToString()
    End Function

    ''' <summary>Returns the product name.</summary>
    Public Shared Function ProductName() As String
        Return System.Reflection.Assembly.GetEntryAssembly().GetName().Name.ToString()
    End Function

    ''' <summary>Returns the Full name including name, version, etc.</summary>
    Public Shared Function FullName() As String
        Return System.Reflection.Assembly.GetEntryAssembly().FullName
    End Function

    ''' <summary>Returns the company name.</summary>
    Public Shared Function CompanyName() As String
        Return System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetEntryAssembly().Location).CompanyName
    End Function

    ''' <summary>Returns the path and filename of the EXE.</summary>
    Public Shared Function ExeLocationIncludingFilename() As String
        Return System.Reflection.Assembly.GetEntryAssembly().Location
    End Function

    ''' <summary>Returns the major version.</summary>
    Public Shared Function MajorVersion() As Integer
        Return System.Reflection.Assembly.GetEntryAssembly().GetName().Version.Major
    End Function

    ''' <summary>Returns the minor version.</summary>
    Public Shared Function MinorVersion() As Integer
        Return System.Reflection.Assembly.GetEntryAssembly().GetName().Version.Minor
    End Function

    ''' <summary>Returns the build version.</summary>
    Public Shared Function BuildVersion() As Integer
        Return System.Reflection.Assembly.GetEntryAssembly().GetName().Version.Build
    End Function

    ''' <summary>Returns the revision number.</summary>
    Public Shared Function RevisionVersion() As Integer
        Return System.Reflection.Assembly.GetEntryAssembly().GetName().Version.Revision
    End Function

End Class
