' Represents a saved report view and its per-version SQL variants, loading them from and saving
' them to the Views and ViewData tables. A View holds its own row's fields plus a list of ViewData
' children, each tied to one product version, and picks the child whose version best fits the
' connected business system. Saving writes the parent row first, then stamps each child with the
' parent's ID before saving it, and removes children that were detached through DeleteViewData.
' SQL text is decrypted when loaded and encrypted when written, both for table rows and in the XML
' export.
Imports System.ComponentModel
Imports FendeVik.Common

Public Class View
  Implements System.ComponentModel.INotifyPropertyChanged

  '#############################################################################
  '#############################################################################
#Region "Member Attributes, Properties & Constructors"
  ''' <summary>
  ''' Shared singleton services used for database access, the current user, the business system's
  ''' version and type, child lookups and customer names.
  ''' </summary>
  Private oDatabase As Database = Database.Instance
  Private oReportingApp As ReportingApp = ReportingApp.Instance
  Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
  Private oViewDatas As ViewDatas = ViewDatas.Instance
  Private oCustomers As Customers = Customers.Instance

  Private _ID As Integer
  Private _Name As String
  Private _ViewSQL As String
  ''' <summary>
  ''' Live child list shown to bindings; _ViewData_Deleted keeps children removed through
  ''' DeleteViewData so the next update can delete their rows.
  ''' </summary>
  Private _ViewData As BindingList(Of ViewData)
  Private _ViewData_Deleted As BindingList(Of ViewData)
  Private _Product As Integer
  Private _isCommon As Boolean
  Private _isCustom As Boolean
  Private _UniqueID As String
  Private _ModifiedTimestamp As Byte()
  Private _Customer As Integer            'lCustomer (custom views only)
  ''' <summary>
  ''' Set True by every save and cleared by FlagAsMigrated, matching the Migrate column that saves
  ''' write as 1 and FlagAsMigrated resets to 0.
  ''' </summary>
  Private _Migrate As Boolean             'NEW - to support Data Migration to Cloud

  Public Property ID As Integer
    Get
      Return _ID
    End Get
    Set(value As Integer)
      _ID = value
    End Set
  End Property

  ''' <summary>
  ''' Trims on both get and set, so the stored value must not be Nothing; the constructor starts it
  ''' as an empty string for that reason.
  ''' </summary>
  Public Property Name As String
    Get
      Return _Name.Trim
    End Get
    Set(value As String)
      _Name = value.Trim
    End Set
  End Property

  Public ReadOnly Property ViewName As String
    Get
      Return Name
    End Get
  End Property

  ''' <summary>
  ''' The constructor does not set _ViewSQL, so this must be assigned or loaded from the database
  ''' before it is read, or the Trim call fails.
  ''' </summary>
  Public Property ViewSQL As String
    Get
      Return _ViewSQL.Trim
    End Get
    Set(value As String)
      _ViewSQL = value.Trim
    End Set
  End Property

  Public Property ViewData As BindingList(Of ViewData)
    Get
      Return _ViewData
    End Get
    Set(value As BindingList(Of ViewData))
      _ViewData = value
    End Set
  End Property

  ''' <summary>
  ''' Builds one ViewData root with a View element per child, each holding SQL, UniqueID and
  ''' ProductVersionID; with no children the result is just an empty ViewData element.
  ''' </summary>
  Public ReadOnly Property ViewDataXML As String
    Get
      Dim result As String

      Dim xmlDoc As New Xml.XmlDocument
      ' creating Node  
      Dim xmlChildNode As Xml.XmlNode
      'create parent node element  
      Dim xmlNode As Xml.XmlNode = xmlDoc.CreateNode(Xml.XmlNodeType.Element, "ViewData", "")
      For Each oViewData In _ViewData
        ' using CreateNode method create Element(Parent Node) and Attribute  
        Dim xmlMainNode As Xml.XmlNode
        xmlMainNode = xmlDoc.CreateNode(Xml.XmlNodeType.Element, "View", "")

        ' Each child's SQL is encrypted before it goes into the XML, the same as when rows are
        ' written to the table.
        xmlChildNode = xmlDoc.CreateNode(Xml.XmlNodeType.Element, "SQL", "")
        Dim nodeXMLbase64 As Xml.XmlNode = xmlDoc.CreateNode(Xml.XmlNodeType.Element, "UniqueID", "")
        Dim nodeProductVersionID As Xml.XmlNode = xmlDoc.CreateNode(Xml.XmlNodeType.Element, "ProductVersionID", "")
        'attaching Value to Node  
        xmlChildNode.InnerText = Encryption.Encrypt_Data(oViewData.SQL)
        nodeXMLbase64.InnerText = oViewData.UniqueID
        nodeProductVersionID.InnerText = oViewData.ProductVersionID
        xmlMainNode.AppendChild(xmlChildNode)
        xmlMainNode.AppendChild(nodeXMLbase64)
        xmlMainNode.AppendChild(nodeProductVersionID)
        'attach childnode to parent node  
        xmlNode.AppendChild(xmlMainNode)
      Next
      'append ChildNode  
      xmlDoc.AppendChild(xmlNode)

      result = xmlDoc.OuterXml
      Return result
    End Get
  End Property

  Public Property Product As Integer
    Get
      Return _Product
    End Get
    Set(value As Integer)
      _Product = value
    End Set
  End Property

  Public Property IsCommon As Boolean
    Get
      Return _isCommon
    End Get
    Set(value As Boolean)
      _isCommon = value
    End Set
  End Property

  Public Property IsCustom As Boolean
    Get
      Return _isCustom
    End Get
    Set(value As Boolean)
      _isCustom = value
    End Set
  End Property

  Public Property UniqueID As String
    Get
      Return _UniqueID.Trim
    End Get
    Set(value As String)
      _UniqueID = value.Trim
    End Set
  End Property

  Public Property ModifiedTimestamp As Byte()
    Get
      Return _ModifiedTimestamp
    End Get
    Set(value As Byte())
      _ModifiedTimestamp = value
    End Set
  End Property

  Public Property Customer As Integer
    Get
      Return _Customer
    End Get
    Set(value As Integer)
      If IsNothing(value) Then
        value = 0
      End If
      _Customer = value
    End Set
  End Property

  ''' <summary>
  ''' Looks the name up through the customer list only when a customer ID above zero is set;
  ''' otherwise returns an empty string.
  ''' </summary>
  Public ReadOnly Property CustomerName As String
    Get
      If Me.Customer > 0 Then
        Return oCustomers.GetCustomerByID(Me.Customer).CustomerName
      Else
        Return ""
      End If
    End Get
  End Property

  Public Property Migrate As Boolean
    Get
      Return _Migrate
    End Get
    Set(value As Boolean)
      _Migrate = value
    End Set
  End Property

  ''' <summary>
  ''' Guards against the list being set to Nothing through the ViewData setter, so HasViewData is
  ''' false rather than failing.
  ''' </summary>
  Public ReadOnly Property ViewDataCount As Integer
    Get
      If IsNothing(ViewData) Then
        Return 0
      Else
        Return ViewData.Count
      End If
    End Get
  End Property

  Public ReadOnly Property HasViewData As Boolean
    Get
      If ViewDataCount > 0 Then
        Return True
      Else
        Return False
      End If
    End Get
  End Property

  ''' <summary>
  ''' An ID of -1 marks the view as not yet stored, which sends SaveToDB down the insert path.
  ''' </summary>
  Public Sub New()
    _ID = -1

    _Name = ""
    _UniqueID = ""
    _Customer = 0

    ViewData = New BindingList(Of ViewData)
    ViewData.Clear()

    _ViewData_Deleted = New BindingList(Of ViewData)
    _ViewData_Deleted.Clear()
  End Sub

  ''' <summary>
  ''' Runs the default constructor first so the lists exist before GetViewFromDB appends children to
  ''' them.
  ''' </summary>
  Public Sub New(ViewID As Integer)
    Me.New()
    GetViewFromDB(ViewID)
  End Sub

  ''' <summary>
  ''' Picks the child with the highest sorting string not above the business system's; e.g. children
  ''' "7.00", "7.50", "8.00" against system "7.60" leave "7.00" and "7.50", and "7.50" wins. The
  ''' comparison is on strings, so order is by character, not by numeric value. Returns Nothing when
  ''' no child qualifies.
  ''' </summary>
  Public ReadOnly Property ViewDataForBusinessSystem As ViewData
    Get
      Dim oViewData As ViewData = (From ovd In _ViewData
                                   Where ovd.VersionStringForSorting <= oBusSysDatabase.GetProductVersionForSorting
                                   Order By ovd.VersionStringForSorting Descending
                                   Select ovd).FirstOrDefault
      Return oViewData
    End Get
  End Property

  Public ReadOnly Property IsCompatibleWithBusinessSystemVersion As Boolean
    Get
      If Not IsNothing(ViewDataForBusinessSystem) Then
        Return True
      Else
        Return False
      End If
    End Get
  End Property

  ''' <summary>
  ''' Joins every child's display version in ascending sorting order with ", ", e.g. "7.00, 7.50";
  ''' with no children it returns an empty string.
  ''' </summary>
  Public ReadOnly Property VersionListCSV As String
    Get
      Dim result As String = ""
      For Each oViewData In (From ovd In _ViewData
                             Order By ovd.VersionStringForSorting
                             Select ovd).ToList
        If result.Length > 0 Then
          result += ", "
        End If
        result += oViewData.VersionString
      Next
      Return result
    End Get
  End Property

#End Region
  '#############################################################################
  '#############################################################################
#Region "DB I/O"

  ''' <summary>
  ''' Fills this view from its Views row and then appends its children; if no row matches, the
  ''' fields keep their prior values and _ID stays as it was.
  ''' </summary>
  Public Sub GetViewFromDB(ViewID As Integer)
    Try
      Dim dt As DataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM Views WHERE ViewID=@ViewID", oDatabase.Parameter("ViewID", ViewID))
      For Each dr As DataRow In dt.Rows
        _ID = ViewID
        _Name = dr("ViewName")
        _Product = dr("ProductID")
        _ViewSQL = Encryption.Decrypt_Data(dr("SQL").ToString)

        _isCommon = dr("isCommon")
        _isCustom = dr("isCustom")
        ' CustomerID is only read for custom views; other views keep the Customer value they
        ' already had, 0 after construction.
        If _isCustom = True Then
          _Customer = IIf(IsDBNull(dr("CustomerID")), 0, dr("CustomerID"))
        End If
        _UniqueID = IIf(IsDBNull(dr("UniqueID")), "", dr("UniqueID"))

        If IsDBNull(dr("Migrate")) Then
          _Migrate = False
        Else
          _Migrate = dr("Migrate")
        End If

        ' Children are appended to the current list, which is not cleared here, so loading twice
        ' into one object would list them twice.
        For Each oViewData In oViewDatas.GetViewDataByViewID(ViewID)
          Me.ViewData.Add(oViewData)
        Next

      Next
    Catch ex As Exception
      ' Failures are shown to the user and logged rather than thrown, so the caller gets a
      ' possibly half-filled object.
      PopupError("Unable to load view from database.", "Error")
      Logger.debug("Error loading view: " & ViewID & " - " & ex.Message.ToString)
    End Try
  End Sub

  ''' <summary>
  ''' A positive ID means the row already exists and is updated; -1 or 0 inserts a new row.
  ''' </summary>
  Public Sub SaveToDB()
    If _ID > 0 Then
      UpdateRecordInDB()
    Else
      CreateRecordInDB()
    End If
  End Sub

  ''' <summary>
  ''' Writes the parent row, then saves every current child, then deletes the rows of children
  ''' removed through DeleteViewData.
  ''' </summary>
  Private Sub UpdateRecordInDB()
    Dim sSQL As String = ""
    sSQL &= " UPDATE Views SET"
    sSQL &= " ViewName=@Name,"
    sSQL &= " SQL=@SQL,"
    sSQL &= " ProductID=@Product,"
    sSQL &= " IsCommon=@IsCommon,"
    sSQL &= " isCustom=@IsCustom,"
    sSQL &= " CustomerID=@Customer,"
    sSQL &= " UniqueID=@UniqueID,"
    sSQL &= " Migrate=@Migrate"
    sSQL &= " WHERE ViewID=@ViewID"
    ' Migrate is always written as 1, so each save marks the view for migration again until
    ' FlagAsMigrated clears it.
    oDatabase.SQLExecuteNonQuery(sSQL, _
                                 oDatabase.Parameter("Name", _Name), _
                                 oDatabase.Parameter("SQL", Encryption.Encrypt_Data(_ViewSQL)), _
                                 oDatabase.Parameter("Product", _Product), _
                                 oDatabase.Parameter("IsCommon", _isCommon), _
                                 oDatabase.Parameter("IsCustom", _isCustom), _
                                 oDatabase.Parameter("Customer", _Customer), _
                                 oDatabase.Parameter("UniqueID", _UniqueID), _
                                 oDatabase.Parameter("Migrate", 1), _
                                 oDatabase.Parameter("ModifiedTimestamp", IIf(IsNothing(_ModifiedTimestamp), DBNull.Value, _ModifiedTimestamp)), _
                                 oDatabase.Parameter("ViewID", _ID))
    _Migrate = True

    ' Children get the parent ID before saving so new children insert under this view and existing
    ' ones stay linked to it.
    For Each oViewData In _ViewData
      oViewData.FKViewID = _ID
      oViewData.SaveToDB()
    Next
    ' Only persisted children issue a delete; the deleted list is kept after this, so later
    ' updates repeat these deletes.
    For Each oViewData In _ViewData_Deleted
      oViewData.DeleteFromDB()
    Next
  End Sub

  ''' <summary>
  ''' Inserts the parent row, takes the new identity as _ID, then saves the children under it; the
  ''' deleted-children list is not processed on this path.
  ''' </summary>
  Private Sub CreateRecordInDB()
    Dim sSQL As String = ""
    sSQL &= " INSERT INTO Views ("
    sSQL &= "   ViewName,"
    sSQL &= "   SQL,"
    sSQL &= "   ProductID,"
    sSQL &= "   IsCommon,"
    sSQL &= "   isCustom,"
    sSQL &= "   CustomerID,"
    sSQL &= "   UniqueID,"
    sSQL &= "   Migrate"
    sSQL &= " ) VALUES ("
    sSQL &= "   @Name,"
    sSQL &= "   @SQL,"
    sSQL &= "   @Product,"
    sSQL &= "   @IsCommon,"
    sSQL &= "   @IsCustom,"
    sSQL &= "   @Customer,"
    sSQL &= "   @UniqueID,"
    sSQL &= "   @Migrate"
    ' The trailing SELECT @@IDENTITY makes the scalar call return the new ViewID, which becomes
    ' _ID.
    sSQL &= " ) SELECT @@IDENTITY"
    Me._ID = oDatabase.SQLExecuteScalar(sSQL, oDatabase.Parameter("Name", _Name), _
                                        oDatabase.Parameter("SQL", Encryption.Encrypt_Data(_ViewSQL)), _
                                        oDatabase.Parameter("Product", _Product), _
                                        oDatabase.Parameter("IsCommon", _isCommon), _
                                        oDatabase.Parameter("IsCustom", _isCustom), _
                                        oDatabase.Parameter("Customer", _Customer), _
                                        oDatabase.Parameter("UniqueID", UniqueID), _
                                        oDatabase.Parameter("Migrate", 1), _
                                        oDatabase.Parameter("CurrentUser", oReportingApp.Username))
    _Migrate = True

    ' This must follow the insert, because children need the newly generated ID as their FKViewID.
    For Each oViewData In _ViewData
      oViewData.FKViewID = _ID
      oViewData.SaveToDB()
    Next
  End Sub
  ''' <summary>
  ''' Clears the migration mark in the table and in memory; does nothing for a view that has not
  ''' been saved.
  ''' </summary>
  Public Sub FlagAsMigrated()
    If _ID > 0 Then
      oDatabase.SQLExecuteNonQuery("UPDATE Views SET Migrate=0 WHERE ViewID=@ViewID", oDatabase.Parameter("ViewID", _ID))
      _Migrate = False
    End If
  End Sub

  ''' <summary>
  ''' Builds a separate view with fresh children and saves it at once, so the returned copy already
  ''' has its own ID; ForceCustomView makes the copy custom whatever the source was.
  ''' </summary>
  Public Function CopyToNewView(Optional ForceCustomView As Boolean = False) As View
    Dim oView As New View
    With oView
      .IsCommon = Me.IsCommon
      ' Appends the current date and time in the local format, so repeated copies get distinct
      ' names.
      .Name = Me.Name & " - Copy as at " & Now()
      .Customer = Me.Customer
      If ForceCustomView Then
        .IsCustom = True
      Else
        .IsCustom = Me.IsCustom
      End If
      .Product = Me.Product
      ._ViewSQL = Me._ViewSQL
      ' A new list with new child objects means saving the copy inserts new ViewData rows instead
      ' of relinking the source's children.
      .ViewData = New BindingList(Of ViewData)
      For Each oSource As ViewData In Me.ViewData
        Dim oCopy As New ViewData
        oCopy.SQL = oSource.SQL
        oCopy.ProductVersionID = oSource.ProductVersionID
        oCopy.VersionString = oSource.VersionString
        .ViewData.Add(oCopy)
      Next
      ' An ID of 0 makes each child's SaveToDB take the insert path.
      For Each oViewData As ViewData In .ViewData
        oViewData.ID = 0
      Next
      .SaveToDB()
    End With
    Return oView
  End Function

#End Region

  '#############################################################################
  '#############################################################################
#Region "Handle Propogation of Child Objects Into and Out of Collections"

  ' NOTE: these methods allow us to implement a level of indirection for deleting
  '       child objects - useful for deleting dependencies

  Public Sub DeleteViewData(ByRef oViewData As ViewData)
    ' Moves the child to the pending-delete list; its row is removed only on the next update-path
    ' save. It is queued even if it was not in the list.
    Me.ViewData.Remove(oViewData)
    _ViewData_Deleted.Add(oViewData)

    ' View's own setters raise no events, so these notices are what tell bound controls the list
    ' and its counts changed.
    RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("ViewData"))
    RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("ViewDataCount"))
    RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("HasViewData"))

  End Sub

  Public Sub DeleteViewData()

  End Sub

  ''' <summary>
  ''' Adds only in memory; the child is written to the database on the next SaveToDB, which sets its
  ''' FKViewID.
  ''' </summary>
  Public Sub AddViewData(ByRef oViewData As ViewData)
    Me.ViewData.Add(oViewData)

    RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("ViewData"))
    RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("ViewDataCount"))
    RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("HasViewData"))
  End Sub

#End Region
  '#############################################################################
  '#############################################################################
#Region "INotifyPropertyChanged Interface"

  ''' <summary>
  ''' Raised only by AddViewData and DeleteViewData within View.
  ''' </summary>
  Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
      Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

#End Region
End Class

''' <summary>
''' One version-specific SQL variant of a view, mapped to a ViewData row, with its product version
''' and a display version string used for sorting and matching.
''' </summary>
Public Class ViewData
  Implements System.ComponentModel.INotifyPropertyChanged
  '#############################################################################
  '#############################################################################
#Region "INotifyPropertyChanged Interface"

  Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
      Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

#End Region
  '#############################################################################
  '#############################################################################
#Region "Member Attributes, Properties & Constructors"
  Private oDatabase As Database = Database.Instance
  Private oReportingApp As ReportingApp = ReportingApp.Instance
  Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
  Private oProductVersions As ProductVersions = ProductVersions.Instance

  ''' <summary>
  ''' Column comments give each field's ViewData table counterpart and type.
  ''' </summary>
  Private _ID As Integer                  'ViewDataID int IDENTITY(1,1) Not Null,
  Private _ViewSQL As String              'SQL nvarchar(MAX) Null,
  Private _FKViewID As Long                'FKViewID int Not Null,
  Private _UniqueID As String              'UniqueID uniqueidentifier
  Private _ProductVersionID As Long       'FKProductVersionID int Null,
  Private _ModifiedTimestamp As Byte()    'Timestamp timestamp Not Null
  Private _Migrate As Boolean             'Migrate bit Default=0
  Private _VersionString As String        'VersionString nvarchar(255) Null,
  Public Property ID As Integer
    Get
      Return _ID
    End Get
    Set(value As Integer)
      _ID = value
      RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("ID"))
    End Set
  End Property

  Public Property SQL As String
    Get
      Return _ViewSQL
    End Get
    Set(value As String)
      _ViewSQL = value
      RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("SQL"))
    End Set
  End Property

  Public Property FKViewID As Long
    Get
      Return _FKViewID
    End Get
    Set(value As Long)
      _FKViewID = value
      RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("FKViewID"))
    End Set
  End Property

  Public Property UniqueID As String
    Get
      Return _UniqueID
    End Get
    Set(value As String)
      _UniqueID = value
      RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("UniqueID"))
    End Set
  End Property

  ''' <summary>
  ''' Also announces MinVersion and VersionString because both are read through this value by
  ''' bindings.
  ''' </summary>
  Public Property ProductVersionID As Long
    Get
      Return _ProductVersionID
    End Get
    Set(value As Long)
      _ProductVersionID = value
      RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("ProductVersionID"))
      RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("MinVersion"))
      RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("VersionString"))
    End Set
  End Property

  ''' <summary>
  ''' Returns Nothing for unset versions (the constructor's -1) without querying the version list.
  ''' </summary>
  Public ReadOnly Property ProductVersion As ProductVersion
    Get
      If ProductVersionID > 0 Then
        Return oProductVersions.GetProductVersionByID(ProductVersionID)
      Else
        Return Nothing
      End If
    End Get
  End Property

  ''' <summary>
  ''' Alias of ProductVersionID; setting it raises the ProductVersionID notices as well as its own.
  ''' </summary>
  Public Property MinVersion As Long
    Get
      Return ProductVersionID
    End Get
    Set(value As Long)
      ProductVersionID = value
      RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("MinVersion"))
    End Set
  End Property

  Public Property ModifiedTimestamp As Byte()
    Get
      Return _ModifiedTimestamp
    End Get
    Set(value As Byte())
      _ModifiedTimestamp = value
      RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("ModifiedTimestamp"))
    End Set
  End Property

  Public ReadOnly Property Migrate As Boolean
    Get
      Return _Migrate
    End Get
  End Property

  ''' <summary>
  ''' An empty value is stored as "Unknown Version"; a Nothing value fails on the Length check. The
  ''' getter trims, so leading or trailing spaces never reach sorting.
  ''' </summary>
  Public Property VersionString As String
    Get
      Return _VersionString.Trim
    End Get
    Set(value As String)
      If value.Length > 0 Then
        _VersionString = value
      Else
        _VersionString = "Unknown Version"
      End If
    End Set
  End Property
  ''' <summary>
  ''' Refreshes the display version from ProductVersions for the current ProductVersionID; a Nothing
  ''' result or any exception yields "Unknown Version".
  ''' </summary>
  Public Sub GetVersionString()
    Try
      _VersionString = If(oDatabase.SQLExecuteScalar("SELECT VersionString FROM ProductVersions WHERE ProductVersionID=@Ver", _
                                                  oDatabase.Parameter("Ver", _ProductVersionID)), "Unknown Version")
    Catch ex As Exception
      _VersionString = "Unknown Version"
    End Try
  End Sub

  ''' <summary>
  ''' Evolution and Odoo systems both pass the version through EvoVersionStringFixForComparison
  ''' before comparison; other system types compare the trimmed version string as it is.
  ''' </summary>
  Public ReadOnly Property VersionStringForSorting As String
    Get
      Dim result As String = VersionString
      If oBusSysDatabase.BusinessSystemType = BusSysDatabase.BusinessSystems.Evolution Then
        result = EvoVersionStringFixForComparison(result)
      ElseIf oBusSysDatabase.BusinessSystemType = BusSysDatabase.BusinessSystems.Odoo Then
        result = EvoVersionStringFixForComparison(result)
      End If
      Return result
    End Get
  End Property

  ''' <summary>
  ''' ID -1 marks an unsaved child, and ProductVersionID -1 makes ProductVersion return Nothing
  ''' until a version is set.
  ''' </summary>
  Public Sub New()
    _ID = -1
    _UniqueID = ""
    _ProductVersionID = -1
    _VersionString = "Unknown Version"

  End Sub

  Public Sub New(ViewDataID As Integer)
    Me.New()
    GetViewDataSQLFromDB(ViewDataID)
  End Sub
#End Region
  '#############################################################################
  '#############################################################################
#Region "DB I/O"

  ''' <summary>
  ''' Loads the child's SQL, parent link, version ID and version string in one query; UniqueID is
  ''' not read here and stays empty.
  ''' </summary>
  Public Sub GetViewDataSQLFromDB(ViewDataID As Integer)
    Try
      Dim sSQL As String = ""
      sSQL &= " SELECT V.*, PV.VersionString FROM ViewData V"
      ' The inner join means a child whose version is missing from ProductVersions returns no row,
      ' so the object keeps its constructor defaults.
      sSQL &= " INNER JOIN ProductVersions PV ON PV.ProductVersionID=V.FKProductVersionID "
      sSQL &= " WHERE ViewDataID=@ViewDataID"
      sSQL &= ""

      Dim dt As DataTable = oDatabase.SQLExecuteDataTable(sSQL, oDatabase.Parameter("ViewDataID", ViewDataID))
      For Each dr As DataRow In dt.Rows
        _ID = ViewDataID
        _FKViewID = dr("FKViewID")
        _ViewSQL = Encryption.Decrypt_Data(dr("SQL").ToString)
        _ProductVersionID = dr("FKProductVersionID")
        _VersionString = dr("VersionString").ToString
      Next
    Catch ex As Exception
      PopupError("Unable to load view data from database.", "Error")
      Logger.debug("Error loading view data: " & ViewDataID & " - " & ex.Message.ToString)
    End Try
  End Sub

  ''' <summary>
  ''' Same rule as View: a positive ID updates, otherwise inserts and captures the new ID.
  ''' </summary>
  Public Sub SaveToDB()
    If _ID > 0 Then
      UpdateRecordInDB()
    Else
      CreateRecordInDB()
    End If
  End Sub

  ''' <summary>
  ''' Writes only the parent link, encrypted SQL and version; UniqueID and Migrate are left as they
  ''' are in the table.
  ''' </summary>
  Private Sub UpdateRecordInDB()
    Dim sSQL As String = ""
    sSQL &= " UPDATE ViewData SET"
    sSQL &= " FKViewID=@FKViewID,"
    sSQL &= " SQL=@SQL,"
    sSQL &= " FKProductVersionID=@FKProductVersionID"
    sSQL &= " WHERE ViewDataID=@ViewDataID"
    oDatabase.SQLExecuteNonQuery(sSQL, _
                                 oDatabase.Parameter("FKViewID", _FKViewID), _
                                 oDatabase.Parameter("SQL", Encryption.Encrypt_Data(_ViewSQL)), _
                                 oDatabase.Parameter("FKProductVersionID", _ProductVersionID), _
                                 oDatabase.Parameter("ViewDataID", _ID))
  End Sub

  Private Sub CreateRecordInDB()
    Dim sSQL As String = ""
    sSQL &= " INSERT INTO ViewData ("
    sSQL &= "   FKViewID,"
    sSQL &= "   SQL,"
    sSQL &= "   FKProductVersionID"
    sSQL &= " ) VALUES ("
    sSQL &= "   @FKViewID,"
    sSQL &= "   @SQL,"
    sSQL &= "   @FKProductVersionID"
    sSQL &= " ) SELECT @@IDENTITY"
    Me._ID = oDatabase.SQLExecuteScalar(sSQL, _
                                        oDatabase.Parameter("FKViewID", _FKViewID), _
                                        oDatabase.Parameter("SQL", Encryption.Encrypt_Data(_ViewSQL)), _
                                        oDatabase.Parameter("FKProductVersionID", _ProductVersionID))
  End Sub

  ''' <summary>
  ''' Clears the table's Migrate mark for a stored child; unsaved children are skipped.
  ''' </summary>
  Public Sub FlagAsMigrated()
    If _ID > 0 Then
      oDatabase.SQLExecuteNonQuery("UPDATE ViewData SET Migrate=0 WHERE ViewDataID=@ViewDataID", oDatabase.Parameter("ViewDataID", _ID))
    End If
  End Sub

  ''' <summary>
  ''' Only stored rows are deleted, so removing a child that was never saved does nothing here.
  ''' </summary>
  Public Sub DeleteFromDB()
    If _ID > 0 Then
      oDatabase.SQLExecuteNonQuery("DELETE FROM ViewData WHERE ViewDataID=@ViewDataID", oDatabase.Parameter("ViewDataID", _ID))
    End If
  End Sub
#End Region
End Class
