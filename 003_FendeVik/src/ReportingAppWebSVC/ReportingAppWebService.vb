' Wraps a remote SOAP service that deals in dashboards, reports, views, stored procedures,
' products, customers and licences, and lets callers reach each operation either by blocking or
' asynchronously. Each remote operation has four parts: a blocking function that hands its
' arguments to the base Invoke and unpacks the returned object array; a pair of Async subs that
' start the same request through InvokeAsync; and a private handler that turns the base class's
' InvokeCompletedEventArgs into an operation-specific Completed event. The completion callbacks
' live in one field per operation and are created on first use. The shadowed Url and
' UseDefaultCredentials properties share a private flag. Through it, default credentials that were
' switched on automatically for a localhost endpoint are switched off again when the URL moves to
' another host, unless the caller assigned credentials itself.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ReportingAppWebSVC

    ''' <summary>
    ''' WebServiceBindingAttribute names the SOAP binding and namespace that the proxy speaks.
    ''' DesignerCategory "code" keeps the designer from opening the class as a component surface.
    ''' DebuggerStepThrough makes the debugger step over these members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1038.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="ReportingAppWebServiceSoap", [Namespace]:="http://tempuri.org/")> _
    Public Class ReportingAppWebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' One completion callback per remote operation, each Nothing until its Async overload
        ''' first runs. That overload then stores a delegate to the matching private
        ''' On...OperationCompleted handler and reuses it for every later call, so no new delegate
        ''' is allocated per request.
        ''' </summary>
        Private GetDashboardsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAllDashboardsByProductIDOperationCompleted As System.Threading.SendOrPostCallback

        Private UploadCommunityDashboardOperationCompleted As System.Threading.SendOrPostCallback

        Private UploadCustomDashboardOperationCompleted As System.Threading.SendOrPostCallback

        Private DeleteDashboardOperationCompleted As System.Threading.SendOrPostCallback

        Private CheckForUpdatesOperationCompleted As System.Threading.SendOrPostCallback

        Private GetReportsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProductsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProductVersionsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetDashboardRequiredViewsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAllDashboardRequiredViewsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetDashboardRequiredStoredProcsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAllDashboardRequiredStoredProcsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetReportRequiredViewsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetCategoriesOperationCompleted As System.Threading.SendOrPostCallback

        Private GetViewProductVersionsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetPartnerCustomersOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAllCustomersOperationCompleted As System.Threading.SendOrPostCallback

        Private GetViewsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetViewsv2OperationCompleted As System.Threading.SendOrPostCallback

        Private GetAllViewsv2OperationCompleted As System.Threading.SendOrPostCallback

        Private GetViewDataOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAllViewDataOperationCompleted As System.Threading.SendOrPostCallback

        Private GetStoredProcsv2OperationCompleted As System.Threading.SendOrPostCallback

        Private GetAllStoredProcsV2OperationCompleted As System.Threading.SendOrPostCallback

        Private GetStoredProcDataOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAllStoredProcDataOperationCompleted As System.Threading.SendOrPostCallback

        Private isVersionCurrentOperationCompleted As System.Threading.SendOrPostCallback

        Private CheckConnectionOperationCompleted As System.Threading.SendOrPostCallback

        Private CheckProductVersionOperationCompleted As System.Threading.SendOrPostCallback

        Private CheckValidCustomerAndSerialOperationCompleted As System.Threading.SendOrPostCallback

        Private GetCustomerIDOperationCompleted As System.Threading.SendOrPostCallback

        Private UpdateLicenceOperationCompleted As System.Threading.SendOrPostCallback

        Private GetIPOperationCompleted As System.Threading.SendOrPostCallback

        Private RequestNewDashboardEmailOperationCompleted As System.Threading.SendOrPostCallback

        Private UploadStoredProcOperationCompleted As System.Threading.SendOrPostCallback

        Private UploadCommunityStoredProcOperationCompleted As System.Threading.SendOrPostCallback

        Private DeleteStoredProcOperationCompleted As System.Threading.SendOrPostCallback

        Private UploadViewOperationCompleted As System.Threading.SendOrPostCallback

        Private UploadCommunityViewOperationCompleted As System.Threading.SendOrPostCallback

        Private DeleteViewOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials through this class, or when the
        ''' constructor found a non-local URL. False only while default credentials were switched on
        ''' by the constructor itself for a localhost URL. The Url setter reads it to decide whether
        ''' it may undo that automatic choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        ''' <summary>
        ''' Takes the endpoint from application settings through the shadowed Url setter, then picks
        ''' the credential mode. Example: a setting pointing at localhost on port 8080 passes
        ''' IsLocalFileSystemWebService, so default credentials are switched on and the flag records
        ''' that as automatic. A remote host leaves the base credentials alone and marks the flag as
        ''' explicit, so later URL changes never touch them.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the Shadows setter below, not MyBase.Url. The flag still holds its
            ' default False here, so whether the setter clears credentials depends only on what
            ' the base URL held before this assignment.
            Me.Url = My.Settings.Reporting_Application_ReportingAppWebSVC_ReportingAppWebService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through the shadowed property also sets
                ' useDefaultCredentialsSetExplicitly to True as a side effect, which is why the
                ' next line has to come after this one.
                Me.UseDefaultCredentials = true
                ' Resets the flag after the property write above. Swapping these two lines would
                ' leave the flag True, and the Url setter would then never clear the automatically
                ' enabled credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting endpoint counts as explicitly configured. Any later URL
                ' change, to localhost or away from it, leaves the credential setting as it is.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Shadows the base Url so the credential rule runs on every assignment made through this
        ''' class. Reading simply returns the base value.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Compares the old base URL, still unchanged at this point, with the incoming
                ' value. Only a move from a local endpoint to a non-local one clears credentials,
                ' and only while they were never set explicitly. Localhost:8080 to a remote host
                ' clears them. Localhost:8080 to localhost:9000 keeps them. Any change after
                ' UseDefaultCredentials was assigned keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true) _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false)) _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would mark the change as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned last because the check above needs the previous URL from MyBase.Url. If
                ' IsLocalFileSystemWebService throws on a malformed value, the URL stays as it
                ' was.
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base property so that any assignment, True or False, is remembered as the
        ''' caller's own choice and is protected from the automatic reset in the Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set after the base write. Only the constructor ever sets the flag to False, so
                ' once a caller assigns this property, the Url setter stops adjusting credentials
                ' for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' One Completed event per remote operation, raised by the matching private handler when an
        ''' Async call finishes. If nobody subscribes, the handler skips building the event-args
        ''' object altogether.
        ''' </summary>
        Public Event GetDashboardsCompleted As GetDashboardsCompletedEventHandler

        Public Event GetAllDashboardsByProductIDCompleted As GetAllDashboardsByProductIDCompletedEventHandler

        Public Event UploadCommunityDashboardCompleted As UploadCommunityDashboardCompletedEventHandler

        Public Event UploadCustomDashboardCompleted As UploadCustomDashboardCompletedEventHandler

        Public Event DeleteDashboardCompleted As DeleteDashboardCompletedEventHandler

        ''' <summary>
        ''' Declared with its own handler type. Its handler is raised with a plain
        ''' AsyncCompletedEventArgs because the operation returns nothing.
        ''' </summary>
        Public Event CheckForUpdatesCompleted As CheckForUpdatesCompletedEventHandler

        Public Event GetReportsCompleted As GetReportsCompletedEventHandler

        Public Event GetProductsCompleted As GetProductsCompletedEventHandler

        Public Event GetProductVersionsCompleted As GetProductVersionsCompletedEventHandler

        Public Event GetDashboardRequiredViewsCompleted As GetDashboardRequiredViewsCompletedEventHandler

        Public Event GetAllDashboardRequiredViewsCompleted As GetAllDashboardRequiredViewsCompletedEventHandler

        Public Event GetDashboardRequiredStoredProcsCompleted As GetDashboardRequiredStoredProcsCompletedEventHandler

        Public Event GetAllDashboardRequiredStoredProcsCompleted As GetAllDashboardRequiredStoredProcsCompletedEventHandler

        Public Event GetReportRequiredViewsCompleted As GetReportRequiredViewsCompletedEventHandler

        Public Event GetCategoriesCompleted As GetCategoriesCompletedEventHandler

        Public Event GetViewProductVersionsCompleted As GetViewProductVersionsCompletedEventHandler

        Public Event GetPartnerCustomersCompleted As GetPartnerCustomersCompletedEventHandler

        Public Event GetAllCustomersCompleted As GetAllCustomersCompletedEventHandler

        Public Event GetViewsCompleted As GetViewsCompletedEventHandler

        Public Event GetViewsv2Completed As GetViewsv2CompletedEventHandler

        Public Event GetAllViewsv2Completed As GetAllViewsv2CompletedEventHandler

        Public Event GetViewDataCompleted As GetViewDataCompletedEventHandler

        Public Event GetAllViewDataCompleted As GetAllViewDataCompletedEventHandler

        Public Event GetStoredProcsv2Completed As GetStoredProcsv2CompletedEventHandler

        Public Event GetAllStoredProcsV2Completed As GetAllStoredProcsV2CompletedEventHandler

        Public Event GetStoredProcDataCompleted As GetStoredProcDataCompletedEventHandler

        Public Event GetAllStoredProcDataCompleted As GetAllStoredProcDataCompletedEventHandler

        Public Event isVersionCurrentCompleted As isVersionCurrentCompletedEventHandler

        Public Event CheckConnectionCompleted As CheckConnectionCompletedEventHandler

        Public Event CheckProductVersionCompleted As CheckProductVersionCompletedEventHandler

        Public Event CheckValidCustomerAndSerialCompleted As CheckValidCustomerAndSerialCompletedEventHandler

        Public Event GetCustomerIDCompleted As GetCustomerIDCompletedEventHandler

        Public Event UpdateLicenceCompleted As UpdateLicenceCompletedEventHandler

        Public Event GetIPCompleted As GetIPCompletedEventHandler

        Public Event RequestNewDashboardEmailCompleted As RequestNewDashboardEmailCompletedEventHandler

        Public Event UploadStoredProcCompleted As UploadStoredProcCompletedEventHandler

        Public Event UploadCommunityStoredProcCompleted As UploadCommunityStoredProcCompletedEventHandler

        Public Event DeleteStoredProcCompleted As DeleteStoredProcCompletedEventHandler

        Public Event UploadViewCompleted As UploadViewCompletedEventHandler

        Public Event UploadCommunityViewCompleted As UploadCommunityViewCompletedEventHandler

        Public Event DeleteViewCompleted As DeleteViewCompletedEventHandler

        ''' <summary>
        ''' Blocking call. Invoke finds this method by the name string, so the string must equal the
        ''' method's own name. Wrapped document/literal style sends the four arguments as child
        ''' elements named after the parameters, in array order, so renaming a parameter changes the
        ''' message the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDashboards", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetDashboards(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String) As System.Data.DataTable
            ' Returns only after the response arrives. A SOAP fault or network failure comes out
            ' of Invoke as an exception rather than as a Nothing result.
            Dim results() As Object = Me.Invoke("GetDashboards", New Object() {CustomerName, SerialNumber, ProductID, VersionString})
            ' Index 0 of the result array holds the return value. There are no ByRef parameters,
            ' so nothing else is read, and a value of another type would make CType throw
            ' InvalidCastException.
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Passes Nothing as userState. The base class allows only one pending call per state
        ''' object, so two overlapping calls through this overload conflict; use the next overload
        ''' with distinct states for concurrent requests.
        ''' </summary>
        Public Overloads Sub GetDashboardsAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String)
            Me.GetDashboardsAsync(CustomerName, SerialNumber, ProductID, VersionString, Nothing)
        End Sub

        ''' <summary>
        ''' Fills the callback field on first use, then lets InvokeAsync send the same four-slot
        ''' array as the blocking version without waiting. The base class posts the completion
        ''' through the synchronization context captured at this call, so a call started on a UI
        ''' thread completes on that thread.
        ''' </summary>
        Public Overloads Sub GetDashboardsAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String, ByVal userState As Object)
            If (Me.GetDashboardsOperationCompleted Is Nothing) Then
                Me.GetDashboardsOperationCompleted = AddressOf Me.OnGetDashboardsOperationCompleted
            End If
            Me.InvokeAsync("GetDashboards", New Object() {CustomerName, SerialNumber, ProductID, VersionString}, Me.GetDashboardsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Runs once per finished call, whether it succeeded, failed or was cancelled. The test
        ''' reads the event's hidden backing field (the event name plus Event), so no args object is
        ''' built when there are no listeners. Error, Cancelled and userState are passed on together
        ''' with the raw Results array.
        ''' </summary>
        Private Sub OnGetDashboardsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDashboardsCompletedEvent) Is Nothing) Then
                ' The base class hands its InvokeCompletedEventArgs over as a plain Object, hence
                ' the cast before its members can be read.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDashboardsCompleted(Me, New GetDashboardsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Like GetDashboards but with an API key as the first slot. Invoke matches array positions
        ''' to this method's parameters by index, so the array order must follow the parameter list
        ''' exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllDashboardsByProductID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetAllDashboardsByProductID(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String) As System.Data.DataTable
            ' Five request slots, no ByRef values. Only index 0 of the response is meaningful.
            Dim results() As Object = Me.Invoke("GetAllDashboardsByProductID", New Object() {APIKey, CustomerName, SerialNumber, ProductID, VersionString})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state, subject to the one-pending-call-per-state rule of the
        ''' base class.
        ''' </summary>
        Public Overloads Sub GetAllDashboardsByProductIDAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String)
            Me.GetAllDashboardsByProductIDAsync(APIKey, CustomerName, SerialNumber, ProductID, VersionString, Nothing)
        End Sub

        ''' <summary>
        ''' Same lazy callback set-up as the other Async overloads. The five arguments must stay in
        ''' the order the blocking function uses, because both describe the same SOAP message.
        ''' </summary>
        Public Overloads Sub GetAllDashboardsByProductIDAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String, ByVal userState As Object)
            If (Me.GetAllDashboardsByProductIDOperationCompleted Is Nothing) Then
                Me.GetAllDashboardsByProductIDOperationCompleted = AddressOf Me.OnGetAllDashboardsByProductIDOperationCompleted
            End If
            Me.InvokeAsync("GetAllDashboardsByProductID", New Object() {APIKey, CustomerName, SerialNumber, ProductID, VersionString}, Me.GetAllDashboardsByProductIDOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the raw Results array to GetAllDashboardsByProductIDCompletedEventArgs, which
        ''' is where the returned DataTable reaches asynchronous callers.
        ''' </summary>
        Private Sub OnGetAllDashboardsByProductIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllDashboardsByProductIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllDashboardsByProductIDCompleted(Me, New GetAllDashboardsByProductIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Upload with in-and-out values: UniqueID, ModifiedTimestamp and Problem are sent with
        ''' their current values and overwritten from the response. Byte arrays are marked
        ''' base64Binary, so the layout and timestamp travel as base64 text. The Boolean result is
        ''' the service's verdict, and Problem receives whatever string the service puts in that
        ''' slot.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UploadCommunityDashboard", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UploadCommunityDashboard(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByRef UniqueID As String, ByVal DashboardName As String, ByVal DashboardDescription As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal DashboardLayout() As Byte, ByVal RequiredViewsXML As String, ByVal RequiredStoredProcsXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef ModifiedTimestamp() As Byte, ByVal CategoryID As Integer, ByVal ProductID As Integer, ByRef Problem As String) As Boolean
            ' Fifteen request slots. The ByRef values sit at positions 3, 11 and 14, counting from
            ' zero.
            Dim results() As Object = Me.Invoke("UploadCommunityDashboard", New Object() {APIKey, CustomerName, SerialNumber, UniqueID, DashboardName, DashboardDescription, DashboardLayout, RequiredViewsXML, RequiredStoredProcsXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, CategoryID, ProductID, Problem})
            ' The response array holds only the return value and the ByRef outputs, in declaration
            ' order: 0 the Boolean, 1 UniqueID, 2 ModifiedTimestamp, 3 Problem. These indexes
            ' deliberately differ from the request positions 3, 11 and 14.
            UniqueID = CType(results(1), String)
            ModifiedTimestamp = CType(results(2), Byte())
            Problem = CType(results(3), String)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Takes UniqueID, ModifiedTimestamp and Problem ByVal, because an asynchronous call cannot
        ''' write back into the caller's variables. The updated values reach the caller only through
        ''' the Results array handed to the completed event's args.
        ''' </summary>
        Public Overloads Sub UploadCommunityDashboardAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal DashboardName As String, ByVal DashboardDescription As String, ByVal DashboardLayout() As Byte, ByVal RequiredViewsXML As String, ByVal RequiredStoredProcsXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal CategoryID As Integer, ByVal ProductID As Integer, ByVal Problem As String)
            Me.UploadCommunityDashboardAsync(APIKey, CustomerName, SerialNumber, UniqueID, DashboardName, DashboardDescription, DashboardLayout, RequiredViewsXML, RequiredStoredProcsXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, CategoryID, ProductID, Problem, Nothing)
        End Sub

        ''' <summary>
        ''' Sends the same fifteen-slot array as the blocking function. A change to either array
        ''' order must be mirrored in the other.
        ''' </summary>
        Public Overloads Sub UploadCommunityDashboardAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal DashboardName As String, ByVal DashboardDescription As String, ByVal DashboardLayout() As Byte, ByVal RequiredViewsXML As String, ByVal RequiredStoredProcsXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal CategoryID As Integer, ByVal ProductID As Integer, ByVal Problem As String, ByVal userState As Object)
            If (Me.UploadCommunityDashboardOperationCompleted Is Nothing) Then
                Me.UploadCommunityDashboardOperationCompleted = AddressOf Me.OnUploadCommunityDashboardOperationCompleted
            End If
            Me.InvokeAsync("UploadCommunityDashboard", New Object() {APIKey, CustomerName, SerialNumber, UniqueID, DashboardName, DashboardDescription, DashboardLayout, RequiredViewsXML, RequiredStoredProcsXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, CategoryID, ProductID, Problem}, Me.UploadCommunityDashboardOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Passes the whole Results array, not just index 0. The event args therefore carry the
        ''' Boolean and all three returned ByRef values.
        ''' </summary>
        Private Sub OnUploadCommunityDashboardOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadCommunityDashboardCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadCommunityDashboardCompleted(Me, New UploadCommunityDashboardCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same shape as UploadCommunityDashboard, but with no API key and with DashboardCustomerID
        ''' after the description. The ByRef values sit at request positions 2, 11 and 14 yet still
        ''' come back at result indexes 1 to 3.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UploadCustomDashboard", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UploadCustomDashboard(ByVal CustomerName As String, ByVal SerialNumber As String, ByRef UniqueID As String, ByVal DashboardName As String, ByVal DashboardDescription As String, ByVal DashboardCustomerID As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal DashboardLayout() As Byte, ByVal RequiredViewsXML As String, ByVal RequiredStoredProcsXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef ModifiedTimestamp() As Byte, ByVal CategoryID As Integer, ByVal ProductID As Integer, ByRef Problem As String) As Boolean
            ' The order here defines the element order of the wrapped request: CustomerName first,
            ' Problem last at slot 14.
            Dim results() As Object = Me.Invoke("UploadCustomDashboard", New Object() {CustomerName, SerialNumber, UniqueID, DashboardName, DashboardDescription, DashboardCustomerID, DashboardLayout, RequiredViewsXML, RequiredStoredProcsXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, CategoryID, ProductID, Problem})
            ' Unpacks in declaration order of the ByRef parameters. If a ByRef parameter were
            ' added before UniqueID, every index after 0 would shift by one.
            UniqueID = CType(results(1), String)
            ModifiedTimestamp = CType(results(2), Byte())
            Problem = CType(results(3), String)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' ByVal copies of the ByRef values. The reply carries the server's versions back in the
        ''' event args.
        ''' </summary>
        Public Overloads Sub UploadCustomDashboardAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal DashboardName As String, ByVal DashboardDescription As String, ByVal DashboardCustomerID As Integer, ByVal DashboardLayout() As Byte, ByVal RequiredViewsXML As String, ByVal RequiredStoredProcsXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal CategoryID As Integer, ByVal ProductID As Integer, ByVal Problem As String)
            Me.UploadCustomDashboardAsync(CustomerName, SerialNumber, UniqueID, DashboardName, DashboardDescription, DashboardCustomerID, DashboardLayout, RequiredViewsXML, RequiredStoredProcsXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, CategoryID, ProductID, Problem, Nothing)
        End Sub

        ''' <summary>
        ''' Builds the same array as the blocking call, with DashboardCustomerID in slot 5.
        ''' </summary>
        Public Overloads Sub UploadCustomDashboardAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal DashboardName As String, ByVal DashboardDescription As String, ByVal DashboardCustomerID As Integer, ByVal DashboardLayout() As Byte, ByVal RequiredViewsXML As String, ByVal RequiredStoredProcsXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal CategoryID As Integer, ByVal ProductID As Integer, ByVal Problem As String, ByVal userState As Object)
            If (Me.UploadCustomDashboardOperationCompleted Is Nothing) Then
                Me.UploadCustomDashboardOperationCompleted = AddressOf Me.OnUploadCustomDashboardOperationCompleted
            End If
            Me.InvokeAsync("UploadCustomDashboard", New Object() {CustomerName, SerialNumber, UniqueID, DashboardName, DashboardDescription, DashboardCustomerID, DashboardLayout, RequiredViewsXML, RequiredStoredProcsXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, CategoryID, ProductID, Problem}, Me.UploadCustomDashboardOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raised with the full Results, so a listener can read the success flag and the returned
        ''' UniqueID, timestamp and Problem text from one object.
        ''' </summary>
        Private Sub OnUploadCustomDashboardOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadCustomDashboardCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadCustomDashboardCompleted(Me, New UploadCustomDashboardCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Here APIKey comes last, unlike the other API-key operations where it comes first. The
        ''' Invoke array follows this order, and Problem is the only ByRef value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteDashboard", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DeleteDashboard(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByRef Problem As String, ByVal APIKey As String) As Boolean
            Dim results() As Object = Me.Invoke("DeleteDashboard", New Object() {CustomerName, SerialNumber, UniqueID, Problem, APIKey})
            ' Problem comes back at result index 1, right after the Boolean at index 0.
            Problem = CType(results(1), String)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Parameter order mirrors the blocking function, with APIKey after Problem. A caller
        ''' swapping them would send the key as Problem.
        ''' </summary>
        Public Overloads Sub DeleteDashboardAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal Problem As String, ByVal APIKey As String)
            Me.DeleteDashboardAsync(CustomerName, SerialNumber, UniqueID, Problem, APIKey, Nothing)
        End Sub

        ''' <summary>
        ''' Problem is sent with its current value. The returned one arrives only through the
        ''' completed event.
        ''' </summary>
        Public Overloads Sub DeleteDashboardAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal Problem As String, ByVal APIKey As String, ByVal userState As Object)
            If (Me.DeleteDashboardOperationCompleted Is Nothing) Then
                Me.DeleteDashboardOperationCompleted = AddressOf Me.OnDeleteDashboardOperationCompleted
            End If
            Me.InvokeAsync("DeleteDashboard", New Object() {CustomerName, SerialNumber, UniqueID, Problem, APIKey}, Me.DeleteDashboardOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards Results to DeleteDashboardCompletedEventArgs so the Boolean and the returned
        ''' Problem text reach the listener.
        ''' </summary>
        Private Sub OnDeleteDashboardOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteDashboardCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteDashboardCompleted(Me, New DeleteDashboardCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' A Sub, because the service defines no return value. Invoke's result array is discarded,
        ''' and only an exception tells the caller that something went wrong.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckForUpdates", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub CheckForUpdates(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String)
            ' The result array is not captured, since there is nothing in it to read back.
            Me.Invoke("CheckForUpdates", New Object() {CustomerName, SerialNumber, ProductID, VersionString})
        End Sub

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub CheckForUpdatesAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String)
            Me.CheckForUpdatesAsync(CustomerName, SerialNumber, ProductID, VersionString, Nothing)
        End Sub

        ''' <summary>
        ''' Lazily creates the callback and starts the four-argument request without blocking.
        ''' </summary>
        Public Overloads Sub CheckForUpdatesAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String, ByVal userState As Object)
            If (Me.CheckForUpdatesOperationCompleted Is Nothing) Then
                Me.CheckForUpdatesOperationCompleted = AddressOf Me.OnCheckForUpdatesOperationCompleted
            End If
            Me.InvokeAsync("CheckForUpdates", New Object() {CustomerName, SerialNumber, ProductID, VersionString}, Me.CheckForUpdatesOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raised with a plain AsyncCompletedEventArgs because there are no results to carry.
        ''' Handlers can read only Error, Cancelled and UserState.
        ''' </summary>
        Private Sub OnCheckForUpdatesOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckForUpdatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckForUpdatesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Four-argument read, with the same argument list and order as GetDashboards but a
        ''' different SOAP action and result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetReports", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetReports(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String) As System.Data.DataTable
            ' Index 0 holds the DataTable. Nothing in the response yields Nothing here, since
            ' CType of Nothing to a reference type does not throw.
            Dim results() As Object = Me.Invoke("GetReports", New Object() {CustomerName, SerialNumber, ProductID, VersionString})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetReportsAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String)
            Me.GetReportsAsync(CustomerName, SerialNumber, ProductID, VersionString, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the request and routes the completion through OnGetReportsOperationCompleted.
        ''' </summary>
        Public Overloads Sub GetReportsAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String, ByVal userState As Object)
            If (Me.GetReportsOperationCompleted Is Nothing) Then
                Me.GetReportsOperationCompleted = AddressOf Me.OnGetReportsOperationCompleted
            End If
            Me.InvokeAsync("GetReports", New Object() {CustomerName, SerialNumber, ProductID, VersionString}, Me.GetReportsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Wraps the raw results in GetReportsCompletedEventArgs only when someone has subscribed
        ''' to GetReportsCompleted.
        ''' </summary>
        Private Sub OnGetReportsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetReportsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetReportsCompleted(Me, New GetReportsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' No parameters. New Object(-1) {} is a zero-length array (upper bound -1), so the wrapped
        ''' request element has no children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProducts", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetProducts() As System.Data.DataTable
            ' An empty array, not Nothing, keeps the argument count at zero for a method that
            ' declares no parameters.
            Dim results() As Object = Me.Invoke("GetProducts", New Object(-1) {})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetProductsAsync()
            Me.GetProductsAsync(Nothing)
        End Sub

        ''' <summary>
        ''' The asynchronous variant sends the same empty argument array.
        ''' </summary>
        Public Overloads Sub GetProductsAsync(ByVal userState As Object)
            If (Me.GetProductsOperationCompleted Is Nothing) Then
                Me.GetProductsOperationCompleted = AddressOf Me.OnGetProductsOperationCompleted
            End If
            Me.InvokeAsync("GetProducts", New Object(-1) {}, Me.GetProductsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the DataTable result through GetProductsCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetProductsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductsCompleted(Me, New GetProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Parameterless read returning a DataTable, sent with an empty argument array like
        ''' GetProducts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProductVersions", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetProductVersions() As System.Data.DataTable
            ' Index 0 is the only element a parameterless call with no ByRef values can return.
            Dim results() As Object = Me.Invoke("GetProductVersions", New Object(-1) {})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetProductVersionsAsync()
            Me.GetProductVersionsAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Lazily binds OnGetProductVersionsOperationCompleted before the request starts.
        ''' </summary>
        Public Overloads Sub GetProductVersionsAsync(ByVal userState As Object)
            If (Me.GetProductVersionsOperationCompleted Is Nothing) Then
                Me.GetProductVersionsOperationCompleted = AddressOf Me.OnGetProductVersionsOperationCompleted
            End If
            Me.InvokeAsync("GetProductVersions", New Object(-1) {}, Me.GetProductVersionsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Skips all work when GetProductVersionsCompleted has no subscribers.
        ''' </summary>
        Private Sub OnGetProductVersionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductVersionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductVersionsCompleted(Me, New GetProductVersionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Three-argument read with no version string, unlike GetDashboards. ProductID travels as
        ''' an Integer element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDashboardRequiredViews", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetDashboardRequiredViews(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer) As System.Data.DataTable
            ' The array slots follow CustomerName, SerialNumber, ProductID.
            Dim results() As Object = Me.Invoke("GetDashboardRequiredViews", New Object() {CustomerName, SerialNumber, ProductID})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetDashboardRequiredViewsAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer)
            Me.GetDashboardRequiredViewsAsync(CustomerName, SerialNumber, ProductID, Nothing)
        End Sub

        ''' <summary>
        ''' Sends the same three slots and completes through
        ''' OnGetDashboardRequiredViewsOperationCompleted.
        ''' </summary>
        Public Overloads Sub GetDashboardRequiredViewsAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal userState As Object)
            If (Me.GetDashboardRequiredViewsOperationCompleted Is Nothing) Then
                Me.GetDashboardRequiredViewsOperationCompleted = AddressOf Me.OnGetDashboardRequiredViewsOperationCompleted
            End If
            Me.InvokeAsync("GetDashboardRequiredViews", New Object() {CustomerName, SerialNumber, ProductID}, Me.GetDashboardRequiredViewsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the full result set through GetDashboardRequiredViewsCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetDashboardRequiredViewsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDashboardRequiredViewsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDashboardRequiredViewsCompleted(Me, New GetDashboardRequiredViewsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' API-key variant of GetDashboardRequiredViews, with the key in slot 0 and the other three
        ''' arguments shifted one place right.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllDashboardRequiredViews", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetAllDashboardRequiredViews(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer) As System.Data.DataTable
            ' Four request slots, APIKey first.
            Dim results() As Object = Me.Invoke("GetAllDashboardRequiredViews", New Object() {APIKey, CustomerName, SerialNumber, ProductID})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetAllDashboardRequiredViewsAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer)
            Me.GetAllDashboardRequiredViewsAsync(APIKey, CustomerName, SerialNumber, ProductID, Nothing)
        End Sub

        ''' <summary>
        ''' The array order must match the blocking function so both paths produce the same SOAP
        ''' body.
        ''' </summary>
        Public Overloads Sub GetAllDashboardRequiredViewsAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal userState As Object)
            If (Me.GetAllDashboardRequiredViewsOperationCompleted Is Nothing) Then
                Me.GetAllDashboardRequiredViewsOperationCompleted = AddressOf Me.OnGetAllDashboardRequiredViewsOperationCompleted
            End If
            Me.InvokeAsync("GetAllDashboardRequiredViews", New Object() {APIKey, CustomerName, SerialNumber, ProductID}, Me.GetAllDashboardRequiredViewsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises GetAllDashboardRequiredViewsCompleted with the raw results, error and state.
        ''' </summary>
        Private Sub OnGetAllDashboardRequiredViewsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllDashboardRequiredViewsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllDashboardRequiredViewsCompleted(Me, New GetAllDashboardRequiredViewsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Three-argument read, parallel to GetDashboardRequiredViews but for stored procedures,
        ''' with its own SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDashboardRequiredStoredProcs", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetDashboardRequiredStoredProcs(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer) As System.Data.DataTable
            ' Returns only the DataTable at index 0.
            Dim results() As Object = Me.Invoke("GetDashboardRequiredStoredProcs", New Object() {CustomerName, SerialNumber, ProductID})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetDashboardRequiredStoredProcsAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer)
            Me.GetDashboardRequiredStoredProcsAsync(CustomerName, SerialNumber, ProductID, Nothing)
        End Sub

        ''' <summary>
        ''' Reuses the stored callback after the first call instead of creating a new delegate.
        ''' </summary>
        Public Overloads Sub GetDashboardRequiredStoredProcsAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal userState As Object)
            If (Me.GetDashboardRequiredStoredProcsOperationCompleted Is Nothing) Then
                Me.GetDashboardRequiredStoredProcsOperationCompleted = AddressOf Me.OnGetDashboardRequiredStoredProcsOperationCompleted
            End If
            Me.InvokeAsync("GetDashboardRequiredStoredProcs", New Object() {CustomerName, SerialNumber, ProductID}, Me.GetDashboardRequiredStoredProcsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' The cast is safe to rely on only because the base class always hands this handler an
        ''' InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetDashboardRequiredStoredProcsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDashboardRequiredStoredProcsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDashboardRequiredStoredProcsCompleted(Me, New GetDashboardRequiredStoredProcsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' API-key variant of GetDashboardRequiredStoredProcs, with the key in slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllDashboardRequiredStoredProcs", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetAllDashboardRequiredStoredProcs(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer) As System.Data.DataTable
            ' Four request slots, one DataTable back.
            Dim results() As Object = Me.Invoke("GetAllDashboardRequiredStoredProcs", New Object() {APIKey, CustomerName, SerialNumber, ProductID})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetAllDashboardRequiredStoredProcsAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer)
            Me.GetAllDashboardRequiredStoredProcsAsync(APIKey, CustomerName, SerialNumber, ProductID, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the four-argument request asynchronously.
        ''' </summary>
        Public Overloads Sub GetAllDashboardRequiredStoredProcsAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal userState As Object)
            If (Me.GetAllDashboardRequiredStoredProcsOperationCompleted Is Nothing) Then
                Me.GetAllDashboardRequiredStoredProcsOperationCompleted = AddressOf Me.OnGetAllDashboardRequiredStoredProcsOperationCompleted
            End If
            Me.InvokeAsync("GetAllDashboardRequiredStoredProcs", New Object() {APIKey, CustomerName, SerialNumber, ProductID}, Me.GetAllDashboardRequiredStoredProcsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Passes Results, Error, Cancelled and UserState into
        ''' GetAllDashboardRequiredStoredProcsCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetAllDashboardRequiredStoredProcsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllDashboardRequiredStoredProcsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllDashboardRequiredStoredProcsCompleted(Me, New GetAllDashboardRequiredStoredProcsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Parameterless read, sent with an empty argument array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetReportRequiredViews", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetReportRequiredViews() As System.Data.DataTable
            ' Zero-length array, so the request carries no parameter elements.
            Dim results() As Object = Me.Invoke("GetReportRequiredViews", New Object(-1) {})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetReportRequiredViewsAsync()
            Me.GetReportRequiredViewsAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Lazily binds the handler, then starts the empty-argument request.
        ''' </summary>
        Public Overloads Sub GetReportRequiredViewsAsync(ByVal userState As Object)
            If (Me.GetReportRequiredViewsOperationCompleted Is Nothing) Then
                Me.GetReportRequiredViewsOperationCompleted = AddressOf Me.OnGetReportRequiredViewsOperationCompleted
            End If
            Me.InvokeAsync("GetReportRequiredViews", New Object(-1) {}, Me.GetReportRequiredViewsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises GetReportRequiredViewsCompleted when at least one listener exists.
        ''' </summary>
        Private Sub OnGetReportRequiredViewsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetReportRequiredViewsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetReportRequiredViewsCompleted(Me, New GetReportRequiredViewsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Parameterless read returning a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCategories", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetCategories() As System.Data.DataTable
            ' Index 0 holds the DataTable; nothing else is returned.
            Dim results() As Object = Me.Invoke("GetCategories", New Object(-1) {})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetCategoriesAsync()
            Me.GetCategoriesAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Same lazy callback pattern, with no request arguments.
        ''' </summary>
        Public Overloads Sub GetCategoriesAsync(ByVal userState As Object)
            If (Me.GetCategoriesOperationCompleted Is Nothing) Then
                Me.GetCategoriesOperationCompleted = AddressOf Me.OnGetCategoriesOperationCompleted
            End If
            Me.InvokeAsync("GetCategories", New Object(-1) {}, Me.GetCategoriesOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the results through GetCategoriesCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetCategoriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCategoriesCompleted(Me, New GetCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Parameterless read with its own SOAP action, separate from GetProductVersions.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetViewProductVersions", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetViewProductVersions() As System.Data.DataTable
            ' Empty argument array, with the DataTable at index 0 of the reply.
            Dim results() As Object = Me.Invoke("GetViewProductVersions", New Object(-1) {})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetViewProductVersionsAsync()
            Me.GetViewProductVersionsAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Starts the request and completes through OnGetViewProductVersionsOperationCompleted.
        ''' </summary>
        Public Overloads Sub GetViewProductVersionsAsync(ByVal userState As Object)
            If (Me.GetViewProductVersionsOperationCompleted Is Nothing) Then
                Me.GetViewProductVersionsOperationCompleted = AddressOf Me.OnGetViewProductVersionsOperationCompleted
            End If
            Me.InvokeAsync("GetViewProductVersions", New Object(-1) {}, Me.GetViewProductVersionsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Skips building event args when GetViewProductVersionsCompleted has no subscribers.
        ''' </summary>
        Private Sub OnGetViewProductVersionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetViewProductVersionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetViewProductVersionsCompleted(Me, New GetViewProductVersionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two-argument read, taking only CustomerName and SerialNumber.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPartnerCustomers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetPartnerCustomers(ByVal CustomerName As String, ByVal SerialNumber As String) As System.Data.DataTable
            ' Two request slots, DataTable at index 0.
            Dim results() As Object = Me.Invoke("GetPartnerCustomers", New Object() {CustomerName, SerialNumber})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetPartnerCustomersAsync(ByVal CustomerName As String, ByVal SerialNumber As String)
            Me.GetPartnerCustomersAsync(CustomerName, SerialNumber, Nothing)
        End Sub

        ''' <summary>
        ''' Sends the two slots asynchronously.
        ''' </summary>
        Public Overloads Sub GetPartnerCustomersAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal userState As Object)
            If (Me.GetPartnerCustomersOperationCompleted Is Nothing) Then
                Me.GetPartnerCustomersOperationCompleted = AddressOf Me.OnGetPartnerCustomersOperationCompleted
            End If
            Me.InvokeAsync("GetPartnerCustomers", New Object() {CustomerName, SerialNumber}, Me.GetPartnerCustomersOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises GetPartnerCustomersCompleted with the raw result array.
        ''' </summary>
        Private Sub OnGetPartnerCustomersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartnerCustomersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartnerCustomersCompleted(Me, New GetPartnerCustomersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a DataTable and also updates the ByRef Problem string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllCustomers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetAllCustomers(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByRef Problem As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetAllCustomers", New Object() {APIKey, CustomerName, SerialNumber, Problem})
            ' The response puts the DataTable at index 0 and Problem at index 1, even though
            ' Problem is request slot 3.
            Problem = CType(results(1), String)
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Problem is taken ByVal here. Its returned value travels in the Results array of the
        ''' completed event.
        ''' </summary>
        Public Overloads Sub GetAllCustomersAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal Problem As String)
            Me.GetAllCustomersAsync(APIKey, CustomerName, SerialNumber, Problem, Nothing)
        End Sub

        ''' <summary>
        ''' Four-slot request with APIKey first and Problem last.
        ''' </summary>
        Public Overloads Sub GetAllCustomersAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal Problem As String, ByVal userState As Object)
            If (Me.GetAllCustomersOperationCompleted Is Nothing) Then
                Me.GetAllCustomersOperationCompleted = AddressOf Me.OnGetAllCustomersOperationCompleted
            End If
            Me.InvokeAsync("GetAllCustomers", New Object() {APIKey, CustomerName, SerialNumber, Problem}, Me.GetAllCustomersOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Passes the whole Results array, so both the DataTable and the returned Problem reach the
        ''' listener.
        ''' </summary>
        Private Sub OnGetAllCustomersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllCustomersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllCustomersCompleted(Me, New GetAllCustomersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Five-argument read that adds DashboardUniqueID after the version string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetViews", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetViews(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String, ByVal DashboardUniqueID As String) As System.Data.DataTable
            ' Five request slots in parameter order.
            Dim results() As Object = Me.Invoke("GetViews", New Object() {CustomerName, SerialNumber, ProductID, VersionString, DashboardUniqueID})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetViewsAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String, ByVal DashboardUniqueID As String)
            Me.GetViewsAsync(CustomerName, SerialNumber, ProductID, VersionString, DashboardUniqueID, Nothing)
        End Sub

        ''' <summary>
        ''' Same five slots, completed through OnGetViewsOperationCompleted.
        ''' </summary>
        Public Overloads Sub GetViewsAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String, ByVal DashboardUniqueID As String, ByVal userState As Object)
            If (Me.GetViewsOperationCompleted Is Nothing) Then
                Me.GetViewsOperationCompleted = AddressOf Me.OnGetViewsOperationCompleted
            End If
            Me.InvokeAsync("GetViews", New Object() {CustomerName, SerialNumber, ProductID, VersionString, DashboardUniqueID}, Me.GetViewsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the results through GetViewsCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetViewsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetViewsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetViewsCompleted(Me, New GetViewsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Like GetViews without DashboardUniqueID. It is a separate remote operation with its own
        ''' SOAP action, callback field and event.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetViewsv2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetViewsv2(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String) As System.Data.DataTable
            ' Four request slots, with VersionString last.
            Dim results() As Object = Me.Invoke("GetViewsv2", New Object() {CustomerName, SerialNumber, ProductID, VersionString})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetViewsv2Async(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String)
            Me.GetViewsv2Async(CustomerName, SerialNumber, ProductID, VersionString, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the four-argument request asynchronously.
        ''' </summary>
        Public Overloads Sub GetViewsv2Async(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String, ByVal userState As Object)
            If (Me.GetViewsv2OperationCompleted Is Nothing) Then
                Me.GetViewsv2OperationCompleted = AddressOf Me.OnGetViewsv2OperationCompleted
            End If
            Me.InvokeAsync("GetViewsv2", New Object() {CustomerName, SerialNumber, ProductID, VersionString}, Me.GetViewsv2OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises GetViewsv2Completed when anyone listens.
        ''' </summary>
        Private Sub OnGetViewsv2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetViewsv2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetViewsv2Completed(Me, New GetViewsv2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' API-key variant of GetViewsv2, with the key in slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllViewsv2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetAllViewsv2(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String) As System.Data.DataTable
            ' Five slots; the DataTable comes back at index 0.
            Dim results() As Object = Me.Invoke("GetAllViewsv2", New Object() {APIKey, CustomerName, SerialNumber, ProductID, VersionString})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetAllViewsv2Async(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String)
            Me.GetAllViewsv2Async(APIKey, CustomerName, SerialNumber, ProductID, VersionString, Nothing)
        End Sub

        ''' <summary>
        ''' The asynchronous path sends the same five slots as the blocking one.
        ''' </summary>
        Public Overloads Sub GetAllViewsv2Async(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String, ByVal userState As Object)
            If (Me.GetAllViewsv2OperationCompleted Is Nothing) Then
                Me.GetAllViewsv2OperationCompleted = AddressOf Me.OnGetAllViewsv2OperationCompleted
            End If
            Me.InvokeAsync("GetAllViewsv2", New Object() {APIKey, CustomerName, SerialNumber, ProductID, VersionString}, Me.GetAllViewsv2OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the results through GetAllViewsv2CompletedEventArgs.
        ''' </summary>
        Private Sub OnGetAllViewsv2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllViewsv2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllViewsv2Completed(Me, New GetAllViewsv2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Four-argument read keyed by ViewUniqueID in place of a version string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetViewData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetViewData(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal ViewUniqueID As String) As System.Data.DataTable
            ' Slots: CustomerName, SerialNumber, ProductID, ViewUniqueID.
            Dim results() As Object = Me.Invoke("GetViewData", New Object() {CustomerName, SerialNumber, ProductID, ViewUniqueID})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetViewDataAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal ViewUniqueID As String)
            Me.GetViewDataAsync(CustomerName, SerialNumber, ProductID, ViewUniqueID, Nothing)
        End Sub

        ''' <summary>
        ''' Lazily binds OnGetViewDataOperationCompleted, then sends the request.
        ''' </summary>
        Public Overloads Sub GetViewDataAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal ViewUniqueID As String, ByVal userState As Object)
            If (Me.GetViewDataOperationCompleted Is Nothing) Then
                Me.GetViewDataOperationCompleted = AddressOf Me.OnGetViewDataOperationCompleted
            End If
            Me.InvokeAsync("GetViewData", New Object() {CustomerName, SerialNumber, ProductID, ViewUniqueID}, Me.GetViewDataOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises GetViewDataCompleted with the raw results and status.
        ''' </summary>
        Private Sub OnGetViewDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetViewDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetViewDataCompleted(Me, New GetViewDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' API-key variant of GetViewData, with the key in slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllViewData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetAllViewData(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal ViewUniqueID As String) As System.Data.DataTable
            ' Five request slots, one DataTable back.
            Dim results() As Object = Me.Invoke("GetAllViewData", New Object() {APIKey, CustomerName, SerialNumber, ProductID, ViewUniqueID})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetAllViewDataAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal ViewUniqueID As String)
            Me.GetAllViewDataAsync(APIKey, CustomerName, SerialNumber, ProductID, ViewUniqueID, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the five-argument request without blocking.
        ''' </summary>
        Public Overloads Sub GetAllViewDataAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal ViewUniqueID As String, ByVal userState As Object)
            If (Me.GetAllViewDataOperationCompleted Is Nothing) Then
                Me.GetAllViewDataOperationCompleted = AddressOf Me.OnGetAllViewDataOperationCompleted
            End If
            Me.InvokeAsync("GetAllViewData", New Object() {APIKey, CustomerName, SerialNumber, ProductID, ViewUniqueID}, Me.GetAllViewDataOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the results through GetAllViewDataCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetAllViewDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllViewDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllViewDataCompleted(Me, New GetAllViewDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Four-argument read, the stored-procedure counterpart of GetViewsv2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetStoredProcsv2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetStoredProcsv2(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String) As System.Data.DataTable
            ' Index 0 carries the DataTable.
            Dim results() As Object = Me.Invoke("GetStoredProcsv2", New Object() {CustomerName, SerialNumber, ProductID, VersionString})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetStoredProcsv2Async(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String)
            Me.GetStoredProcsv2Async(CustomerName, SerialNumber, ProductID, VersionString, Nothing)
        End Sub

        ''' <summary>
        ''' Same lazy callback set-up, then the four-slot request.
        ''' </summary>
        Public Overloads Sub GetStoredProcsv2Async(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String, ByVal userState As Object)
            If (Me.GetStoredProcsv2OperationCompleted Is Nothing) Then
                Me.GetStoredProcsv2OperationCompleted = AddressOf Me.OnGetStoredProcsv2OperationCompleted
            End If
            Me.InvokeAsync("GetStoredProcsv2", New Object() {CustomerName, SerialNumber, ProductID, VersionString}, Me.GetStoredProcsv2OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises GetStoredProcsv2Completed when it has subscribers.
        ''' </summary>
        Private Sub OnGetStoredProcsv2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStoredProcsv2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStoredProcsv2Completed(Me, New GetStoredProcsv2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' API-key variant of GetStoredProcsv2. The capital V differs from GetStoredProcsv2, and
        ''' the method name, the Invoke string and the SOAP action have to keep this spelling
        ''' together.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllStoredProcsV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetAllStoredProcsV2(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String) As System.Data.DataTable
            ' Five slots, with APIKey first.
            Dim results() As Object = Me.Invoke("GetAllStoredProcsV2", New Object() {APIKey, CustomerName, SerialNumber, ProductID, VersionString})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetAllStoredProcsV2Async(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String)
            Me.GetAllStoredProcsV2Async(APIKey, CustomerName, SerialNumber, ProductID, VersionString, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous form of the same five-slot request.
        ''' </summary>
        Public Overloads Sub GetAllStoredProcsV2Async(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal VersionString As String, ByVal userState As Object)
            If (Me.GetAllStoredProcsV2OperationCompleted Is Nothing) Then
                Me.GetAllStoredProcsV2OperationCompleted = AddressOf Me.OnGetAllStoredProcsV2OperationCompleted
            End If
            Me.InvokeAsync("GetAllStoredProcsV2", New Object() {APIKey, CustomerName, SerialNumber, ProductID, VersionString}, Me.GetAllStoredProcsV2OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the results through GetAllStoredProcsV2CompletedEventArgs.
        ''' </summary>
        Private Sub OnGetAllStoredProcsV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllStoredProcsV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllStoredProcsV2Completed(Me, New GetAllStoredProcsV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Four-argument read keyed by StoredProcUniqueID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetStoredProcData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetStoredProcData(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal StoredProcUniqueID As String) As System.Data.DataTable
            ' Slots: CustomerName, SerialNumber, ProductID, StoredProcUniqueID.
            Dim results() As Object = Me.Invoke("GetStoredProcData", New Object() {CustomerName, SerialNumber, ProductID, StoredProcUniqueID})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetStoredProcDataAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal StoredProcUniqueID As String)
            Me.GetStoredProcDataAsync(CustomerName, SerialNumber, ProductID, StoredProcUniqueID, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the request and completes through OnGetStoredProcDataOperationCompleted.
        ''' </summary>
        Public Overloads Sub GetStoredProcDataAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal StoredProcUniqueID As String, ByVal userState As Object)
            If (Me.GetStoredProcDataOperationCompleted Is Nothing) Then
                Me.GetStoredProcDataOperationCompleted = AddressOf Me.OnGetStoredProcDataOperationCompleted
            End If
            Me.InvokeAsync("GetStoredProcData", New Object() {CustomerName, SerialNumber, ProductID, StoredProcUniqueID}, Me.GetStoredProcDataOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises GetStoredProcDataCompleted with the raw results.
        ''' </summary>
        Private Sub OnGetStoredProcDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStoredProcDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStoredProcDataCompleted(Me, New GetStoredProcDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' API-key variant of GetStoredProcData, with the key in slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllStoredProcData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetAllStoredProcData(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal StoredProcUniqueID As String) As System.Data.DataTable
            ' Five request slots, with the DataTable at index 0.
            Dim results() As Object = Me.Invoke("GetAllStoredProcData", New Object() {APIKey, CustomerName, SerialNumber, ProductID, StoredProcUniqueID})
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetAllStoredProcDataAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal StoredProcUniqueID As String)
            Me.GetAllStoredProcDataAsync(APIKey, CustomerName, SerialNumber, ProductID, StoredProcUniqueID, Nothing)
        End Sub

        ''' <summary>
        ''' Sends the five slots asynchronously.
        ''' </summary>
        Public Overloads Sub GetAllStoredProcDataAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal StoredProcUniqueID As String, ByVal userState As Object)
            If (Me.GetAllStoredProcDataOperationCompleted Is Nothing) Then
                Me.GetAllStoredProcDataOperationCompleted = AddressOf Me.OnGetAllStoredProcDataOperationCompleted
            End If
            Me.InvokeAsync("GetAllStoredProcData", New Object() {APIKey, CustomerName, SerialNumber, ProductID, StoredProcUniqueID}, Me.GetAllStoredProcDataOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the results through GetAllStoredProcDataCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetAllStoredProcDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllStoredProcDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllStoredProcDataCompleted(Me, New GetAllStoredProcDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Single-argument check. The lowercase first letter carries through the method name,
        ''' Invoke string, callback field, handler and event, all of which must stay consistent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/isVersionCurrent", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function isVersionCurrent(ByVal Version As String) As Boolean
            ' One request slot holding the version string.
            Dim results() As Object = Me.Invoke("isVersionCurrent", New Object() {Version})
            ' CType of Nothing to Boolean gives False in Visual Basic, so an empty slot would read
            ' as False rather than throw.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub isVersionCurrentAsync(ByVal Version As String)
            Me.isVersionCurrentAsync(Version, Nothing)
        End Sub

        ''' <summary>
        ''' Lazily binds OnisVersionCurrentOperationCompleted, then starts the one-slot request.
        ''' </summary>
        Public Overloads Sub isVersionCurrentAsync(ByVal Version As String, ByVal userState As Object)
            If (Me.isVersionCurrentOperationCompleted Is Nothing) Then
                Me.isVersionCurrentOperationCompleted = AddressOf Me.OnisVersionCurrentOperationCompleted
            End If
            Me.InvokeAsync("isVersionCurrent", New Object() {Version}, Me.isVersionCurrentOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises isVersionCurrentCompleted with the raw result array.
        ''' </summary>
        Private Sub OnisVersionCurrentOperationCompleted(ByVal arg As Object)
            If (Not (Me.isVersionCurrentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent isVersionCurrentCompleted(Me, New isVersionCurrentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Parameterless call returning a String, sent with an empty argument array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckConnection", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CheckConnection() As String
            ' Zero-length argument array. Failure to reach the service surfaces here as an
            ' exception, not as a special string.
            Dim results() As Object = Me.Invoke("CheckConnection", New Object(-1) {})
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub CheckConnectionAsync()
            Me.CheckConnectionAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Starts the parameterless request asynchronously.
        ''' </summary>
        Public Overloads Sub CheckConnectionAsync(ByVal userState As Object)
            If (Me.CheckConnectionOperationCompleted Is Nothing) Then
                Me.CheckConnectionOperationCompleted = AddressOf Me.OnCheckConnectionOperationCompleted
            End If
            Me.InvokeAsync("CheckConnection", New Object(-1) {}, Me.CheckConnectionOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the string result through CheckConnectionCompletedEventArgs.
        ''' </summary>
        Private Sub OnCheckConnectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckConnectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckConnectionCompleted(Me, New CheckConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Four-argument check returning a Boolean, with the version string passed as
        ''' ProductVersion.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckProductVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CheckProductVersion(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal ProductVersion As String) As Boolean
            ' Four slots, with the Boolean at index 0.
            Dim results() As Object = Me.Invoke("CheckProductVersion", New Object() {CustomerName, SerialNumber, ProductID, ProductVersion})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub CheckProductVersionAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal ProductVersion As String)
            Me.CheckProductVersionAsync(CustomerName, SerialNumber, ProductID, ProductVersion, Nothing)
        End Sub

        ''' <summary>
        ''' Same lazy callback pattern around the four-slot request.
        ''' </summary>
        Public Overloads Sub CheckProductVersionAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductID As Integer, ByVal ProductVersion As String, ByVal userState As Object)
            If (Me.CheckProductVersionOperationCompleted Is Nothing) Then
                Me.CheckProductVersionOperationCompleted = AddressOf Me.OnCheckProductVersionOperationCompleted
            End If
            Me.InvokeAsync("CheckProductVersion", New Object() {CustomerName, SerialNumber, ProductID, ProductVersion}, Me.CheckProductVersionOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises CheckProductVersionCompleted with the raw results.
        ''' </summary>
        Private Sub OnCheckProductVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckProductVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckProductVersionCompleted(Me, New CheckProductVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two-argument check returning a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckValidCustomerAndSerial", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CheckValidCustomerAndSerial(ByVal CustomerName As String, ByVal SerialNumber As String) As Boolean
            ' Two slots. As with any Boolean read here, an empty slot would convert to False.
            Dim results() As Object = Me.Invoke("CheckValidCustomerAndSerial", New Object() {CustomerName, SerialNumber})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub CheckValidCustomerAndSerialAsync(ByVal CustomerName As String, ByVal SerialNumber As String)
            Me.CheckValidCustomerAndSerialAsync(CustomerName, SerialNumber, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the two-slot request without blocking.
        ''' </summary>
        Public Overloads Sub CheckValidCustomerAndSerialAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal userState As Object)
            If (Me.CheckValidCustomerAndSerialOperationCompleted Is Nothing) Then
                Me.CheckValidCustomerAndSerialOperationCompleted = AddressOf Me.OnCheckValidCustomerAndSerialOperationCompleted
            End If
            Me.InvokeAsync("CheckValidCustomerAndSerial", New Object() {CustomerName, SerialNumber}, Me.CheckValidCustomerAndSerialOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the Boolean result through CheckValidCustomerAndSerialCompletedEventArgs.
        ''' </summary>
        Private Sub OnCheckValidCustomerAndSerialOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckValidCustomerAndSerialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckValidCustomerAndSerialCompleted(Me, New CheckValidCustomerAndSerialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two-argument lookup returning an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCustomerID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetCustomerID(ByVal CustomerName As String, ByVal SerialNumber As String) As Integer
            Dim results() As Object = Me.Invoke("GetCustomerID", New Object() {CustomerName, SerialNumber})
            ' CType of Nothing to Integer yields 0 in Visual Basic, so an empty slot would read as
            ' 0 rather than throw.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetCustomerIDAsync(ByVal CustomerName As String, ByVal SerialNumber As String)
            Me.GetCustomerIDAsync(CustomerName, SerialNumber, Nothing)
        End Sub

        ''' <summary>
        ''' Lazily binds OnGetCustomerIDOperationCompleted, then sends the request.
        ''' </summary>
        Public Overloads Sub GetCustomerIDAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal userState As Object)
            If (Me.GetCustomerIDOperationCompleted Is Nothing) Then
                Me.GetCustomerIDOperationCompleted = AddressOf Me.OnGetCustomerIDOperationCompleted
            End If
            Me.InvokeAsync("GetCustomerID", New Object() {CustomerName, SerialNumber}, Me.GetCustomerIDOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises GetCustomerIDCompleted with the raw results.
        ''' </summary>
        Private Sub OnGetCustomerIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCustomerIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustomerIDCompleted(Me, New GetCustomerIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' LicenceXML goes both ways: its current text is sent in slot 2 and replaced by the text
        ''' the service returns. The Boolean is the service's result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateLicence", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateLicence(ByVal CustomerName As String, ByVal SerialNumber As String, ByRef LicenceXML As String) As Boolean
            Dim results() As Object = Me.Invoke("UpdateLicence", New Object() {CustomerName, SerialNumber, LicenceXML})
            ' The returned LicenceXML is at index 1, after the Boolean at index 0.
            LicenceXML = CType(results(1), String)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' LicenceXML is ByVal here. The replacement text arrives through the completed event's
        ''' Results.
        ''' </summary>
        Public Overloads Sub UpdateLicenceAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal LicenceXML As String)
            Me.UpdateLicenceAsync(CustomerName, SerialNumber, LicenceXML, Nothing)
        End Sub

        ''' <summary>
        ''' Sends the same three slots as the blocking call.
        ''' </summary>
        Public Overloads Sub UpdateLicenceAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal LicenceXML As String, ByVal userState As Object)
            If (Me.UpdateLicenceOperationCompleted Is Nothing) Then
                Me.UpdateLicenceOperationCompleted = AddressOf Me.OnUpdateLicenceOperationCompleted
            End If
            Me.InvokeAsync("UpdateLicence", New Object() {CustomerName, SerialNumber, LicenceXML}, Me.UpdateLicenceOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the Boolean and the returned LicenceXML together through
        ''' UpdateLicenceCompletedEventArgs.
        ''' </summary>
        Private Sub OnUpdateLicenceOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateLicenceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateLicenceCompleted(Me, New UpdateLicenceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Parameterless call returning a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetIP", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetIP() As String
            ' Empty argument array, with the string at index 0.
            Dim results() As Object = Me.Invoke("GetIP", New Object(-1) {})
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub GetIPAsync()
            Me.GetIPAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Starts the parameterless request asynchronously.
        ''' </summary>
        Public Overloads Sub GetIPAsync(ByVal userState As Object)
            If (Me.GetIPOperationCompleted Is Nothing) Then
                Me.GetIPOperationCompleted = AddressOf Me.OnGetIPOperationCompleted
            End If
            Me.InvokeAsync("GetIP", New Object(-1) {}, Me.GetIPOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises GetIPCompleted with the raw result array.
        ''' </summary>
        Private Sub OnGetIPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetIPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetIPCompleted(Me, New GetIPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Nine string arguments and a Boolean result, with no ByRef values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RequestNewDashboardEmail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function RequestNewDashboardEmail(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal DashboardTitle As String, ByVal DashboardDescription As String, ByVal AdditionalInfo As String, ByVal ContactName As String, ByVal ContactPhone As String, ByVal ContactEmail As String, ByVal WindowsUsername As String) As Boolean
            ' Nine slots in parameter order, ending with WindowsUsername.
            Dim results() As Object = Me.Invoke("RequestNewDashboardEmail", New Object() {CustomerName, SerialNumber, DashboardTitle, DashboardDescription, AdditionalInfo, ContactName, ContactPhone, ContactEmail, WindowsUsername})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub RequestNewDashboardEmailAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal DashboardTitle As String, ByVal DashboardDescription As String, ByVal AdditionalInfo As String, ByVal ContactName As String, ByVal ContactPhone As String, ByVal ContactEmail As String, ByVal WindowsUsername As String)
            Me.RequestNewDashboardEmailAsync(CustomerName, SerialNumber, DashboardTitle, DashboardDescription, AdditionalInfo, ContactName, ContactPhone, ContactEmail, WindowsUsername, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous form of the same nine-slot request.
        ''' </summary>
        Public Overloads Sub RequestNewDashboardEmailAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal DashboardTitle As String, ByVal DashboardDescription As String, ByVal AdditionalInfo As String, ByVal ContactName As String, ByVal ContactPhone As String, ByVal ContactEmail As String, ByVal WindowsUsername As String, ByVal userState As Object)
            If (Me.RequestNewDashboardEmailOperationCompleted Is Nothing) Then
                Me.RequestNewDashboardEmailOperationCompleted = AddressOf Me.OnRequestNewDashboardEmailOperationCompleted
            End If
            Me.InvokeAsync("RequestNewDashboardEmail", New Object() {CustomerName, SerialNumber, DashboardTitle, DashboardDescription, AdditionalInfo, ContactName, ContactPhone, ContactEmail, WindowsUsername}, Me.RequestNewDashboardEmailOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the Boolean through RequestNewDashboardEmailCompletedEventArgs.
        ''' </summary>
        Private Sub OnRequestNewDashboardEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.RequestNewDashboardEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RequestNewDashboardEmailCompleted(Me, New RequestNewDashboardEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Upload with UniqueID, ModifiedTimestamp and Problem in and out; ModifiedTimestamp is
        ''' sent as base64Binary. The two Boolean flags travel as ordinary elements in slots 10 and
        ''' 11.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UploadStoredProc", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UploadStoredProc(ByVal CustomerName As String, ByVal SerialNumber As String, ByRef UniqueID As String, ByVal StoredProcName As String, ByVal StoredProcCustomerID As Integer, ByVal StoredProcDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByRef Problem As String) As Boolean
            ' Thirteen slots. The ByRef values sit at positions 2, 8 and 12.
            Dim results() As Object = Me.Invoke("UploadStoredProc", New Object() {CustomerName, SerialNumber, UniqueID, StoredProcName, StoredProcCustomerID, StoredProcDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem})
            ' Reads the outputs from indexes 1, 2 and 3 in declaration order, not from their
            ' request positions.
            UniqueID = CType(results(1), String)
            ModifiedTimestamp = CType(results(2), Byte())
            Problem = CType(results(3), String)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The ByRef values become ByVal here. The updated UniqueID, timestamp and Problem come
        ''' back only through the completed event.
        ''' </summary>
        Public Overloads Sub UploadStoredProcAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal StoredProcName As String, ByVal StoredProcCustomerID As Integer, ByVal StoredProcDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByVal Problem As String)
            Me.UploadStoredProcAsync(CustomerName, SerialNumber, UniqueID, StoredProcName, StoredProcCustomerID, StoredProcDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem, Nothing)
        End Sub

        ''' <summary>
        ''' Sends the same thirteen-slot array. Keep both orders in step when editing.
        ''' </summary>
        Public Overloads Sub UploadStoredProcAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal StoredProcName As String, ByVal StoredProcCustomerID As Integer, ByVal StoredProcDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByVal Problem As String, ByVal userState As Object)
            If (Me.UploadStoredProcOperationCompleted Is Nothing) Then
                Me.UploadStoredProcOperationCompleted = AddressOf Me.OnUploadStoredProcOperationCompleted
            End If
            Me.InvokeAsync("UploadStoredProc", New Object() {CustomerName, SerialNumber, UniqueID, StoredProcName, StoredProcCustomerID, StoredProcDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem}, Me.UploadStoredProcOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Passes the whole Results array so the listener gets the Boolean and all three outputs.
        ''' </summary>
        Private Sub OnUploadStoredProcOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadStoredProcCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadStoredProcCompleted(Me, New UploadStoredProcCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' API-key variant of UploadStoredProc. The key in slot 0 shifts every other argument one
        ''' place, so the ByRef values sit at positions 3, 9 and 13.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UploadCommunityStoredProc", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UploadCommunityStoredProc(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByRef UniqueID As String, ByVal StoredProcName As String, ByVal StoredProcCustomerID As Integer, ByVal StoredProcDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByRef Problem As String) As Boolean
            ' Fourteen request slots, APIKey first.
            Dim results() As Object = Me.Invoke("UploadCommunityStoredProc", New Object() {APIKey, CustomerName, SerialNumber, UniqueID, StoredProcName, StoredProcCustomerID, StoredProcDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem})
            ' Output indexes stay 1 to 3, since the extra leading input does not appear in the
            ' response.
            UniqueID = CType(results(1), String)
            ModifiedTimestamp = CType(results(2), Byte())
            Problem = CType(results(3), String)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' ByVal form of the ByRef values, as in the other asynchronous uploads.
        ''' </summary>
        Public Overloads Sub UploadCommunityStoredProcAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal StoredProcName As String, ByVal StoredProcCustomerID As Integer, ByVal StoredProcDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByVal Problem As String)
            Me.UploadCommunityStoredProcAsync(APIKey, CustomerName, SerialNumber, UniqueID, StoredProcName, StoredProcCustomerID, StoredProcDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the fourteen-slot request without blocking.
        ''' </summary>
        Public Overloads Sub UploadCommunityStoredProcAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal StoredProcName As String, ByVal StoredProcCustomerID As Integer, ByVal StoredProcDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByVal Problem As String, ByVal userState As Object)
            If (Me.UploadCommunityStoredProcOperationCompleted Is Nothing) Then
                Me.UploadCommunityStoredProcOperationCompleted = AddressOf Me.OnUploadCommunityStoredProcOperationCompleted
            End If
            Me.InvokeAsync("UploadCommunityStoredProc", New Object() {APIKey, CustomerName, SerialNumber, UniqueID, StoredProcName, StoredProcCustomerID, StoredProcDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem}, Me.UploadCommunityStoredProcOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the Boolean and the three outputs through
        ''' UploadCommunityStoredProcCompletedEventArgs.
        ''' </summary>
        Private Sub OnUploadCommunityStoredProcOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadCommunityStoredProcCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadCommunityStoredProcCompleted(Me, New UploadCommunityStoredProcCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Unlike DeleteDashboard, this takes no API key. Problem is sent in slot 3 and returned at
        ''' index 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteStoredProc", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DeleteStoredProc(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByRef Problem As String) As Boolean
            ' Four slots, with Problem last.
            Dim results() As Object = Me.Invoke("DeleteStoredProc", New Object() {CustomerName, SerialNumber, UniqueID, Problem})
            Problem = CType(results(1), String)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state. Problem's returned value comes through the event.
        ''' </summary>
        Public Overloads Sub DeleteStoredProcAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal Problem As String)
            Me.DeleteStoredProcAsync(CustomerName, SerialNumber, UniqueID, Problem, Nothing)
        End Sub

        ''' <summary>
        ''' Same lazy callback set-up around the four-slot request.
        ''' </summary>
        Public Overloads Sub DeleteStoredProcAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal Problem As String, ByVal userState As Object)
            If (Me.DeleteStoredProcOperationCompleted Is Nothing) Then
                Me.DeleteStoredProcOperationCompleted = AddressOf Me.OnDeleteStoredProcOperationCompleted
            End If
            Me.InvokeAsync("DeleteStoredProc", New Object() {CustomerName, SerialNumber, UniqueID, Problem}, Me.DeleteStoredProcOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the Boolean and Problem through DeleteStoredProcCompletedEventArgs.
        ''' </summary>
        Private Sub OnDeleteStoredProcOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteStoredProcCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteStoredProcCompleted(Me, New DeleteStoredProcCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same layout as UploadStoredProc, with view fields in place of stored-procedure fields.
        ''' The ByRef values sit at positions 2, 8 and 12 and come back at indexes 1 to 3.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UploadView", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UploadView(ByVal CustomerName As String, ByVal SerialNumber As String, ByRef UniqueID As String, ByVal ViewName As String, ByVal ViewCustomerID As Integer, ByVal ViewDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByRef Problem As String) As Boolean
            ' Thirteen slots. ModifiedTimestamp in slot 8 is serialized as base64 text.
            Dim results() As Object = Me.Invoke("UploadView", New Object() {CustomerName, SerialNumber, UniqueID, ViewName, ViewCustomerID, ViewDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem})
            ' Reads the three outputs in declaration order after the Boolean at index 0.
            UniqueID = CType(results(1), String)
            ModifiedTimestamp = CType(results(2), Byte())
            Problem = CType(results(3), String)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' ByVal form. The updated values return through UploadViewCompleted.
        ''' </summary>
        Public Overloads Sub UploadViewAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal ViewName As String, ByVal ViewCustomerID As Integer, ByVal ViewDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByVal Problem As String)
            Me.UploadViewAsync(CustomerName, SerialNumber, UniqueID, ViewName, ViewCustomerID, ViewDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem, Nothing)
        End Sub

        ''' <summary>
        ''' Sends the same thirteen slots asynchronously.
        ''' </summary>
        Public Overloads Sub UploadViewAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal ViewName As String, ByVal ViewCustomerID As Integer, ByVal ViewDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByVal Problem As String, ByVal userState As Object)
            If (Me.UploadViewOperationCompleted Is Nothing) Then
                Me.UploadViewOperationCompleted = AddressOf Me.OnUploadViewOperationCompleted
            End If
            Me.InvokeAsync("UploadView", New Object() {CustomerName, SerialNumber, UniqueID, ViewName, ViewCustomerID, ViewDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem}, Me.UploadViewOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Passes the full Results array to UploadViewCompletedEventArgs.
        ''' </summary>
        Private Sub OnUploadViewOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadViewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadViewCompleted(Me, New UploadViewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' API-key variant of UploadView. The key in slot 0 moves the ByRef values to positions 3,
        ''' 9 and 13.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UploadCommunityView", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UploadCommunityView(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByRef UniqueID As String, ByVal ViewName As String, ByVal ViewCustomerID As Integer, ByVal ViewDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByRef Problem As String) As Boolean
            ' Fourteen slots, APIKey first.
            Dim results() As Object = Me.Invoke("UploadCommunityView", New Object() {APIKey, CustomerName, SerialNumber, UniqueID, ViewName, ViewCustomerID, ViewDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem})
            ' Outputs still start at index 1.
            UniqueID = CType(results(1), String)
            ModifiedTimestamp = CType(results(2), Byte())
            Problem = CType(results(3), String)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' ByVal form. The returned values arrive through UploadCommunityViewCompleted.
        ''' </summary>
        Public Overloads Sub UploadCommunityViewAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal ViewName As String, ByVal ViewCustomerID As Integer, ByVal ViewDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByVal Problem As String)
            Me.UploadCommunityViewAsync(APIKey, CustomerName, SerialNumber, UniqueID, ViewName, ViewCustomerID, ViewDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the fourteen-slot request without blocking.
        ''' </summary>
        Public Overloads Sub UploadCommunityViewAsync(ByVal APIKey As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal ViewName As String, ByVal ViewCustomerID As Integer, ByVal ViewDataXML As String, ByVal CreatedByUser As String, ByVal ModifiedByUser As String, ByVal ModifiedTimestamp() As Byte, ByVal ProductID As Integer, ByVal isCustom As Boolean, ByVal isCommon As Boolean, ByVal Problem As String, ByVal userState As Object)
            If (Me.UploadCommunityViewOperationCompleted Is Nothing) Then
                Me.UploadCommunityViewOperationCompleted = AddressOf Me.OnUploadCommunityViewOperationCompleted
            End If
            Me.InvokeAsync("UploadCommunityView", New Object() {APIKey, CustomerName, SerialNumber, UniqueID, ViewName, ViewCustomerID, ViewDataXML, CreatedByUser, ModifiedByUser, ModifiedTimestamp, ProductID, isCustom, isCommon, Problem}, Me.UploadCommunityViewOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the Boolean and the outputs through UploadCommunityViewCompletedEventArgs.
        ''' </summary>
        Private Sub OnUploadCommunityViewOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadCommunityViewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadCommunityViewCompleted(Me, New UploadCommunityViewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same shape as DeleteStoredProc, with the Boolean at index 0 and Problem at index 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteView", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DeleteView(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByRef Problem As String) As Boolean
            ' Four slots, with Problem last.
            Dim results() As Object = Me.Invoke("DeleteView", New Object() {CustomerName, SerialNumber, UniqueID, Problem})
            Problem = CType(results(1), String)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Short form with a Nothing state.
        ''' </summary>
        Public Overloads Sub DeleteViewAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal Problem As String)
            Me.DeleteViewAsync(CustomerName, SerialNumber, UniqueID, Problem, Nothing)
        End Sub

        ''' <summary>
        ''' Lazily binds OnDeleteViewOperationCompleted, then sends the request.
        ''' </summary>
        Public Overloads Sub DeleteViewAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal UniqueID As String, ByVal Problem As String, ByVal userState As Object)
            If (Me.DeleteViewOperationCompleted Is Nothing) Then
                Me.DeleteViewOperationCompleted = AddressOf Me.OnDeleteViewOperationCompleted
            End If
            Me.InvokeAsync("DeleteView", New Object() {CustomerName, SerialNumber, UniqueID, Problem}, Me.DeleteViewOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Forwards the Boolean and Problem through DeleteViewCompletedEventArgs.
        ''' </summary>
        Private Sub OnDeleteViewOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteViewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteViewCompleted(Me, New DeleteViewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Cancels the pending asynchronous call that was started with the same userState object.
        ''' Calls started through the short overloads used Nothing as their state.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Treats a URL as local when its host is localhost and its port is 1024 or above. The
        ''' constructor and Url setter use this to decide whether default credentials were switched
        ''' on automatically.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty URL counts as not local. This also keeps New Uri from being
            ' called with Nothing.
            If ((url Is Nothing) _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed string, so an invalid
            ' value assigned through Url fails here before MyBase.Url changes.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024) _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

End Namespace
