' Represents one row of the StoredProcs table together with its version-specific SQL variants,
' which are held as a bindable list of StoredProcData children. A record is loaded through the ID
' constructor or GetStoredProcFromDB, edited through its properties and
' AddStoredProcData/DeleteStoredProcData, and written back by SaveToDB. SaveToDB chooses UPDATE or
' INSERT by whether ID is above zero, then saves every child with the parent's ID as its foreign
' key. SQL text is encrypted with the shared Encryption helpers whenever it is written out and
' decrypted when it is read. Shared singletons for the database, the business-system database and
' the customer list are captured in fields and used for queries, version matching and customer
' name lookup.
Imports System.ComponentModel

Imports FendeVik.Snapshot.Common

Public Class StoredProc
    Implements INotifyPropertyChanged
#Region "Private Properties"
    ''' <summary>
    ''' These shared instances are fetched once per object. Every database read and write in this
    ''' class goes through oDatabase.
    ''' </summary>
    Private oDatabase As Database = FendeVik.Database.Instance
    Private oReportingApp As ReportingApp = ReportingApp.Instance
    Private oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance
    Private oStoredProcDatas As StoredProcDatas = StoredProcDatas.Instance
    Private oCustomers As Customers = Customers.Instance

    ''' <summary>
    ''' -1 marks a record that is not yet in the database. SaveToDB treats any ID of zero or less as
    ''' new and inserts it.
    ''' </summary>
    Private _ID As Integer = -1
    Private _Name As String = ""
    Private _StoredProcSQL As String
    ''' <summary>
    ''' Children removed by DeleteStoredProcData wait here until UpdateRecordInDB deletes them from
    ''' the database. CreateRecordInDB does not read this list.
    ''' </summary>
    Private _StoredProcData_Deleted As BindingList(Of StoredProcData)
    Private _StoredProcData As BindingList(Of StoredProcData)
    Private _Product As Integer
    Private _isCommon As Boolean
    Private _isCustom As Boolean

    Private _UniqueID As String = ""
    Private _ModifiedTimestamp As Byte()
    ''' <summary>
    ''' 0 means no customer, and CustomerName returns an empty string for it.
    ''' </summary>
    Private _Customer As Integer = 0


    Private _Migrate As Boolean
#End Region
#Region "Public Properties"
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property
    Public Property Name() As String
        Get
            ' The name is trimmed on both set and get, so surrounding whitespace never reaches the
            ' database. The value must not be Nothing, because Trim is called on it.
            Return _Name.Trim
        End Get
        Set(ByVal value As String)
            _Name = value.Trim
        End Set
    End Property
    ''' <summary>
    ''' This is an alias for the Name property.
    ''' The reportname and the dashboardname must match.
    ''' </summary>
    Public ReadOnly Property StoredProcName() As String
        Get
            Return Name
        End Get
    End Property
    Public Property StoredProcSQL() As String
        Get
            ' The backing field has no initial value. It must be set or loaded before it is read,
            ' because Trim is called on it.
            Return _StoredProcSQL.Trim
        End Get
        Set(ByVal value As String)
            _StoredProcSQL = value.Trim
        End Set
    End Property
    Public Property StoredProcData() As BindingList(Of StoredProcData)
        Get
            Return _StoredProcData
        End Get
        Set(ByVal value As BindingList(Of StoredProcData))
            _StoredProcData = value
        End Set
    End Property
    ''' <summary>
    ''' The XML is rebuilt on every read. It has a root StoredProcData element with one StoredProc
    ''' element per child, each holding SQL, UniqueID and ProductVersionID. For example, two
    ''' children give two StoredProc elements, and an empty list gives only the empty root.
    ''' </summary>
    Public ReadOnly Property StoredProcDataXML() As String
        Get
            Dim oXMLDocument As New Xml.XmlDocument
            Dim oRootElement As Xml.XmlNode

            Dim oDataElement As Xml.XmlNode
            Dim oSQLElement As Xml.XmlNode
            Dim oUniqueIDElement As Xml.XmlNode
            Dim oProductVersionIDElement As Xml.XmlNode

            ' Passing "element" with an empty namespace creates a plain, unqualified element node.
            oRootElement = oXMLDocument.CreateNode("element", "StoredProcData", "")
            For Each oStoredProcData As StoredProcData In _StoredProcData
                oDataElement = oXMLDocument.CreateNode("element", "StoredProc", "")
                oSQLElement = oXMLDocument.CreateNode("element", "SQL", "")
                oUniqueIDElement = oXMLDocument.CreateNode("element", "UniqueID", "")
                oProductVersionIDElement = oXMLDocument.CreateNode("element", "ProductVersionID", "")

                ' Each child's SQL is encrypted here, so the exported XML carries the same
                ' encrypted form as the database column.
                oSQLElement.InnerText = Encryption.Encrypt_Data(oStoredProcData.SQL)
                oUniqueIDElement.InnerText = oStoredProcData.UniqueID
                oProductVersionIDElement.InnerText = oStoredProcData.ProductVersionID

                oDataElement.AppendChild(oSQLElement)
                oDataElement.AppendChild(oUniqueIDElement)
                oDataElement.AppendChild(oProductVersionIDElement)
                oRootElement.AppendChild(oDataElement)
            Next oStoredProcData

            ' The root is attached only after all children are appended, so the document has
            ' exactly one top-level element.
            oXMLDocument.AppendChild(oRootElement)

            Return oXMLDocument.OuterXml

        End Get

    End Property

    Public Property Product() As Integer
        Get
            Return _Product
        End Get
        Set(ByVal value As Integer)
            _Product = value
        End Set
    End Property
    ''' <summary>
    ''' If a Report is Common it is available for use by ALL customers. 
    ''' If it is not Common then it is only available for the Custmer/User to whom is is assigned
    ''' </summary>
    Public Property IsCommon() As Boolean
        Get
            Return _isCommon
        End Get
        Set(ByVal value As Boolean)
            _isCommon = value
        End Set
    End Property
    Public Property IsCustom() As Boolean
        Get
            Return _isCustom
        End Get
        Set(ByVal value As Boolean)
            _isCustom = value
        End Set
    End Property

    Public Property UniqueID() As String
        Get
            Return _UniqueID.Trim
        End Get
        Set(ByVal value As String)
            _UniqueID = value.Trim
        End Set
    End Property
    Public Property ModifiedTimestamp() As Byte()
        Get
            Return _ModifiedTimestamp
        End Get
        Set(ByVal value As Byte())
            _ModifiedTimestamp = value
        End Set
    End Property
    Public Property Customer() As Integer
        Get
            Return _Customer
        End Get
        Set(ByVal value As Integer)
            If IsNothing(value) Then value = 0
            _Customer = value
        End Set
    End Property
    Public ReadOnly Property CustomerName() As String
        Get
            ' Customer lookup runs only for positive IDs. Zero and negative values short-circuit
            ' to an empty string without touching the customer list.
            If Customer > 0 Then
                Return oCustomers.GetCustomerByID(Customer).CustomerName
            Else
                Return ""
            End If
        End Get
    End Property
    Public Property Migrate() As Boolean
        Get
            Return _Migrate
        End Get
        Set(ByVal value As Boolean)
            _Migrate = value
        End Set
    End Property

    Public ReadOnly Property StoredProcDataCount As Integer
        Get
            ' This guards against the list having been replaced with Nothing through the public
            ' setter.
            If IsNothing(StoredProcData) Then Return 0
            Return StoredProcData.Count
        End Get
    End Property
    Public ReadOnly Property HasStoredProcData() As Boolean
        Get
            If StoredProcDataCount > 0 Then Return True
            Return False
        End Get
    End Property

#End Region

    Public Sub New()
        ' Both lists start empty, so loading, adding and deleting can append without null checks.
        StoredProcData = New BindingList(Of StoredProcData)
        StoredProcData.Clear()
        _StoredProcData_Deleted = New BindingList(Of StoredProcData)
        _StoredProcData_Deleted.Clear()
    End Sub

    Public Sub New(ByVal StoredProcID As Integer)
        ' MyClass.New runs this class's parameterless constructor first. This guarantees the lists
        ' exist before GetStoredProcFromDB adds children to them.
        MyClass.New()
        GetStoredProcFromDB(StoredProcID)
    End Sub

    ''' <summary>
    ''' Returns the child with the highest sort key that does not exceed the business system's
    ''' version. For example, if the children sort as A &lt; B &lt; C and the system value lies
    ''' between B and C, B is returned. It returns Nothing when the list is empty or every child is
    ''' newer.
    ''' </summary>
    Public ReadOnly Property StoredProcDataForBusinessSystem() As StoredProcData
        Get
            'Get all the dashboarddata for versions less than or equalg to the business value
            Dim oDashboardData = (From d In _StoredProcData Where d.VersionStringForSorting <= oBusSysDatabase.GetProductVersionForSorting
            Order By d.VersionStringForSorting _
            Descending Select d).FirstOrDefault
            'Sort by version
            'Use the first one

            Return oDashboardData
        End Get
    End Property
    Public ReadOnly Property IsCompatibleWithBusinessSystemVersion() As Boolean
        Get
            ' This re-runs the version query on each read. A true result means at least one
            ' variant fits the current business system.
            If Not IsNothing(StoredProcDataForBusinessSystem) Then Return True
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Joins the children's version strings in ascending sort-key order with ", ". For example,
    ''' children for versions 2.1 and 1.0 give "1.0, 2.1", and no children give an empty string.
    ''' </summary>
    Public ReadOnly Property VersionListCSV() As String
        Get
            Dim VersionListCSVSTring As String = ""
            For Each oStoredProcData In
            (From d In _StoredProcData Order By d.VersionStringForSorting Select d).ToList()
                If VersionListCSVSTring.Length > 0 Then
                    VersionListCSVSTring += ", "
                End If
                VersionListCSVSTring += oStoredProcData.VersionString
            Next oStoredProcData
            Return VersionListCSVSTring
        End Get
    End Property
    ''' <summary>
    ''' Every field is assigned inside the row loop, so when no row matches, the object keeps its
    ''' defaults and ID stays -1. Children are appended to the existing list, so a second call on
    ''' the same instance adds them again.
    ''' </summary>
    Public Sub GetStoredProcFromDB(ByVal StoredProcID As Integer)
        Try
            Dim oDataTable As DataTable = oDatabase.SQLExecuteDataTable( _
                                "SELECT * FROM StoredProcs WHERE StoredProcID=@StoredProcID", _
                                 {oDatabase.Parameter("StoredProcID", StoredProcID)})
            For Each oDatarow As DataRow In oDataTable.Rows
                _ID = StoredProcID
                _Name = CStr(oDatarow("StoredProcName"))
                _Product = CInt(oDatarow("ProductID"))
                ' The column holds encrypted text. It is decrypted into memory here and
                ' re-encrypted by the save methods.
                _StoredProcSQL = Encryption.Decrypt_Data(oDatarow("SQL").ToString)

                _isCommon = CBool(oDatarow("isCommon"))
                _isCustom = CBool(oDatarow("isCustom"))
                ' CustomerID is read only for custom records, and a DBNull value becomes 0. For
                ' non-custom records, _Customer keeps whatever it already held, which is 0 on a
                ' fresh instance.
                If _isCustom Then
                    _Customer = CInt(IIf(IsDBNull(oDatarow("CustomerID")), 0, oDatarow("CustomerID")))
                End If

                _UniqueID = CStr(IIf(IsDBNull(oDatarow("UniqueID")), "", oDatarow("UniqueID")))

                ' A DBNull Migrate column is read as False.
                If IsDBNull(oDatarow("Migrate")) Then
                    _Migrate = False
                Else
                    _Migrate = CBool(oDatarow("Migrate"))
                End If

                'Get the stored proc's dashboarddata
                For Each oproceDashboardData As StoredProcData In _
                oStoredProcDatas.GetStoredProcDataByStoredProcID(StoredProcID)
                    StoredProcData.Add(oproceDashboardData)
                Next oproceDashboardData

            Next oDatarow

        Catch ex As Exception
            ' Any failure is reported to the user and logged, then swallowed. Fields assigned
            ' before the failure, including ID, keep their values.
            Common.PopupError("Unable to load StoredProc from database.", "Error")
            Logger.debug("Error loading StoredProc: " & StoredProcID & " - " & ex.Message.ToString)

        End Try

    End Sub
    Public Sub SaveToDB()
        ' For example, a new instance with ID -1 is inserted, while one loaded with ID 42 is
        ' updated.
        If _ID > 0 Then
            UpdateRecordInDB()
        Else
            CreateRecordInDB()
        End If
    End Sub
    ''' <summary>
    ''' Every column is rewritten from the in-memory fields, with SQL re-encrypted. The Migrate
    ''' column is written as 1 regardless of _Migrate.
    ''' </summary>
    Private Sub UpdateRecordInDB()
        Dim SQLString As String = ""
        SQLString &= " UPDATE StoredProcs SET"
        SQLString &= " StoredProcName=@Name,"
        SQLString &= " SQL=@SQL,"
        SQLString &= " ProductID=@Product,"
        SQLString &= " IsCommon=@IsCommon,"
        SQLString &= " isCustom=@IsCustom,"
        SQLString &= " CustomerID=@Customer,"
        SQLString &= " UniqueID=@UniqueID,"
        SQLString &= " Migrate=@Migrate"
        SQLString &= " WHERE StoredProcID=@StoredProcID"

        oDatabase.SQLExecuteNonQuery(SQLString, {oDatabase.Parameter("Name", _Name), _
                                                 oDatabase.Parameter("SQL", Encryption.Encrypt_Data(_StoredProcSQL)), _
                                                 oDatabase.Parameter("Product", _Product), _
                                                 oDatabase.Parameter("IsCommon", _isCommon), _
                                                 oDatabase.Parameter("IsCustom", _isCustom), _
                                                 oDatabase.Parameter("Customer", _Customer), _
                                                 oDatabase.Parameter("UniqueID", _UniqueID), _
                                                 oDatabase.Parameter("Migrate", 1), _
                                                 oDatabase.Parameter("ModifiedTimestamp", IIf(IsNothing(_ModifiedTimestamp), DBNull.Value, _ModifiedTimestamp)), _
                                                 oDatabase.Parameter("StoredProcID", _ID)})
        ' This keeps the in-memory flag in step with the 1 just written to the Migrate column.
        _Migrate = True
        'Update the collection of StoredProcData for this stored proc
        For Each StoredProcDashboardData As StoredProcData In _StoredProcData
            StoredProcDashboardData.FKStoredProcID = _ID
            StoredProcDashboardData.SaveToDB()
        Next StoredProcDashboardData

        ' Queued removals are deleted from the database only on this update path, after the
        ' remaining children have been saved.
        For Each StoredProcDashboardData As StoredProcData In _StoredProcData_Deleted
            StoredProcDashboardData.DeleteFromDB()
        Next StoredProcDashboardData

    End Sub
    Private Sub CreateRecordInDB()
        Dim SQLString As String = ""

        SQLString &= " INSERT INTO StoredProcs ("
        SQLString &= "   StoredProcName,"
        SQLString &= "   SQL,"
        SQLString &= "   ProductID,"
        SQLString &= "   IsCommon,"
        SQLString &= "   isCustom,"
        SQLString &= "   CustomerID,"

        SQLString &= "   UniqueID,"
        SQLString &= "   Migrate"

        SQLString &= " ) VALUES ("
        SQLString &= "   @Name,"
        SQLString &= "   @SQL,"
        SQLString &= "   @Product,"
        SQLString &= "   @IsCommon,"
        SQLString &= "   @IsCustom,"
        SQLString &= "   @Customer,"

        SQLString &= "   @UniqueID,"
        SQLString &= "   @Migrate"
        SQLString &= " ) SELECT @@IDENTITY"

        ' The new key is stored in _ID before the child loop, because each child needs it as its
        ' foreign key. It also makes later SaveToDB calls take the update path.
        _ID = oDatabase.SQLExecuteScalar(SQLString, _
                                              {oDatabase.Parameter("Name", _Name), _
                                               oDatabase.Parameter("SQL", Encryption.Encrypt_Data(_StoredProcSQL)), _
                                               oDatabase.Parameter("Product", _Product), _
                                               oDatabase.Parameter("IsCommon", _isCommon), _
                                               oDatabase.Parameter("IsCustom", _isCustom), _
                                               oDatabase.Parameter("Customer", _Customer), _
                                               oDatabase.Parameter("UniqueID", UniqueID), _
                                               oDatabase.Parameter("Migrate", 1), _
                                               oDatabase.Parameter("CurrentUser", oReportingApp.Username)})
        ' This matches the Migrate value of 1 written by the insert.
        _Migrate = True
        'Update the collection of StoredProcData for this stored proc
        For Each StoredProcDashboardData As StoredProcData In _StoredProcData
            StoredProcDashboardData.FKStoredProcID = _ID
            StoredProcDashboardData.SaveToDB()
        Next StoredProcDashboardData
    End Sub

    ''' <summary>
    ''' Sets the Migrate column to 0 and the in-memory flag to False. Records that have not yet been
    ''' saved (ID of zero or less) are left untouched.
    ''' </summary>
    Public Sub FlagAsMigrated()
        If _ID > 0 Then
            oDatabase.SQLExecuteNonQuery("UPDATE StoredProcs SET Migrate=0 WHERE StoredProcID=@StoredProcID", _
                                         {oDatabase.Parameter("StoredProcID", _ID)})
            _Migrate = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a new record from this one, appends the current date and time to the name, and saves
    ''' it at once, so the copy is inserted and returned with its new ID. ForceCustomStoredProc
    ''' marks the copy as custom regardless of this record's setting.
    ''' </summary>
    Public Function CopyToNewStoredProc(Optional ByVal ForceCustomStoredProc As Boolean = False) As StoredProc
        Dim oStoredProc As New StoredProc
        oStoredProc.IsCommon = IsCommon
        oStoredProc.Name = Name & " - Copy as at " & Now()
        oStoredProc.Customer = Customer
        If ForceCustomStoredProc Then
            oStoredProc.IsCustom = True
        Else
            oStoredProc.IsCustom = IsCustom
        End If

        oStoredProc.Product = Product
        ' This assigns the backing field directly, skipping the property's Trim. The source value
        ' already went through Trim or decryption.
        oStoredProc._StoredProcSQL = _StoredProcSQL

        oStoredProc.StoredProcData = New BindingList(Of StoredProcData)
        ' Each child is recreated field by field (SQL, ProductVersionID, VersionString), so the
        ' copy's children are separate objects and the original's are not touched.
        For Each oSource As StoredProcData In StoredProcData
            Dim oCopy As New StoredProcData
            oCopy.SQL = oSource.SQL
            oCopy.ProductVersionID = oSource.ProductVersionID
            oCopy.VersionString = oSource.VersionString
            oStoredProc.StoredProcData.Add(oCopy)
        Next
        For Each oStoredProcData As StoredProcData In oStoredProc.StoredProcData
            ' Each copied child's ID is set to 0 so that none carries an identifier from the
            ' source record.
            oStoredProcData.ID = 0
        Next

        ' The copy's ID is still -1 here, so this call inserts it and then saves its children
        ' under the new ID.
        oStoredProc.SaveToDB()

        Return oStoredProc
    End Function

    ''' <summary>
    ''' Takes the child out of the bound list and queues it for deletion on the next update save. It
    ''' raises change notifications for the list and for the two derived count properties, so bound
    ''' views refresh.
    ''' </summary>
    Public Sub DeleteStoredProcData(ByRef oStoredProcData As StoredProcData)
        StoredProcData.Remove(oStoredProcData)
        _StoredProcData_Deleted.Add(oStoredProcData)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("StoredProcData"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("StoredProcDataCount"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("HasStoredProcData"))
    End Sub
    Public Sub DeleteStoredProcData()

    End Sub
    ''' <summary>
    ''' The new child is written to the database only on the next SaveToDB. The same three
    ''' notifications are raised so bindings pick up the new count.
    ''' </summary>
    Public Sub AddStoredProcData(ByRef oStoredProcData As StoredProcData)
        StoredProcData.Add(oStoredProcData)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("StoredProcData"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("StoredProcDataCount"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("HasStoredProcData"))
    End Sub
    ''' <summary>
    ''' Raised only by AddStoredProcData and by the one-argument DeleteStoredProcData. Plain
    ''' property setters do not raise it.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

End Class
