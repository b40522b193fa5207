''' <summary>
''' Loads the product versions of the current business system and caches them. ProductVersions,
''' reached through Instance, reads the rows whose ProductID equals the business system type and
''' keeps them sorted by each version's comparison key. Lookups by ID read that cache.
''' </summary>
Public Class ProductVersion
    Dim oDatabase As Database = Database.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance
    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance

    Dim _ID As Integer = -1
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property
    Public ReadOnly Property ProductVersionID() As Integer
        Get
            Return ID
        End Get
    End Property

    Dim _ProductID As Integer
    Public Property ProductID() As Integer
        Get
            Return _ProductID
        End Get
        Set(ByVal value As Integer)
            _ProductID = value
        End Set
    End Property

    Dim _VersionString As String
    ''' <summary>
    ''' The value is trimmed both when stored and when read. Reading it before it is set throws,
    ''' because Trim is called on Nothing.
    ''' </summary>
    Public Property VersionString() As String
        Get
            Return _VersionString.Trim
        End Get
        Set(ByVal value As String)
            _VersionString = value.Trim
        End Set
    End Property
    ''' <summary>
    ''' This is the sort key. For the Evolution system the string is reshaped first; otherwise it
    ''' sorts as plain text, so "10.0" orders before "9.0".
    ''' </summary>
    Public ReadOnly Property VersionStringForComparison() As String
        Get
            Dim ret As String = Me.VersionString
            If oBusSysDatabase.BusinessSystemType = BusSysDatabase.BusinessSystems.Evolution Then
                ret = EvoVersionStringFixForComparison(ret)
            End If
            Return ret
        End Get
    End Property
End Class

Public Class ProductVersions
    Dim oDatabase As Database = Database.Instance
    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Dim oReportingApp As ReportingApp = ReportingApp.Instance

#Region " Singleton Pattern Implementation "
    Private Shared singleInstance As ProductVersions
    ''' <summary>
    ''' Created lazily on first access and reused after that.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As ProductVersions
        Get
            If singleInstance Is Nothing Then
                singleInstance = New ProductVersions
            End If
            Return singleInstance
        End Get
    End Property
    Public Sub New()
    End Sub
#End Region

    Dim _ProductVersionList As List(Of ProductVersion)
    ''' <summary>
    ''' Loads the data on first use or when ForceDataRefresh is True. Each call returns a new sorted
    ''' list, but the ProductVersion objects in it are shared with the cache.
    ''' </summary>
    Public ReadOnly Property ProductVersionList(Optional ForceDataRefresh As Boolean = False) As List(Of ProductVersion)
        Get
            If ForceDataRefresh = True Then GetProductVersions()
            If IsNothing(_ProductVersionList) = True Then GetProductVersions()
            Return (From pv In _ProductVersionList Order By pv.VersionStringForComparison).ToList
        End Get
    End Property

    Public Sub GetProductVersions()
        Dim o As New List(Of ProductVersion)
        ' The business system enum value doubles as the ProductID filter.
        Dim dt As DataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM ProductVersions WHERE ProductID=@ProductID", oDatabase.Parameter("ProductID", CType(oBusSysDatabase.BusinessSystemType, Integer)))
        For Each row As DataRow In dt.Rows
            Dim oProductVersion As New ProductVersion
            oProductVersion.ID = CType(row.Item("ProductVersionID"), Integer)
            oProductVersion.ProductID = CType(row.Item("ProductID"), Integer)
            oProductVersion.VersionString = row.Item("VersionString").ToString
            o.Add(oProductVersion)
        Next
        _ProductVersionList = (From pv In o Order By pv.VersionStringForComparison).ToList
    End Sub

    Public Function GetProductVersionByID(ByVal ProductVersionID As Integer) As ProductVersion
        Dim oProductVersion As ProductVersion
        ' Uses the cache without refreshing it and returns Nothing when no version has that ID.
        oProductVersion = (From pv In ProductVersionList(False) Where pv.ID = ProductVersionID).FirstOrDefault
        Return oProductVersion
    End Function

End Class
