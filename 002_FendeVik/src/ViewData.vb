' Loads report views and their per-version SQL entries for the current business system product,
' decrypting the stored SQL and caching both lists in lazily created shared instances.
' Views.GetViews first refreshes ViewDatas, then reads the Views rows and attaches to each view
' the cached entries whose FKViewID matches its ID. Each cache fills on the first read of its load
' property or on a forced refresh. The ID lookups filter the cached lists rather than querying
' again.
Imports System.Data.SqlClient

Public Class ViewDatas

    Private oDatabase As Database = Database.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private oReportingApp As ReportingApp = ReportingApp.Instance
    Private oProductVersions As ProductVersions = ProductVersions.Instance

   Private Shared singleInstance As ViewDatas

   ''' <summary>
   ''' Created on first access; later reads return the same object and its cached list.
   ''' </summary>
   Public Shared ReadOnly Property Instance() As ViewDatas
      Get
         If singleInstance Is Nothing Then
            singleInstance = New ViewDatas()
         End If

         Return singleInstance
      End Get
   End Property

   Private _ViewDataList As List(Of ViewData)

   ''' <summary>
   ''' With ForceRefresh set, the list is reloaded once and the null check below is then skipped. A
   ''' load that throws passes its exception to the caller.
   ''' </summary>
   Public ReadOnly Property LoadViewDataList(Optional ForceRefresh As Boolean = False) As List(Of ViewData)
      Get
         If ForceRefresh = True Then
            GetViewData()
         End If

         If IsNothing(_ViewDataList) Then
            GetViewData()
         End If

         Return _ViewDataList
      End Get
   End Property

   Public Sub GetViewData()
      Dim SQL As String = "select C.* FROM Customers C"

      ' Rows are built into a new list and the cache is swapped only after every row is built,
      ' so a failed load keeps the previous list.
      Dim NewViewDataList As New List(Of ViewData)()


      Dim DT As DataTable

      ' The join keeps only entries whose view belongs to the current product and which have a
      ' version ID.
      DT = oDatabase.SQLExecuteDataTable("SELECT VD.* FROM ViewData VD INNER JOIN Views V ON V.ViewID=VD.FKViewID AND V.ProductID=@ProductID AND VD.FKProductVersionID IS NOT NULL",
                                          {oDatabase.Parameter("ProductID", CInt(oBusSysDatabase.BusinessSystemType))})

      For Each oDataRow As DataRow In DT.Rows
         Dim oViewData As New ViewData
         oViewData.ID = CLng(oDataRow("ViewDataID"))
         oViewData.FKViewID = oDataRow("FKViewID")
         oViewData.SQL = Encryption.Decrypt_Data(oDataRow("SQL").ToString)
         ' If this assignment fails, ProductVersionID keeps the default value of a new ViewData.
         Try
            oViewData.ProductVersionID = oDataRow("FKProductVersionID")
         Catch ex As Exception

         End Try

         If IsNothing(oProductVersions.GetProductVersionByID(oViewData.ProductVersionID)) Then
            oViewData.VersionString = "Unknown Version"
         Else
            ' The version is looked up a second time here; if reading its VersionString throws,
            ' the entry keeps its default VersionString.
            Try
               oViewData.VersionString = oProductVersions.GetProductVersionByID(oViewData.ProductVersionID).VersionString
            Catch ex As Exception

            End Try
         End If


         NewViewDataList.Add(oViewData)
      Next

      _ViewDataList = NewViewDataList


   End Sub

   Public ReadOnly Property GetViewDataByID(ViewDataID As Integer) As ViewData
      Get
         ' Returns Nothing when no entry matches, and the first match in query order when several
         ' do.
         Return LoadViewDataList(False).Where(Function(o) o.ID = ViewDataID).FirstOrDefault
      End Get
   End Property

   Public ReadOnly Property GetViewDataByViewID(ViewID As Integer) As List(Of ViewData)
      Get
         ' Returns an empty list when the view has no entries.
         Return LoadViewDataList(False).Where(Function(o) o.FKViewID = ViewID).ToList
      End Get
   End Property

   Public Sub Refresh()
      GetViewData()
   End Sub

End Class

Public Class Views

    Private oDatabase As Database = Database.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private oReportingApp As ReportingApp = ReportingApp.Instance
    ''' <summary>
    ''' Reading Views.Instance therefore also creates ViewDatas.Instance if it does not exist yet.
    ''' </summary>
    Private oViewDatas As ViewDatas = ViewDatas.Instance

    Private Shared singleInstance As Views


    Public Shared ReadOnly Property Instance() As Views
        Get
            If singleInstance Is Nothing Then
                singleInstance = New Views()
            End If

            Return singleInstance
        End Get
    End Property

    Public Function ViewExists(ViewID As Integer) As Boolean
        Dim SQL As String = "IF EXISTS(SELECT * FROM Views WHERE ViewID=@ViewID) SELECT 1 ELSE SELECT 0"
        ' Queries the database directly instead of the cache and does not filter by product.
        Return oDatabase.SQLExecuteScalar(SQL, {oDatabase.Parameter("ViewID", ViewID)})
    End Function

   Private _ViewList As List(Of View)

   Public ReadOnly Property LoadViews(Optional ForceDataRefresh As Boolean = False) As List(Of View)

      Get
         If ForceDataRefresh Then
            GetViews()
         End If

         If IsNothing(_ViewList) Then
            GetViews()
         End If

         Return _ViewList

      End Get

   End Property

   Public Sub GetViews()
      Dim List As New List(Of View)

      ' Reloading the entries first lets each view receive entries from the current database
      ' state, so every call to GetViews runs two queries.
      oViewDatas.Refresh()


      Dim DT As DataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM Views WHERE ProductID=@ProductID",
                                          {oDatabase.Parameter("ProductID", CInt(oBusSysDatabase.BusinessSystemType))})

      For Each oDataRow As DataRow In DT.Rows
         Dim oVW As New View
         oVW.ID = oDataRow("ViewID")
         oVW.Name = oDataRow("ViewName")
         oVW.Product = oDataRow("ProductID")
         oVW.ViewSQL = Encryption.Decrypt_Data(oDataRow("SQL").ToString)
         oVW.IsCommon = oDataRow("isCommon")
         oVW.IsCustom = oDataRow("isCustom")
         If oVW.IsCustom Then
            ' CustomerID is read only for custom views, and a null CustomerID becomes 0.
            oVW.Customer = IIf(IsDBNull(oDataRow("CustomerID")), 0, oDataRow("CustomerID"))
         End If
         oVW.UniqueID = IIf(IsDBNull(oDataRow("UniqueID")), "", oDataRow("UniqueID"))
         If IsDBNull(oDataRow("Migrate")) Then
            oVW.Migrate = False
         Else
            oVW.Migrate = oDataRow("Migrate")
         End If
         ' Matching uses FKViewID, so a view with no entries keeps an empty ViewData collection.
         For Each v As ViewData In oViewDatas.GetViewDataByViewID(oVW.ID)
            oVW.ViewData.Add(v)
         Next

         List.Add(oVW)
        Next
        ' The cache is replaced only after every row is built, although the entries were already
        ' refreshed above.
        _ViewList = List
    End Sub

    Public Function GetViewByID(ViewID As Integer) As View
        ' Returns Nothing when the ID is not in the cached list for the current product.
        Return LoadViews(False).Where(Function(o) o.ID = ViewID).FirstOrDefault
    End Function

End Class
