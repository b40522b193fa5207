' Stand-in for the vendor's reporting web service (ReportingAppWebService), which cannot be had here.
' Same SOAP namespace, actions and element names as the program's proxy
' (003_FendeVik/src/ReportingAppWebSVC), and only the operations the program calls. It keeps its
' data in XML files of the data folder given to the host (see README.md for the files):
' products, versions, categories, customers, dashboards, views and stored procedures with their SQL
' per product version, the dashboard links parsed from uploads, and the dashboard requests.
' It makes and accepts no licence: UpdateLicence always refuses.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Xml

<WebService(Namespace:="http://tempuri.org/")>
<WebServiceBinding(Name:="ReportingAppWebServiceSoap", ConformsTo:=WsiProfiles.BasicProfile1_1)>
<ToolboxItem(False)>
Public Class ReportingAppWebService
    Inherits WebService

    ''' <summary>One request at a time reads and writes the data files.</summary>
    Private Shared ReadOnly Gate As New Object()

#Region "Checks"

    <WebMethod()>
    Public Function CheckConnection() As String
        Return "OK"
    End Function

    ''' <summary>True unless CurrentVersion.txt names a newer program version than Version.</summary>
    <WebMethod()>
    Public Function isVersionCurrent(Version As String) As Boolean
        Dim file = IO.Path.Combine(DataFolder(), "CurrentVersion.txt")
        If Not IO.File.Exists(file) Then Return True
        Dim current = IO.File.ReadAllText(file).Trim()
        If current = "" Then Return True
        Dim given As System.Version = Nothing, latest As System.Version = Nothing
        If System.Version.TryParse(If(Version, "").Trim(), given) AndAlso System.Version.TryParse(current, latest) Then Return Full(given) >= Full(latest)
        Return String.Equals(If(Version, "").Trim(), current, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>1.2 is 1.2.0.0.</summary>
    Private Shared Function Full(v As System.Version) As System.Version
        Return New System.Version(v.Major, v.Minor, Math.Max(v.Build, 0), Math.Max(v.Revision, 0))
    End Function

    ''' <summary>True when ProductVersions lists this version for the product.</summary>
    <WebMethod()>
    Public Function CheckProductVersion(CustomerName As String, SerialNumber As String, ProductID As Integer, ProductVersion As String) As Boolean
        SyncLock Gate
            Return Open(Store.ProductVersions).Rows.Cast(Of DataRow)().Any(
                Function(r) CInt(r("ProductID")) = ProductID AndAlso CStr(r("VersionString")).Trim() = If(ProductVersion, "").Trim())
        End SyncLock
    End Function

    <WebMethod()>
    Public Function CheckValidCustomerAndSerial(CustomerName As String, SerialNumber As String) As Boolean
        SyncLock Gate
            Return FindCaller(CustomerName, SerialNumber) IsNot Nothing
        End SyncLock
    End Function

    ''' <summary>The customer's CustomerID, 0 if the name and serial are not in Customers.xml.</summary>
    <WebMethod()>
    Public Function GetCustomerID(CustomerName As String, SerialNumber As String) As Integer
        SyncLock Gate
            Dim caller = FindCaller(CustomerName, SerialNumber)
            Return If(caller Is Nothing, 0, caller.ID)
        End SyncLock
    End Function

    ''' <summary>Always refuses: no licence is made here.</summary>
    <WebMethod()>
    Public Function UpdateLicence(CustomerName As String, SerialNumber As String, ByRef LicenceXML As String) As Boolean
        LicenceXML = ""
        Return False
    End Function

    ''' <summary>No mail is sent: the request is added to DashboardRequests.xml.</summary>
    <WebMethod()>
    Public Function RequestNewDashboardEmail(CustomerName As String, SerialNumber As String, DashboardTitle As String, DashboardDescription As String, AdditionalInfo As String, ContactName As String, ContactPhone As String, ContactEmail As String, WindowsUsername As String) As Boolean
        SyncLock Gate
            Dim requests = Open(Store.DashboardRequests)
            requests.Rows.Add(NextID(requests, "RequestID"), Date.UtcNow.ToString("o"), CustomerName, SerialNumber, DashboardTitle,
                              DashboardDescription, AdditionalInfo, ContactName, ContactPhone, ContactEmail, WindowsUsername)
            Save(requests, Store.DashboardRequests)
            Return True
        End SyncLock
    End Function

#End Region

#Region "Common tables"

    <WebMethod()>
    Public Function GetProducts() As DataTable
        SyncLock Gate
            Dim t = Open(Store.Products)
            Return Project(t, "Products", t.Rows.Cast(Of DataRow)(), "ProductID", "ProductName")
        End SyncLock
    End Function

    <WebMethod()>
    Public Function GetProductVersions() As DataTable
        SyncLock Gate
            Dim t = Open(Store.ProductVersions)
            Return Project(t, "ProductVersions", t.Rows.Cast(Of DataRow)(), "ProductVersionID", "ProductID", "VersionString")
        End SyncLock
    End Function

    <WebMethod()>
    Public Function GetCategories() As DataTable
        SyncLock Gate
            Dim t = Open(Store.Categories)
            Return Project(t, "Categories", t.Rows.Cast(Of DataRow)(), "CategoryID", "CategoryName", "ProductID")
        End SyncLock
    End Function

    ''' <summary>The customers whose PartnerID is the caller's CustomerID.</summary>
    <WebMethod()>
    Public Function GetPartnerCustomers(CustomerName As String, SerialNumber As String) As DataTable
        SyncLock Gate
            Dim caller = FindCaller(CustomerName, SerialNumber)
            Dim t = Open(Store.Customers)
            Dim rows = t.Rows.Cast(Of DataRow)().Where(Function(r) caller IsNot Nothing AndAlso CInt(r("PartnerID")) = caller.ID)
            Return Project(t, "Customers", rows, "CustomerID", "CustomerName", "SerialNumber", "ServerAndInstanceName")
        End SyncLock
    End Function

#End Region

#Region "Dashboards"

    ''' <summary>The product's stock dashboards and the custom ones the caller may see.</summary>
    <WebMethod()>
    Public Function GetDashboards(CustomerName As String, SerialNumber As String, ProductID As Integer, VersionString As String) As DataTable
        SyncLock Gate
            Dim caller = FindCaller(CustomerName, SerialNumber)
            Dim t = Open(Store.Dashboards)
            Dim rows = t.Rows.Cast(Of DataRow)().Where(Function(r) CInt(r("ProductID")) = ProductID AndAlso Visible(r, caller))
            Return Project(t, "Dashboards", rows, "DashboardID", "DashboardName", "DashboardDescription", "Layout", "ProductID",
                           "CategoryID", "isCustom", "CustomerID", "UniqueID", "ModifiedTimestamp")
        End SyncLock
    End Function

    <WebMethod()>
    Public Function GetDashboardRequiredViews(CustomerName As String, SerialNumber As String, ProductID As Integer) As DataTable
        SyncLock Gate
            Return Links(Views, CustomerName, SerialNumber, ProductID)
        End SyncLock
    End Function

    <WebMethod()>
    Public Function GetDashboardRequiredStoredProcs(CustomerName As String, SerialNumber As String, ProductID As Integer) As DataTable
        SyncLock Gate
            Return Links(StoredProcs, CustomerName, SerialNumber, ProductID)
        End SyncLock
    End Function

    ''' <summary>
    ''' Stores a custom dashboard: a blank or unknown UniqueID adds it, a known one replaces it. The
    ''' layout is kept as sent; the links come from RequiredViewsXML and RequiredStoredProcsXML,
    ''' whose views and stored procedures must be on the server already.
    ''' </summary>
    <WebMethod()>
    Public Function UploadCustomDashboard(CustomerName As String, SerialNumber As String, ByRef UniqueID As String, DashboardName As String, DashboardDescription As String, DashboardCustomerID As Integer, DashboardLayout As Byte(), RequiredViewsXML As String, RequiredStoredProcsXML As String, CreatedByUser As String, ModifiedByUser As String, ByRef ModifiedTimestamp As Byte(), CategoryID As Integer, ProductID As Integer, ByRef Problem As String) As Boolean
        UniqueID = If(UniqueID, "").Trim()
        SyncLock Gate
            Dim caller = FindCaller(CustomerName, SerialNumber)
            Problem = CheckUpload(caller, DashboardCustomerID, True)
            If Problem <> "" Then Return False
            Dim dashboards = Open(Store.Dashboards)
            Dim row = FindByUniqueID(dashboards, UniqueID)
            If row IsNot Nothing AndAlso Not Writable(row, caller) Then Problem = "This dashboard belongs to another customer." : Return False
            Dim viewLinks As List(Of String) = Nothing, procLinks As List(Of String) = Nothing
            Problem = ReadRequired(RequiredViewsXML, Views, viewLinks)
            If Problem = "" Then Problem = ReadRequired(RequiredStoredProcsXML, StoredProcs, procLinks)
            If Problem <> "" Then Return False

            If row Is Nothing Then
                row = dashboards.NewRow()
                row("DashboardID") = NextID(dashboards, "DashboardID")
                row("UniqueID") = If(UniqueID = "", Guid.NewGuid().ToString(), UniqueID)
                row("OwnerID") = caller.ID
                row("CreatedByUser") = If(CreatedByUser, "")
                dashboards.Rows.Add(row)
            End If
            row("DashboardName") = If(DashboardName, "")
            row("DashboardDescription") = If(DashboardDescription, "")
            row("Layout") = If(DashboardLayout, New Byte() {})
            row("ProductID") = ProductID
            row("CategoryID") = CategoryID
            row("isCustom") = True
            row("CustomerID") = DashboardCustomerID
            row("ModifiedByUser") = If(ModifiedByUser, "")
            row("ModifiedTimestamp") = NewTimestamp()
            UniqueID = CStr(row("UniqueID"))
            ModifiedTimestamp = CType(row("ModifiedTimestamp"), Byte())
            SetLinks(Views, UniqueID, viewLinks)
            SetLinks(StoredProcs, UniqueID, procLinks)
            Save(dashboards, Store.Dashboards)
            Return True
        End SyncLock
    End Function

    ''' <summary>Removes a custom dashboard and its links. An unknown or blank UniqueID is already gone: True.</summary>
    <WebMethod()>
    Public Function DeleteDashboard(CustomerName As String, SerialNumber As String, UniqueID As String, ByRef Problem As String, APIKey As String) As Boolean
        SyncLock Gate
            Dim dashboards = Open(Store.Dashboards)
            Problem = Remove(dashboards, UniqueID, CustomerName, SerialNumber)
            If Problem <> "" Then Return False
            Save(dashboards, Store.Dashboards)
            SetLinks(Views, If(UniqueID, "").Trim(), Nothing)
            SetLinks(StoredProcs, If(UniqueID, "").Trim(), Nothing)
            Return True
        End SyncLock
    End Function

#End Region

#Region "Views and stored procedures"

    <WebMethod()>
    Public Function GetViewsv2(CustomerName As String, SerialNumber As String, ProductID As Integer, VersionString As String) As DataTable
        SyncLock Gate
            Return List(Views, CustomerName, SerialNumber, ProductID)
        End SyncLock
    End Function

    <WebMethod()>
    Public Function GetStoredProcsv2(CustomerName As String, SerialNumber As String, ProductID As Integer, VersionString As String) As DataTable
        SyncLock Gate
            Return List(StoredProcs, CustomerName, SerialNumber, ProductID)
        End SyncLock
    End Function

    <WebMethod()>
    Public Function GetViewData(CustomerName As String, SerialNumber As String, ProductID As Integer, ViewUniqueID As String) As DataTable
        SyncLock Gate
            Return Data(Views, CustomerName, SerialNumber, ProductID, ViewUniqueID)
        End SyncLock
    End Function

    <WebMethod()>
    Public Function GetStoredProcData(CustomerName As String, SerialNumber As String, ProductID As Integer, StoredProcUniqueID As String) As DataTable
        SyncLock Gate
            Return Data(StoredProcs, CustomerName, SerialNumber, ProductID, StoredProcUniqueID)
        End SyncLock
    End Function

    <WebMethod()>
    Public Function UploadView(CustomerName As String, SerialNumber As String, ByRef UniqueID As String, ViewName As String, ViewCustomerID As Integer, ViewDataXML As String, CreatedByUser As String, ModifiedByUser As String, ByRef ModifiedTimestamp As Byte(), ProductID As Integer, isCustom As Boolean, isCommon As Boolean, ByRef Problem As String) As Boolean
        SyncLock Gate
            Return Upload(Views, CustomerName, SerialNumber, UniqueID, ViewName, ViewCustomerID, ViewDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem)
        End SyncLock
    End Function

    <WebMethod()>
    Public Function UploadStoredProc(CustomerName As String, SerialNumber As String, ByRef UniqueID As String, StoredProcName As String, StoredProcCustomerID As Integer, StoredProcDataXML As String, CreatedByUser As String, ModifiedByUser As String, ByRef ModifiedTimestamp As Byte(), ProductID As Integer, isCustom As Boolean, isCommon As Boolean, ByRef Problem As String) As Boolean
        SyncLock Gate
            Return Upload(StoredProcs, CustomerName, SerialNumber, UniqueID, StoredProcName, StoredProcCustomerID, StoredProcDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem)
        End SyncLock
    End Function

    <WebMethod()>
    Public Function DeleteView(CustomerName As String, SerialNumber As String, UniqueID As String, ByRef Problem As String) As Boolean
        SyncLock Gate
            Return Delete(Views, CustomerName, SerialNumber, UniqueID, Problem)
        End SyncLock
    End Function

    ''' <summary>The program calls this with a blank UniqueID for a stored procedure never uploaded: True.</summary>
    <WebMethod()>
    Public Function DeleteStoredProc(CustomerName As String, SerialNumber As String, UniqueID As String, ByRef Problem As String) As Boolean
        SyncLock Gate
            Return Delete(StoredProcs, CustomerName, SerialNumber, UniqueID, Problem)
        End SyncLock
    End Function

#End Region

#Region "Store"

    ''' <summary>A data file: its name, its row element and its columns ("Name:type", see XmlTables.NewTable).</summary>
    Private Class Store
        Public ReadOnly File As String, Row As String, Columns As String()
        Public Sub New(file As String, row As String, ParamArray columns As String())
            Me.File = file : Me.Row = row : Me.Columns = columns
        End Sub
        Public Shared ReadOnly Products As New Store("Products.xml", "Product", "ProductID:int", "ProductName")
        Public Shared ReadOnly ProductVersions As New Store("ProductVersions.xml", "ProductVersion", "ProductVersionID:int", "ProductID:int", "VersionString")
        Public Shared ReadOnly Categories As New Store("Categories.xml", "Category", "CategoryID:int", "CategoryName", "ProductID:int")
        Public Shared ReadOnly Customers As New Store("Customers.xml", "Customer", "CustomerID:int", "CustomerName", "SerialNumber", "ServerAndInstanceName", "PartnerID:int")
        Public Shared ReadOnly Dashboards As New Store("Dashboards.xml", "Dashboard", "DashboardID:int", "UniqueID", "DashboardName", "DashboardDescription",
            "Layout:bytes", "ProductID:int", "CategoryID:int", "isCustom:bool", "CustomerID:int", "OwnerID:int", "ModifiedTimestamp:bytes", "CreatedByUser", "ModifiedByUser")
        Public Shared ReadOnly DashboardRequests As New Store("DashboardRequests.xml", "DashboardRequest", "RequestID:int", "Received", "CustomerName", "SerialNumber",
            "DashboardTitle", "DashboardDescription", "AdditionalInfo", "ContactName", "ContactPhone", "ContactEmail", "WindowsUsername")
    End Class

    ''' <summary>Views and stored procedures are kept alike: the files and column names of one of them.</summary>
    Private Class Kind
        Public ReadOnly Items, Data, Links As Store
        Public ReadOnly Name, IdColumn, NameColumn, LinkColumn, DataItem As String
        Public Sub New(prefix As String, name As String, dataFile As String, links As String)
            Me.Name = name : IdColumn = prefix & "ID" : NameColumn = prefix & "Name" : LinkColumn = prefix & "UniqueID" : DataItem = prefix
            Items = New Store(prefix & "s.xml", prefix, IdColumn & ":int", "UniqueID", NameColumn, "ProductID:int", "isCommon:bool", "isCustom:bool",
                              "CustomerID:int", "OwnerID:int", "ModifiedTimestamp:bytes", "CreatedByUser", "ModifiedByUser")
            Data = New Store(dataFile & ".xml", dataFile, LinkColumn, "SQL", "FKProductVersionID:int")
            Me.Links = New Store(links & "s.xml", links, "DashboardUniqueID", LinkColumn)
        End Sub
    End Class

    Private Shared ReadOnly Views As New Kind("View", "view", "ViewData", "DashboardRequiredView")
    Private Shared ReadOnly StoredProcs As New Kind("StoredProc", "stored procedure", "StoredProcData", "DashboardRequiredStoredProc")

    Private Shared Function Open(store As Store) As DataTable
        Return Load(NewTable(store.Row, store.Columns), store.File)
    End Function

    Private Shared Sub Save(table As DataTable, store As Store)
        XmlTables.Save(table, store.File)
    End Sub

    ''' <summary>A new table named for the caller, with these columns of the source and these rows.</summary>
    Private Shared Function Project(source As DataTable, name As String, rows As IEnumerable(Of DataRow), ParamArray columns As String()) As DataTable
        Dim result As New DataTable(name)
        For Each c In columns
            result.Columns.Add(c, source.Columns(c).DataType)
        Next
        For Each r In rows
            result.Rows.Add(columns.Select(Function(c) If(r.IsNull(c) AndAlso source.Columns(c).DataType Is GetType(Byte()), New Byte() {}, r(c))).ToArray())
        Next
        Return result
    End Function

    Private Shared Function NextID(table As DataTable, column As String) As Integer
        Return If(table.Rows.Count = 0, 1, table.Rows.Cast(Of DataRow)().Max(Function(r) CInt(r(column))) + 1)
    End Function

    Private Shared Function FindByUniqueID(table As DataTable, uniqueID As String) As DataRow
        uniqueID = If(uniqueID, "").Trim()
        If uniqueID = "" Then Return Nothing
        Return table.Rows.Cast(Of DataRow)().FirstOrDefault(Function(r) String.Equals(CStr(r("UniqueID")).Trim(), uniqueID, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>8 bytes that grow with every upload, like a SQL Server rowversion.</summary>
    Private Shared Function NewTimestamp() As Byte()
        Dim bytes = BitConverter.GetBytes(Date.UtcNow.Ticks)
        If BitConverter.IsLittleEndian Then Array.Reverse(bytes)
        Return bytes
    End Function

#End Region

#Region "Customers and what they may see"

    Private Class Caller
        Public ID, PartnerID As Integer
        ''' <summary>The caller's CustomerID and those of the customers whose partner it is.</summary>
        Public Ids As New HashSet(Of Integer)
    End Class

    ''' <summary>The customer with this name (any case) and serial number, Nothing if none.</summary>
    Private Shared Function FindCaller(customerName As String, serialNumber As String) As Caller
        customerName = If(customerName, "").Trim() : serialNumber = If(serialNumber, "").Trim()
        If customerName = "" OrElse serialNumber = "" Then Return Nothing
        Dim customers = Open(Store.Customers)
        Dim row = customers.Rows.Cast(Of DataRow)().FirstOrDefault(
            Function(r) String.Equals(CStr(r("CustomerName")).Trim(), customerName, StringComparison.OrdinalIgnoreCase) AndAlso CStr(r("SerialNumber")).Trim() = serialNumber)
        If row Is Nothing Then Return Nothing
        Dim caller As New Caller With {.ID = CInt(row("CustomerID")), .PartnerID = CInt(row("PartnerID"))}
        caller.Ids.Add(caller.ID)
        For Each r As DataRow In customers.Rows
            If CInt(r("PartnerID")) = caller.ID Then caller.Ids.Add(CInt(r("CustomerID")))
        Next
        Return caller
    End Function

    ''' <summary>
    ''' Stock rows are for everyone. A custom row is for its customer, for that customer's partner
    ''' and for whoever uploaded it; a common custom row also for the uploader's customers.
    ''' </summary>
    Private Shared Function Visible(row As DataRow, caller As Caller) As Boolean
        If Not CBool(row("isCustom")) Then Return True
        If caller Is Nothing Then Return False
        If Writable(row, caller) Then Return True
        Return row.Table.Columns.Contains("isCommon") AndAlso CBool(row("isCommon")) AndAlso caller.PartnerID > 0 AndAlso CInt(row("OwnerID")) = caller.PartnerID
    End Function

    ''' <summary>Only custom rows of the caller or of its customers may be changed or removed.</summary>
    Private Shared Function Writable(row As DataRow, caller As Caller) As Boolean
        Return caller IsNot Nothing AndAlso CBool(row("isCustom")) AndAlso (caller.Ids.Contains(CInt(row("CustomerID"))) OrElse caller.Ids.Contains(CInt(row("OwnerID"))))
    End Function

    ''' <summary>"" if the caller may upload a custom item for this customer (0 = none), else the reason.</summary>
    Private Shared Function CheckUpload(caller As Caller, customerID As Integer, isCustom As Boolean) As String
        If caller Is Nothing Then Return "Customer name and serial number not found."
        If Not isCustom Then Return "Only custom items can be uploaded."
        If customerID <> 0 AndAlso Not caller.Ids.Contains(customerID) Then Return "Customer " & customerID & " is not yours."
        Return ""
    End Function

    ''' <summary>Removes the row with this UniqueID (none: nothing to do); "" or the reason it may not.</summary>
    Private Shared Function Remove(table As DataTable, uniqueID As String, customerName As String, serialNumber As String) As String
        Dim row = FindByUniqueID(table, uniqueID)
        If row Is Nothing Then Return ""
        Dim caller = FindCaller(customerName, serialNumber)
        If caller Is Nothing Then Return "Customer name and serial number not found."
        If Not Writable(row, caller) Then Return "Only your own custom items can be deleted."
        row.Delete()
        Return ""
    End Function

#End Region

#Region "Views and stored procedures, and the links"

    Private Shared Function List(kind As Kind, customerName As String, serialNumber As String, productID As Integer) As DataTable
        Dim caller = FindCaller(customerName, serialNumber)
        Dim t = Open(kind.Items)
        Dim rows = t.Rows.Cast(Of DataRow)().Where(Function(r) CInt(r("ProductID")) = productID AndAlso Visible(r, caller))
        Return Project(t, kind.Items.Row & "s", rows, kind.IdColumn, kind.NameColumn, "ProductID", "isCommon", "isCustom", "CustomerID", "UniqueID", "ModifiedTimestamp")
    End Function

    ''' <summary>The SQL of one view or stored procedure, one row per product version; empty if not visible.</summary>
    Private Shared Function Data(kind As Kind, customerName As String, serialNumber As String, productID As Integer, uniqueID As String) As DataTable
        Dim item = FindByUniqueID(Open(kind.Items), uniqueID)
        Dim ok = item IsNot Nothing AndAlso CInt(item("ProductID")) = productID AndAlso Visible(item, FindCaller(customerName, serialNumber))
        Dim t = Open(kind.Data)
        Dim rows = t.Rows.Cast(Of DataRow)().Where(Function(r) ok AndAlso CStr(r(kind.LinkColumn)) = CStr(item("UniqueID")))
        Return Project(t, kind.Data.Row, rows, "SQL", "FKProductVersionID")
    End Function

    ''' <summary>The links of the product's dashboards that the caller may see.</summary>
    Private Shared Function Links(kind As Kind, customerName As String, serialNumber As String, productID As Integer) As DataTable
        Dim caller = FindCaller(customerName, serialNumber)
        Dim dashboards = New HashSet(Of String)(Open(Store.Dashboards).Rows.Cast(Of DataRow)().
            Where(Function(r) CInt(r("ProductID")) = productID AndAlso Visible(r, caller)).Select(Function(r) CStr(r("UniqueID"))), StringComparer.OrdinalIgnoreCase)
        Dim t = Open(kind.Links)
        Dim rows = t.Rows.Cast(Of DataRow)().Where(Function(r) dashboards.Contains(CStr(r("DashboardUniqueID"))))
        Return Project(t, kind.Links.Row & "s", rows, "DashboardUniqueID", kind.LinkColumn)
    End Function

    ''' <summary>Replaces the dashboard's links of this kind (Nothing: removes them).</summary>
    Private Shared Sub SetLinks(kind As Kind, dashboardUniqueID As String, children As List(Of String))
        Dim t = Open(kind.Links)
        For Each r In t.Rows.Cast(Of DataRow)().ToList()
            If String.Equals(CStr(r("DashboardUniqueID")), dashboardUniqueID, StringComparison.OrdinalIgnoreCase) Then r.Delete()
        Next
        If children IsNot Nothing Then
            For Each child In children
                t.Rows.Add(dashboardUniqueID, child)
            Next
        End If
        Save(t, kind.Links)
    End Sub

    ''' <summary>
    ''' Reads &lt;RequiredViews&gt;&lt;View&gt;&lt;ID/&gt;&lt;Name/&gt;&lt;UniqueID/&gt;&lt;/View&gt;...
    ''' (RequiredStoredProcs/StoredProc likewise) into the children's UniqueIDs, each of which must be
    ''' on the server; "" or the problem.
    ''' </summary>
    Private Shared Function ReadRequired(xml As String, kind As Kind, ByRef children As List(Of String)) As String
        children = New List(Of String)
        If String.IsNullOrWhiteSpace(xml) Then Return ""
        Dim doc As New XmlDocument()
        Try
            doc.LoadXml(xml)
        Catch ex As XmlException
            Return "The list of required " & kind.Name & "s is not valid XML: " & ex.Message
        End Try
        Dim items = Open(kind.Items)
        For Each node As XmlNode In doc.DocumentElement.SelectNodes(kind.DataItem)
            Dim child = FindByUniqueID(items, node.SelectSingleNode("UniqueID")?.InnerText)
            If child Is Nothing Then Return "The " & kind.Name & " '" & node.SelectSingleNode("Name")?.InnerText & "' has not been uploaded."
            If Not children.Contains(CStr(child("UniqueID"))) Then children.Add(CStr(child("UniqueID")))
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Stores a custom view or stored procedure with its SQL per product version, parsed from
    ''' &lt;ViewData&gt;&lt;View&gt;&lt;SQL/&gt;&lt;UniqueID/&gt;&lt;ProductVersionID/&gt;&lt;/View&gt;...
    ''' (StoredProcData/StoredProc likewise). The SQL is kept as sent.
    ''' </summary>
    Private Shared Function Upload(kind As Kind, customerName As String, serialNumber As String, ByRef uniqueID As String, name As String, customerID As Integer, dataXML As String, createdByUser As String, modifiedByUser As String, ByRef modifiedTimestamp As Byte(), productID As Integer, isCustom As Boolean, isCommon As Boolean, ByRef problem As String) As Boolean
        uniqueID = If(uniqueID, "").Trim()
        Dim caller = FindCaller(customerName, serialNumber)
        problem = CheckUpload(caller, customerID, isCustom)
        If problem <> "" Then Return False
        Dim items = Open(kind.Items)
        Dim row = FindByUniqueID(items, uniqueID)
        If row IsNot Nothing AndAlso Not Writable(row, caller) Then problem = "This " & kind.Name & " belongs to another customer." : Return False

        Dim versions As New List(Of Object())
        If Not String.IsNullOrWhiteSpace(dataXML) Then
            Dim doc As New XmlDocument()
            Try
                doc.LoadXml(dataXML)
            Catch ex As XmlException
                problem = "The " & kind.Name & " data is not valid XML: " & ex.Message
                Return False
            End Try
            For Each node As XmlNode In doc.DocumentElement.SelectNodes(kind.DataItem)
                Dim versionID As Integer = 0
                Integer.TryParse(node.SelectSingleNode("ProductVersionID")?.InnerText, versionID)
                versions.Add({node.SelectSingleNode("SQL")?.InnerText, versionID})
            Next
        End If

        If row Is Nothing Then
            row = items.NewRow()
            row(kind.IdColumn) = NextID(items, kind.IdColumn)
            row("UniqueID") = If(uniqueID = "", Guid.NewGuid().ToString(), uniqueID)
            row("OwnerID") = caller.ID
            row("CreatedByUser") = If(createdByUser, "")
            items.Rows.Add(row)
        End If
        row(kind.NameColumn) = If(name, "")
        row("CustomerID") = customerID
        row("ProductID") = productID
        row("isCustom") = isCustom
        row("isCommon") = isCommon
        row("ModifiedByUser") = If(modifiedByUser, "")
        row("ModifiedTimestamp") = NewTimestamp()
        uniqueID = CStr(row("UniqueID"))
        modifiedTimestamp = CType(row("ModifiedTimestamp"), Byte())

        Dim data = Open(kind.Data)
        For Each r In data.Rows.Cast(Of DataRow)().ToList()
            If String.Equals(CStr(r(kind.LinkColumn)), uniqueID, StringComparison.OrdinalIgnoreCase) Then r.Delete()
        Next
        For Each v In versions
            data.Rows.Add(uniqueID, If(v(0), ""), v(1))
        Next
        Save(items, kind.Items)
        Save(data, kind.Data)
        Return True
    End Function

    ''' <summary>Removes a custom view or stored procedure, its SQL and its dashboard links.</summary>
    Private Shared Function Delete(kind As Kind, customerName As String, serialNumber As String, uniqueID As String, ByRef problem As String) As Boolean
        Dim items = Open(kind.Items)
        problem = Remove(items, uniqueID, customerName, serialNumber)
        If problem <> "" Then Return False
        uniqueID = If(uniqueID, "").Trim()
        If uniqueID = "" Then Return True
        Save(items, kind.Items)
        For Each store In {kind.Data, kind.Links}
            Dim t = Open(store)
            For Each r In t.Rows.Cast(Of DataRow)().ToList()
                If String.Equals(CStr(r(kind.LinkColumn)), uniqueID, StringComparison.OrdinalIgnoreCase) Then r.Delete()
            Next
            Save(t, store)
        Next
        Return True
    End Function

#End Region

End Class
