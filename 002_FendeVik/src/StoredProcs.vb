''' <summary>
''' Lazily loaded, process-wide cache of stored procedures for the current business system, each
''' carrying its StoredProcData records. Every load first refreshes the StoredProcDatas cache, then
''' reads the StoredProcs rows and attaches the matching data records by stored procedure ID, so
''' both caches are rebuilt together. StoredProcExists is the one member that goes straight to the
''' database.
''' </summary>
Public Class StoredProcs

    'Setup Instances of other classes
    Private oDatabase As Database = Database.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private oReportingApp As ReportingApp = ReportingApp.Instance
    ''' <summary>
    ''' Shares the StoredProcDatas singleton, whose records are attached to each loaded StoredProc.
    ''' </summary>
    Private oStoredProcDatas As StoredProcDatas = StoredProcDatas.Instance

    'SINGLETON
    Private Shared singleInstance As StoredProcs
    Private _StoredProcList As List(Of StoredProc)

    Public Shared ReadOnly Property Instance As StoredProcs
        Get
            If singleInstance Is Nothing Then
                singleInstance = New StoredProcs
            End If
            Return singleInstance
        End Get
    End Property

    Public Function StoredProcExists(ByVal StoredProcID As Integer) As Boolean
        ' The query yields 1 or 0, which the return converts to True or False.
        Return oDatabase.SQLExecuteScalar("IF EXISTS(SELECT * FROM StoredProcs WHERE StoredProcID=@StoredProcID) SELECT 1 ELSE SELECT 0", oDatabase.Parameter("StoredProcID", StoredProcID))
    End Function

    Public ReadOnly Property LoadStoredProcs(Optional ByVal ForceDataRefresh As Boolean = False) As List(Of StoredProc)
        Get
            ' ForceDataRefresh reloads even when a list is cached; otherwise only the first call
            ' queries.
            If ForceDataRefresh = True Then GetStoredProcs()
            If IsNothing(_StoredProcList) Then GetStoredProcs()
            Return _StoredProcList
        End Get
    End Property

    Public Sub GetStoredProcs()
        Dim StoredProcList As New List(Of StoredProc)
        StoredProcList.Clear()

        'Load latest StoredProcData list to be used to populate latest records for CLIENT-specific DBs
        oStoredProcDatas.Refresh()

        ' The data records were refreshed just above, so the records attached below come from this
        ' same load.
        Dim dt As DataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM StoredProcs WHERE ProductID=@ProductID", oDatabase.Parameter("ProductID", oBusSysDatabase.BusinessSystemType))
        For Each dr As DataRow In dt.Rows
            Dim NewStoredProc As New StoredProc()
            NewStoredProc.ID = dr("StoredProcID")
            NewStoredProc.Name = dr("StoredProcName")
            NewStoredProc.Product = dr("ProductID")
            'Load latest StoredProcData from DB and populate StoredProcData object (Latest SQL = active SQL)
            NewStoredProc.StoredProcSQL = Encryption.Decrypt_Data(dr("SQL").ToString())
            NewStoredProc.IsCommon = dr("isCommon")
            NewStoredProc.IsCustom = dr("isCustom")
            If NewStoredProc.IsCustom = True Then
                ' CustomerID is read only for custom procedures, and a NULL becomes 0.
                NewStoredProc.Customer = IIf(IsDBNull(dr("CustomerID")), 0, dr("CustomerID"))
            End If
            ' A NULL UniqueID becomes an empty string.
            NewStoredProc.UniqueID = IIf(IsDBNull(dr("UniqueID")), "", dr("UniqueID"))
            If IsDBNull(dr("Migrate")) Then 'Handle MIGRATE field missing from DB
                NewStoredProc.Migrate = False
            Else
                NewStoredProc.Migrate = dr("Migrate")
            End If

            ' The records added are the same instances held in the StoredProcDatas cache, so an
            ' edit made through either path is seen in both.
            For Each o As StoredProcData In (From f As StoredProcData In oStoredProcDatas.GetStoredProcDataByStoredProcID(NewStoredProc.ID))
                NewStoredProc.StoredProcData.Add(o)
            Next

            StoredProcList.Add(NewStoredProc)
        Next
        ' Replaced only after the loop, so a failure partway leaves the previous list.
        _StoredProcList = StoredProcList
    End Sub

    Public Function GetStoredProcByID(ByVal StoredProcID As Integer) As StoredProc
        ' Loads the list on first use and returns Nothing for an unknown ID.
        Return (From o As StoredProc In LoadStoredProcs() Where o.ID = StoredProcID).FirstOrDefault()
    End Function

End Class
