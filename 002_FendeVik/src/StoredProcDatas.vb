''' <summary>
''' Lazily loaded, process-wide cache of StoredProcData records for the current business system. The
''' list is built on first access through LoadStoredProcDataList, and again on ForceRefresh or
''' Refresh. The lookup properties then filter the cached list in memory instead of querying the
''' database.
''' </summary>
Public Class StoredProcDatas

    'Setup Instances of other classes
    Private oDatabase As Database = Database.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private oReportingApp As ReportingApp = ReportingApp.Instance
    Private oProductVersions As ProductVersions = ProductVersions.Instance

    'SINGLETON
    Private Shared singleInstance As StoredProcDatas
    ''' <summary>
    ''' Nothing until the first load; each reload replaces the whole list with a new one, so lists
    ''' handed out earlier keep the old objects.
    ''' </summary>
    Private _StoredProcDataList As List(Of StoredProcData)

    Public Shared ReadOnly Property Instance As StoredProcDatas
        Get
            ' Created on the first request and reused afterwards.
            If singleInstance Is Nothing Then
                singleInstance = New StoredProcDatas
            End If
            Return singleInstance
        End Get
    End Property

    Public ReadOnly Property LoadStoredProcDataList(Optional ByVal ForceRefresh As Boolean = False) As List(Of StoredProcData)
        Get
            ' ForceRefresh reloads even when a list is already cached; otherwise only the first
            ' call queries.
            If ForceRefresh = True Then GetStoredProcData()
            If IsNothing(_StoredProcDataList) Then GetStoredProcData()
            Return _StoredProcDataList
        End Get
    End Property

    Public Sub GetStoredProcData()
        Dim NewStoredProcDataList As New List(Of StoredProcData)
        ' Keeps only records whose stored procedure has a ProductID equal to the current
        ' BusinessSystemType value, and skips records without a product version.
        Dim dt As DataTable = oDatabase.SQLExecuteDataTable("SELECT SPD.* FROM StoredProcData SPD INNER JOIN StoredProcs SP ON SP.StoredProcID=SPD.FKStoredProcID WHERE SP.ProductID=@ProductID AND SPD.FKProductVersionID IS NOT NULL", oDatabase.Parameter("ProductID", oBusSysDatabase.BusinessSystemType))

        For Each dr As DataRow In dt.Rows
            ' Uses the parameterless constructor, so a template SQL is built first and then
            ' overwritten by the decrypted stored SQL.
            Dim NewStoredProcData As New StoredProcData()
            NewStoredProcData.ID = CLng(dr("StoredProcDataID"))
            NewStoredProcData.FKStoredProcID = dr("FKStoredProcID")
            NewStoredProcData.SQL = Encryption.Decrypt_Data(dr("SQL").ToString())
            NewStoredProcData.ProductVersionID = dr("FKProductVersionID")
            ' The version text comes from the ProductVersions cache rather than from a join.
            NewStoredProcData.VersionString = oProductVersions.GetProductVersionByID(NewStoredProcData.ProductVersionID).VersionString
            NewStoredProcDataList.Add(NewStoredProcData)
        Next
        ' Swapped in only after every row loads, so an exception mid-loop leaves the previous list
        ' in place.
        _StoredProcDataList = NewStoredProcDataList
    End Sub

    Public ReadOnly Property GetStoredProcDataByID(ByVal StoredProcDataID As Integer) As StoredProcData
        Get
            ' Returns Nothing when no cached record has that ID.
            Return (From o As StoredProcData In LoadStoredProcDataList() Where o.ID = StoredProcDataID).FirstOrDefault()
        End Get
    End Property

    Public ReadOnly Property GetStoredProcDataByStoredProcID(ByVal StoredProcID As Integer) As List(Of StoredProcData)
        Get
            ' Returns an empty list, not Nothing, when no record matches.
            Return (From o As StoredProcData In LoadStoredProcDataList() Where o.FKStoredProcID = StoredProcID).ToList()
        End Get
    End Property

    Public Sub Refresh()
        GetStoredProcData()
    End Sub

End Class
