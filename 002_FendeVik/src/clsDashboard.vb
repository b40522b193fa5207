' Represents one stored dashboard. It loads its row from the Dashboard table, or from a DataRow it
' is given, decrypts the layout bytes, and attaches the views and stored procedures listed in the
' DashboardRequiredViews and DashboardRequiredStoredProcs link tables. Shared singleton services
' supply database access, run permission, category and customer names, and favourite status. The
' layout is held as a byte array and exposed as a stream or as XML text. SaveToDB first passes the
' layout through the DevExpress dashboard model to process each SQL data source connection, then
' updates or inserts the row depending on whether ID is positive, and rewrites both link tables;
' saving sets Migrate to 1 and FlagAsMigrated clears it.
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardCommon.Native
Imports DevExpress.Dashboard
Imports DevExpress.DataAccess.Sql

Public Class Dashboard


    ''' <summary>
    ''' Shared service instances, fetched once in each constructor; every database read and write in
    ''' this class goes through oDatabase.
    ''' </summary>
    Private oDatabase As Database
    Private oReportingApp As ReportingApp
    Private oCategories As Categories
    Private oCustomers As Customers
    Private oDashboardRequiredViews As DashboardRequiredViews
    Private oDashboardRequiredStoredProcs As DashboardRequiredStoredProcs
    Private oViews As Views
    Private oStoredProcs As StoredProcs
    Private oDashboardFavorites As DashboardFavorites
    ''' <summary>
    ''' -1 until the record is loaded or inserted; SaveToDB treats any value above zero as an
    ''' existing row and updates it, and anything else as new.
    ''' </summary>
    Private _ID As Integer
    Private _Views As List(Of View)
    Private _StoredProcs As List(Of StoredProc)
    Private _Name As String
    Private _Description As String
    ''' <summary>
    ''' Decrypted layout bytes. When set through LayoutMS this is the stream's whole buffer, which
    ''' can carry trailing zero bytes past the real content.
    ''' </summary>
    Private _Layout As Byte()
    Private _UniqueID As String
    ''' <summary>
    ''' Only sent with an update when it is not Nothing; loading and inserting leave it alone.
    ''' </summary>
    Private _ModifiedTimestamp As Byte()
    Private _IsFavorite As Boolean
    Private _Product As Integer
    Private _Category As Integer
    Private _isCustom As Boolean
    Private _Customer As Integer
    ''' <summary>
    ''' True when the row's Migrate column is 1. Every save sets it, and FlagAsMigrated clears it.
    ''' </summary>
    Private _Migrate As Boolean

    ''' <summary>
    ''' Start False in every constructor; GetPermissions fills only the view flag.
    ''' </summary>
    Private _CanViewDashboard As Boolean
    Private _CanEditDashboard As Boolean
    Private _CanDeleteDashboard As Boolean

#Region "Properties"

    Public Property ID As Integer
        Get
            Return _ID
        End Get
        Set(value As Integer)
            _ID = value
        End Set
    End Property

    Public Property Views As List(Of View)
        Get
            Return _Views
        End Get
        Set(value As List(Of View))
            _Views = value
        End Set
    End Property

    Public Property StoredProcs As List(Of StoredProc)
        Get
            Return _StoredProcs
        End Get
        Set(value As List(Of StoredProc))
            _StoredProcs = value
        End Set
    End Property

    ''' <summary>
    ''' Checks every view and stored procedure without stopping early. The result is False if any of
    ''' them has a data count of zero or reports itself incompatible. With both lists empty it stays
    ''' True.
    ''' </summary>
    Public ReadOnly Property IsCompatibleWithBusinessSystemVersion() As Boolean
        Get
            Dim compatible As Boolean = True
            If Me.Views.Count > 0 Then
                For Each aView As View In Me.Views
                    If aView.ViewDataCount > 0 Then
                        If Not aView.IsCompatibleWithBusinessSystemVersion Then
                            compatible = False
                        End If
                    Else
                        compatible = False
                    End If
                Next
            End If
            If Me.StoredProcs.Count > 0 Then
                For Each aStoredProc As StoredProc In Me.StoredProcs
                    If aStoredProc.StoredProcDataCount > 0 Then
                        If Not aStoredProc.IsCompatibleWithBusinessSystemVersion Then
                            compatible = False
                        End If
                    Else
                        compatible = False
                    End If
                Next
            End If
            Return compatible
        End Get
    End Property

    ''' <summary>
    ''' Builds one View element per required view, each holding ID, Name and UniqueID children,
    ''' inside a single RequiredViews root. Example: one view with ID 3 gives
    ''' &lt;RequiredViews&gt;&lt;View&gt;&lt;ID&gt;3&lt;/ID&gt;&lt;Name&gt;…&lt;/Name&gt;&lt;UniqueID&gt;…&lt;/UniqueID&gt;&lt;/View&gt;&lt;/RequiredViews&gt;.
    ''' An empty list gives just the empty root element.
    ''' </summary>
    Public ReadOnly Property RequiredViewsXML As String
        Get
            Dim Result As String

            Dim doc As New Xml.XmlDocument
            Dim parent As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "RequiredViews", "")

            For Each aView In _Views
                Dim viewNode As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "View", "")
                Dim viewIDNode As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "ID", "")
                Dim viewNameNode As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "Name", "")
                Dim uniqueIDNode As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "UniqueID", "")

                ' The integer ID is turned into text by implicit conversion.
                viewIDNode.InnerText = aView.ID
                viewNameNode.InnerText = aView.Name
                uniqueIDNode.InnerText = aView.UniqueID

                viewNode.AppendChild(viewIDNode)
                viewNode.AppendChild(viewNameNode)
                viewNode.AppendChild(uniqueIDNode)

                parent.AppendChild(viewNode)
            Next

            doc.AppendChild(parent)

            Result = doc.OuterXml
            Return Result
        End Get
    End Property

    ''' <summary>
    ''' Same shape as RequiredViewsXML, with a RequiredStoredProcs root and one StoredProc element
    ''' per entry.
    ''' </summary>
    Public ReadOnly Property RequiredStoredProcXML As String
        Get
            Dim Result As String

            Dim doc As New Xml.XmlDocument
            Dim parent As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "RequiredStoredProcs", "")

            For Each sp In _StoredProcs
                Dim spNode As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "StoredProc", "")
                Dim spIDNode As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "ID", "")
                Dim spNameNode As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "Name", "")
                Dim uniqueIDNode As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "UniqueID", "")

                spIDNode.InnerText = sp.ID
                spNameNode.InnerText = sp.Name
                uniqueIDNode.InnerText = sp.UniqueID

                spNode.AppendChild(spIDNode)
                spNode.AppendChild(spNameNode)
                spNode.AppendChild(uniqueIDNode)

                parent.AppendChild(spNode)
            Next

            doc.AppendChild(parent)

            Result = doc.OuterXml
            Return Result
        End Get
    End Property

    ''' <summary>
    ''' Trimmed both on set and on read. None of the constructors sets _Name, so reading this before
    ''' a load or an assignment calls Trim on Nothing.
    ''' </summary>
    Public Property Name As String
        Get
            Return _Name.Trim
        End Get
        Set(value As String)
            _Name = value.Trim
        End Set
    End Property
    ''' <summary>
    ''' Read-only aliases such as this one and DashboardDescription and DashboardID return the same
    ''' values as the main properties under other names.
    ''' </summary>
    Public ReadOnly Property DashboardName As String
        Get
            Return Name
        End Get
    End Property

    ''' <summary>
    ''' Trimmed like Name, with the same need to be set or loaded before it is read.
    ''' </summary>
    Public Property Description As String
        Get
            Return _Description.Trim
        End Get
        Set(value As String)
            _Description = value.Trim
        End Set
    End Property
    Public ReadOnly Property DashboardDescription As String
        Get
            Return Description
        End Get
    End Property

    Public ReadOnly Property DashboardID As Integer
        Get
            Return ID
        End Get
    End Property

    Public Property Layout As Byte()
        Get
            Return _Layout
        End Get
        Set(value As Byte())
            _Layout = value
        End Set
    End Property

    Public Property UniqueID As String
        Get
            Return _UniqueID
        End Get
        Set(value As String)
            _UniqueID = value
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

    ''' <summary>
    ''' The cached flag is returned as is; the favourites service is only consulted when loading.
    ''' </summary>
    Public Property IsFavorite As Boolean
        Get
            Return _IsFavorite
        End Get
        Set(value As Boolean)
            ' The favourites service is called only when the value actually changes, so setting
            ' the same value twice does not add or remove a second time. The cache is updated in
            ' either case.
            If Not value = _IsFavorite Then
                If value Then
                    ' add as favorite
                    oDashboardFavorites.AddAsMyFavorite(Me.ID)

                Else
                    ' remove as favorite
                    oDashboardFavorites.RemoveAsMyFavorite(Me.ID)

                End If

            End If
            _IsFavorite = value
        End Set
    End Property


    ''' <summary>
    ''' Returns a stream over the layout with trailing zero bytes dropped.
    ''' </summary>
    Public Property LayoutMS As MemoryStream
        Get
            Dim l As Integer = _Layout.Length
            Dim i As Integer = _Layout.Length
            ' Scans back from the end. CType turns each byte into its decimal text, and Asc takes
            ' that text's first character. Only byte 0 gives "0", whose code is 48. Example: for
            ' bytes 60,62,0,0 the loop stops at 62 and l becomes 2.
            Do While i >= 1
                'Check if the current byte is an null byte or not
                If Asc(CType(_Layout(i - 1), String)) <> 48 Then Exit Do
                l -= 1
                i -= 1
            Loop

            Dim ms As New MemoryStream(_Layout, 0, l)
            ' Write moves the position to l, so the Seek below is needed before anyone reads from
            ' the start.
            ms.Write(_Layout, 0, l)
            ms.Seek(0, SeekOrigin.Begin)
            Return ms


        End Get
        Set(value As MemoryStream)
            ' GetBuffer returns the whole underlying array, including unused capacity. That spare
            ' space is why the getter trims trailing zeros.
            _Layout = value.GetBuffer

        End Set
    End Property


    ''' <summary>
    ''' Reads the trimmed layout stream as text. The reader's default encoding is used.
    ''' </summary>
    Public ReadOnly Property LayoutXML As String
        Get
            Dim ms As MemoryStream = LayoutMS

            Dim sr As New StreamReader(ms)
            Return sr.ReadToEnd
        End Get
    End Property

    ''' <summary>
    ''' Saves a copy of the dashboard layout to the file system
    ''' 
    ''' This is for testing purposes only!
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LayoutToFile()
        ' Uses the same trailing-zero trim as LayoutMS, then writes the result to a fixed file
        ' path and replaces any file already there.
        Dim l As Integer = _Layout.Length
        Dim i As Integer = _Layout.Length
        Do While i >= 1
            'Check if the current byte is an null byte or not
            If Asc(CType(_Layout(i - 1), String)) <> 48 Then Exit Do
            l -= 1
            i -= 1
        Loop

        Dim ms As New MemoryStream(_Layout, 0, l)
        ms.Write(_Layout, 0, l)
        ms.Seek(0, SeekOrigin.Begin)

        Using fs As New FileStream("c:\temp\file.xml", FileMode.Create, FileAccess.Write)
            ms.CopyTo(fs)
            fs.Close()
        End Using

    End Sub

    Public Property Product As Integer
        Get
            Return _Product
        End Get
        Set(value As Integer)
            _Product = value
        End Set
    End Property

    Public Property Category As Integer
        Get
            Return _Category
        End Get
        Set(value As Integer)
            _Category = value
        End Set
    End Property
    ''' <summary>
    ''' A Category of 0, which is what loading sets when CategoryID is NULL, gives an empty name
    ''' with no lookup. Any positive value is looked up in the category list.
    ''' </summary>
    Public ReadOnly Property CategoryName As String
        Get
            If Me.Category > 0 Then
                Return oCategories.GetCategoryByID(Me.Category).Name
            Else
                Return ""
            End If
        End Get
    End Property

    Public Property IsCustom As Boolean
        Get
            Return _isCustom
        End Get
        Set(value As Boolean)
            _isCustom = value
        End Set
    End Property

    Public Property Customer As Integer
        Get
            Return _Customer
        End Get
        Set(value As Integer)
            _Customer = value
        End Set
    End Property
    Public ReadOnly Property CustomerName As String
        Get
            ' The customer lookup may return Nothing, which gives an empty name.
            Dim oCustomer As Customer = oCustomers.GetCustomerByID(_Customer)
            If Not IsNothing(oCustomer) Then
                Return oCustomer.CustomerName
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property Migrate As Boolean
        Get
            Return _Migrate
        End Get
    End Property
#End Region

#Region "GetRecordsFromDB"

    ''' <summary>
    ''' Creates an unsaved dashboard with ID -1 and empty view and stored procedure lists. Saving it
    ''' will insert a new row.
    ''' </summary>
    Public Sub New()
        oDatabase = Database.Instance
        oReportingApp = ReportingApp.Instance
        oCategories = Categories.Instance
        oCustomers = Customers.Instance
        oDashboardRequiredViews = DashboardRequiredViews.Instance
        oDashboardRequiredStoredProcs = DashboardRequiredStoredProcs.Instance
        oViews = FendeVik.Views.Instance
        oStoredProcs = FendeVik.StoredProcs.Instance
        oDashboardFavorites = DashboardFavorites.Instance
        _ID = -1
        _Views = New List(Of View)
        _StoredProcs = New List(Of StoredProc)
        _UniqueID = ""
        _IsFavorite = False
        _Category = 0
        _CanViewDashboard = False
        _CanEditDashboard = False
        _CanDeleteDashboard = False
    End Sub
    ''' <summary>
    ''' Runs the same setup as the parameterless constructor, then loads the given ID. If no row
    ''' matches, the object stays in that unsaved state.
    ''' </summary>
    Public Sub New(ByVal DashboardID As Integer)
        oDatabase = Database.Instance
        oReportingApp = ReportingApp.Instance
        oCategories = Categories.Instance
        oCustomers = Customers.Instance
        oDashboardRequiredViews = DashboardRequiredViews.Instance
        oDashboardRequiredStoredProcs = DashboardRequiredStoredProcs.Instance
        oViews = FendeVik.Views.Instance
        oStoredProcs = FendeVik.StoredProcs.Instance
        oDashboardFavorites = DashboardFavorites.Instance
        _ID = -1
        _Views = New List(Of View)
        _StoredProcs = New List(Of StoredProc)
        _UniqueID = ""
        _IsFavorite = False
        _Category = 0
        _CanViewDashboard = False
        _CanEditDashboard = False
        _CanDeleteDashboard = False

        GetDashboardFromDB(DashboardID)
    End Sub
    ''' <summary>
    ''' Runs the same setup, then fills the fields from a row that was already fetched, with no
    ''' extra Dashboard query.
    ''' </summary>
    Public Sub New(ByVal DashboardDataRow As DataRow)
        oDatabase = Database.Instance
        oReportingApp = ReportingApp.Instance
        oCategories = Categories.Instance
        oCustomers = Customers.Instance
        oDashboardRequiredViews = DashboardRequiredViews.Instance
        oDashboardRequiredStoredProcs = DashboardRequiredStoredProcs.Instance
        oViews = FendeVik.Views.Instance
        oStoredProcs = FendeVik.StoredProcs.Instance
        oDashboardFavorites = DashboardFavorites.Instance
        _ID = -1
        _Views = New List(Of View)
        _StoredProcs = New List(Of StoredProc)
        _UniqueID = ""
        _IsFavorite = False
        _Category = 0
        _CanViewDashboard = False
        _CanEditDashboard = False
        _CanDeleteDashboard = False

        GetDashboardFromDatarow(DashboardDataRow)
    End Sub

    ''' <summary>
    ''' Fills the fields in order. Any exception is logged and swallowed, so fields read before the
    ''' failure keep their new values and the rest keep their defaults.
    ''' </summary>
    Public Sub GetDashboardFromDatarow(ByVal DashboardDataRow As DataRow)
        Dim dr As DataRow = DashboardDataRow

        Try


            _ID = dr("DashboardID")
            _Name = dr("DashboardName")
            _Description = dr("DashboardDescription")
            ' The stored layout is encrypted and is decrypted here. UpdateRecordInDB and
            ' CreateRecordInDB encrypt it again when writing.
            _Layout = Encryption.Decrypt_Data(dr("Layout"))
            _Product = dr("ProductID")
            ' A NULL CategoryID becomes 0, which CategoryName treats as no category.
            _Category = IIf(IsDBNull(dr("CategoryID")), 0, dr("CategoryID"))

            _isCustom = dr("isCustom")
            ' CustomerID is read only for custom dashboards. Otherwise _Customer keeps its current
            ' value, which is 0 in a new instance.
            If _isCustom Then
                _Customer = IIf(IsDBNull(dr("CustomerID")), 0, dr("CustomerID"))
            End If

            _UniqueID = IIf(IsDBNull(dr("UniqueID")), "", dr("UniqueID"))
            ' A NULL Migrate column is read as False.
            If IsDBNull(dr("Migrate")) Then
                _Migrate = False
            Else
                _Migrate = dr("Migrate")
            End If

            ' check if it is a favorite of ours
            _IsFavorite = oDashboardFavorites.GetMyFavoriteStatusByDashboardID(Me.ID)

            ' get permissions
            GetPermissions()

            ' load the required views
            Dim oDashboardRequiredView As DashboardRequiredView
            ' Appends to the lists rather than replacing them. The constructors start them empty,
            ' so one load gives one entry per link row.
            For Each oDashboardRequiredView In oDashboardRequiredViews.GetRequiredViewsByDashboardID(_ID)
                _Views.Add(oViews.GetViewByID(oDashboardRequiredView.ViewID))
            Next


            ' load the required stored procs
            Dim oDashboardRequiredStoredProc As DashboardRequiredStoredProc
            For Each oDashboardRequiredStoredProc In oDashboardRequiredStoredProcs.GetRequiredStoredProcsByDashboardID(_ID)
                _StoredProcs.Add(oStoredProcs.GetStoredProcByID(oDashboardRequiredStoredProc.StoredProcID))
            Next

        Catch ex As Exception
            ' record does not exist
            errorlog("Error getting dashboard from datarow", ex)

        End Try
    End Sub

    ''' <summary>
    ''' Queries by ID and hands each returned row to GetDashboardFromDatarow. With zero rows nothing
    ''' changes. Errors from that call are caught inside it, so this handler mainly covers the query
    ''' itself; it shows a popup and writes a debug line.
    ''' </summary>
    Public Sub GetDashboardFromDB(ByVal DashboardID As Integer)
        Try

            Dim dt As DataTable = oDatabase.SQLExecuteDataTable("SELECT * FROM dashboard WHERE DashboardID=@DashboardID", _
                                                      oDatabase.Parameter("DashboardID", DashboardID))
            Dim dr As DataRow
            For Each dr In dt.Rows
                ' found the record
                GetDashboardFromDatarow(dr)
            Next

        Catch ex As Exception
            ' record does not exist
            PopupError("Unable to load dashboard from database.", "Error")
            debug("Error loading dashboard: " & DashboardID & " - " & ex.Message.ToString)

        End Try
    End Sub

#End Region


#Region "Permissions"

    Public ReadOnly Property CanViewDashboard
        Get
            Return _CanViewDashboard

        End Get

    End Property
    Public ReadOnly Property CanEditDashboard
        Get
            Return _CanEditDashboard

        End Get

    End Property

    Public ReadOnly Property CanDeleteDashboard
        Get
            Return _CanDeleteDashboard

        End Get
    End Property
    ''' <summary>
    ''' Only the run permission comes from ReportingApp. CanEdit and CanDelete are never set here
    ''' and stay False.
    ''' </summary>
    Private Sub GetPermissions()
        Dim recordError As String = ""

        _CanViewDashboard = oReportingApp.AllowedToRunDashboard(_ID)

    End Sub

#End Region

#Region "Save to DB"

    ''' <summary>
    ''' Connection cleanup rewrites _Layout before either write, so the encrypted layout saved is
    ''' the processed one. ID above zero means update; otherwise a new row is inserted and ID is
    ''' filled in.
    ''' </summary>
    Public Sub SaveToDB()

        CleanDashboardConnectionsBeforeSaving()
        If _ID > 0 Then
            UpdateRecordInDB()
        Else
            CreateRecordInDB()
        End If
    End Sub
    Private Sub UpdateRecordInDB()
        Dim sql As String = ""

        sql += " UPDATE Dashboard SET"
        sql += " DashboardName=@Name,"
        sql += " DashboardDescription=@Description,"
        sql += " Layout=@Layout,"
        sql += " ProductID=@Product,"
        sql += " CategoryID=@Category,"
        sql += " isCustom=@IsCustom,"
        sql += " CustomerID=@Customer,"
        sql += " UniqueID=@UniqueID,"
        sql += " Migrate=@Migrate"
        ' The timestamp column is included only when a value is held. The parameter is always
        ' passed, as DBNull when there is none.
        If Not IsNothing(_ModifiedTimestamp) Then
            sql += " ,ModifiedTimestamp=@ModifiedTimestamp"
        End If
        sql += " WHERE DashboardID=@DashboardID"

        oDatabase.SQLExecuteNonQuery(sql, _
                                     oDatabase.Parameter("Name", _Name), _
                                     oDatabase.Parameter("Description", _Description), _
                                     oDatabase.Parameter("Layout", Encryption.Encrypt_Data(_Layout), SqlDbType.Image), _
                                     oDatabase.Parameter("Product", _Product), _
                                     oDatabase.Parameter("Category", _Category), _
                                     oDatabase.Parameter("IsCustom", _isCustom), _
                                     oDatabase.Parameter("Customer", _Customer), _
                                     oDatabase.Parameter("UniqueID", _UniqueID), _
                                     oDatabase.Parameter("Migrate", 1), _
                                     oDatabase.Parameter("ModifiedTimestamp", IIf(IsNothing(_ModifiedTimestamp), DBNull.Value, _ModifiedTimestamp)), _
                                     oDatabase.Parameter("DashboardID", _ID))

        ' Both link tables are rewritten only after the Dashboard row is written, using the same
        ' ID.
        InsertRequiredViewRecords()
        InsertRequiredStoredProcRecords()

        _Migrate = True

    End Sub
    Private Sub CreateRecordInDB()
        Dim sql As String = ""


        sql += " INSERT INTO Dashboard ("
        sql += "   DashboardName,"
        sql += "   DashboardDescription,"
        sql += "   Layout,"
        sql += "   ProductID,"
        sql += "   CategoryID,"
        sql += "   isCustom,"
        sql += "   CustomerID,"
        sql += "   UniqueID,"
        sql += "   Migrate"
        sql += " ) VALUES ("
        sql += "   @Name,"
        sql += "   @Description,"
        sql += "   @Layout,"
        sql += "   @Product,"
        sql += "   @Category,"
        sql += "   @IsCustom,"
        sql += "   @Customer,"
        sql += "   @UniqueID,"
        sql += "   @Migrate"
        ' SELECT @@IDENTITY returns the new row's identity value. It becomes _ID, which the link
        ' table inserts that follow depend on.
        sql += " ) SELECT @@IDENTITY"

        _ID = oDatabase.SQLExecuteScalar(sql, _
                                     oDatabase.Parameter("Name", _Name), _
                                     oDatabase.Parameter("Description", _Description), _
                                     oDatabase.Parameter("Layout", Encryption.Encrypt_Data(_Layout), SqlDbType.Image), _
                                     oDatabase.Parameter("Product", _Product), _
                                     oDatabase.Parameter("Category", _Category), _
                                     oDatabase.Parameter("IsCustom", _isCustom), _
                                     oDatabase.Parameter("Customer", _Customer), _
                                     oDatabase.Parameter("UniqueID", UniqueID), _
                                     oDatabase.Parameter("Migrate", 1), _
                                     oDatabase.Parameter("CurrentUser", oReportingApp.Username))
        InsertRequiredViewRecords()
        InsertRequiredStoredProcRecords()
        _Migrate = True

    End Sub

    ''' <summary>
    ''' Rewrites this dashboard's view links by deleting every existing row for the ID and then
    ''' inserting one row per entry in _Views. If the list holds the same view twice, it gets two
    ''' rows.
    ''' </summary>
    Private Sub InsertRequiredViewRecords()
        ' delete all the existing records that match the current dashboard ID
        oDatabase.SQLExecuteNonQuery("DELETE FROM DashboardRequiredViews WHERE FKDashboardID=@DashboardID", _
                                     oDatabase.Parameter("DashboardID", _ID))

        ' write out all our current views
        Dim aView As View
        For Each aView In _Views
            oDatabase.SQLExecuteNonQuery("INSERT INTO DashboardRequiredViews (FKViewID, FKDashboardID) VALUES (@ViewID, @DashboardID)", _
                                         oDatabase.Parameter("ViewID", aView.ID), _
                                         oDatabase.Parameter("DashboardID", _ID))
        Next
    End Sub

    ''' <summary>
    ''' Same delete-then-insert rewrite for the stored procedure link table, driven by _StoredProcs.
    ''' </summary>
    Private Sub InsertRequiredStoredProcRecords()
        ' delete all the existing records that match the current dashboard ID
        oDatabase.SQLExecuteNonQuery("DELETE FROM DashboardRequiredStoredProcs WHERE FKDashboardID=@DashboardID", _
                                     oDatabase.Parameter("DashboardID", _ID))

        ' write out all our current stored procs
        Dim aStoredProc As StoredProc
        For Each aStoredProc In _StoredProcs
            oDatabase.SQLExecuteNonQuery("INSERT INTO DashboardRequiredStoredProcs (FKStoredProcID, FKDashboardID) VALUES (@ID, @DashboardID)", _
                                         oDatabase.Parameter("ID", aStoredProc.ID), _
                                         oDatabase.Parameter("DashboardID", _ID))
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Does nothing for an unsaved dashboard (ID of zero or less). Otherwise it sets the row's
    ''' Migrate column to 0 and clears the field.
    ''' </summary>
    Public Sub FlagAsMigrated()
        If _ID > 0 Then
            oDatabase.SQLExecuteNonQuery("UPDATE Dashboard SET Migrate=0 WHERE DashboardID=@DashboardID", _
                                     oDatabase.Parameter("DashboardID", _ID))
            _Migrate = False

        End If
    End Sub

    ''' <summary>
    ''' Loads the layout XML into a DevExpress Dashboard, goes through each data source and saves
    ''' the model back into _Layout through the LayoutMS setter. Only SQL sources with a connection
    ''' string are changed.
    ''' </summary>
    Private Sub CleanDashboardConnectionsBeforeSaving()
        Dim dashboard As New DevExpress.DashboardCommon.Dashboard()
        dashboard.LoadFromXml(LayoutMS)

        For Each ds As IDashboardDataSource In dashboard.DataSources
            Dim excelDS As DashboardExcelDataSource
            Dim sqlDS As DashboardSqlDataSource
            Try
                ' DirectCast throws when the source is not of that type. The exception is ignored
                ' and the variable is reset in Finally, so a source of another type is skipped
                ' without stopping the loop.
                excelDS = DirectCast(ds, DashboardExcelDataSource)
            Catch ex As Exception

            Finally
                excelDS = Nothing
            End Try
            Try
                ' For a non-SQL source this cast throws and the outer Catch skips it. An error
                ' from BlackoutCredentials itself is caught separately and only written to the
                ' debug log.
                sqlDS = DirectCast(ds, DashboardSqlDataSource)
                If Not IsNothing(sqlDS.Connection.ConnectionString) Then
                    Try
                        sqlDS.Connection.BlackoutCredentials()

                    Catch ex As Exception
                        debug(ex.Message)
                    End Try
                End If
            Catch ex As Exception

            Finally
                sqlDS = Nothing
            End Try
        Next

        Dim ms As New MemoryStream
        dashboard.SaveToXml(ms)
        ' The setter stores the stream's buffer before the stream and the model are disposed
        ' below.
        LayoutMS = ms
        ms.Dispose()
        ms = Nothing
        dashboard.Dispose()
        dashboard = Nothing
    End Sub


    ''' <summary>
    ''' Works at the XML level instead of through the model. Under the root's DataConnections
    ''' element, every ConnectionString attribute of each DataConnection child is replaced with one
    ''' fixed string.
    ''' </summary>
    Private Sub CleanDashboardConnectionsBeforeSaving2()

        Dim xDoc As New Xml.XmlDocument

        xDoc.Load(LayoutMS)
        Dim xRoot As Xml.XmlNode = xDoc.DocumentElement
        For Each xrootNode In xRoot.ChildNodes
            If xrootNode.Name = "DataConnections" Then
                For Each xDataConnectionsNode As Xml.XmlNode In xrootNode.ChildNodes
                    If xDataConnectionsNode.Name = "DataConnection" Then
                        For Each xAttribute As Xml.XmlAttribute In xDataConnectionsNode.Attributes
                            If xAttribute.Name = "ConnectionString" Then
                                xAttribute.Value = "Data Source=localhost;Initial Catalog=temp;Persist Security Info=True;User ID=sa;Password=password"
                            End If
                        Next

                    End If

                Next
            End If

        Next


        xDoc.Save(LayoutMS)
    End Sub
End Class
' Favorite version of the class
Public Class DashboardFavorite
    Inherits DashboardUser

#Region "Properties"


#End Region

End Class
