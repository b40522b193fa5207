' Acts as a SOAP client for a remote licensing service, turning each server operation into
' ordinary method calls. Every operation has a blocking function that calls Invoke with its
' arguments in a positional array and reads the reply array, where index 0 is the return value and
' index 1, if present, is the echoed LicenseXML. Each operation also has a pair of Async overloads
' that call InvokeAsync with a callback created once and then reused. That callback wraps the raw
' completion data in a typed event-args class and raises the matching Completed event. The Url and
' UseDefaultCredentials properties share a flag, so default credentials switched on for a local
' endpoint are switched off again when the URL moves to another host.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace LicensingWebService
    
    ''' <summary>
    ''' Client proxy whose endpoint comes from application settings; callers use either the blocking
    ''' functions or the Async overloads plus the Completed events, and one instance keeps a
    ''' separate callback field for each operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LicensingAPISoap", [Namespace]:="http://licenseserver.example/")>  _
    Public Class LicensingAPI
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for UpdateLicenseAsync, created on the first async call and reused
        ''' by every later one; the other OperationCompleted fields below follow the same pattern
        ''' for their operations.
        ''' </summary>
        Private UpdateLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckValidCustomerAndSerialOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckLicenseIsValidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ActivateTrialOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckConnectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartnerListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCountryListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a local
        ''' endpoint; once true, the Url setter never changes UseDefaultCredentials again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigns through the shadowed Url setter, so the credential check runs even though
            ' the instance has just been built.
            Me.Url = Global.FendeVik.Licensing.My.MySettings.Default.FendeVik_Licensing_LicensingAPI_LicensingAPI
            ' A localhost endpoint on port 1024 or higher gets default credentials automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the line above, because the shadowed UseDefaultCredentials setter
                ' has just set the flag to true; resetting it to false marks the credentials as
                ' automatic so a later Url change can undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint, credentials count as the caller's choice, so Url changes
                ' will not touch them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Checks the old URL (still in MyBase.Url) before storing the new one. For
                ' example, moving from localhost on port 8080 to a remote host clears automatic
                ' credentials, while moving from localhost 8080 to localhost 9090 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit-credentials flag stays
                    ' false.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any outside assignment, even of the current value,
        ''' marks the credentials as explicitly chosen.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when UpdateLicenseAsync finishes, including on failure or cancellation; the other
        ''' Completed events do the same for their operations.
        ''' </summary>
        Public Event UpdateLicenseCompleted As UpdateLicenseCompletedEventHandler
        
        Public Event CheckValidCustomerAndSerialCompleted As CheckValidCustomerAndSerialCompletedEventHandler
        
        Public Event CheckLicenseIsValidCompleted As CheckLicenseIsValidCompletedEventHandler
        
        Public Event ActivateTrialCompleted As ActivateTrialCompletedEventHandler
        
        Public Event CheckConnectionCompleted As CheckConnectionCompletedEventHandler
        
        Public Event GetPartnerListCompleted As GetPartnerListCompletedEventHandler
        
        Public Event GetCountryListCompleted As GetCountryListCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licenseserver.example/UpdateLicense", RequestNamespace:="http://licenseserver.example/", ResponseNamespace:="http://licenseserver.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateLicense(ByVal ProductLicenseName As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByRef LicenseXML As String) As Boolean
            ' The operation name must match the one in the SOAP method attribute, and the argument
            ' order must match the server's parameters. LicenseXML is sent as input and returned
            ' again as output.
            Dim results() As Object = Me.Invoke("UpdateLicense", New Object() {ProductLicenseName, CustomerName, SerialNumber, LicenseXML})
            ' Copies the server's LicenseXML (reply index 1) back into the caller's ByRef variable
            ' before the Boolean result at index 0 is returned.
            LicenseXML = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so the call can only be told
        ''' apart from others in the Completed handler by its sender.
        ''' </summary>
        Public Overloads Sub UpdateLicenseAsync(ByVal ProductLicenseName As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal LicenseXML As String)
            Me.UpdateLicenseAsync(ProductLicenseName, CustomerName, SerialNumber, LicenseXML, Nothing)
        End Sub
        
        Public Overloads Sub UpdateLicenseAsync(ByVal ProductLicenseName As String, ByVal CustomerName As String, ByVal SerialNumber As String, ByVal LicenseXML As String, ByVal userState As Object)
            ' Binds the callback lazily, so later calls reuse the same delegate instance.
            If (Me.UpdateLicenseOperationCompleted Is Nothing) Then
                Me.UpdateLicenseOperationCompleted = AddressOf Me.OnUpdateLicenseOperationCompleted
            End If
            ' LicenseXML is ByVal here, so the server's updated value reaches the caller only
            ' through UpdateLicenseCompletedEventArgs.LicenseXML.
            Me.InvokeAsync("UpdateLicense", New Object() {ProductLicenseName, CustomerName, SerialNumber, LicenseXML}, Me.UpdateLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateLicenseOperationCompleted(ByVal arg As Object)
            ' UpdateLicenseCompletedEvent is the hidden delegate field VB declares for the event.
            ' If no handler is attached, the completion is dropped without wrapping the results.
            If (Not (Me.UpdateLicenseCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands the callback an InvokeCompletedEventArgs holding the reply
                ' array, any error, the cancelled flag and the caller's userState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateLicenseCompleted(Me, New UpdateLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licenseserver.example/CheckValidCustomerAndSerial", RequestNamespace:="http://licenseserver.example/", ResponseNamespace:="http://licenseserver.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckValidCustomerAndSerial(ByVal CustomerName As String, ByVal SerialNumber As String) As Boolean
            ' A reply to this operation carries only the Boolean at index 0.
            Dim results() As Object = Me.Invoke("CheckValidCustomerAndSerial", New Object() {CustomerName, SerialNumber})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CheckValidCustomerAndSerialAsync(ByVal CustomerName As String, ByVal SerialNumber As String)
            Me.CheckValidCustomerAndSerialAsync(CustomerName, SerialNumber, Nothing)
        End Sub
        
        Public Overloads Sub CheckValidCustomerAndSerialAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal userState As Object)
            If (Me.CheckValidCustomerAndSerialOperationCompleted Is Nothing) Then
                Me.CheckValidCustomerAndSerialOperationCompleted = AddressOf Me.OnCheckValidCustomerAndSerialOperationCompleted
            End If
            Me.InvokeAsync("CheckValidCustomerAndSerial", New Object() {CustomerName, SerialNumber}, Me.CheckValidCustomerAndSerialOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckValidCustomerAndSerialOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckValidCustomerAndSerialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckValidCustomerAndSerialCompleted(Me, New CheckValidCustomerAndSerialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licenseserver.example/CheckLicenseIsValid", RequestNamespace:="http://licenseserver.example/", ResponseNamespace:="http://licenseserver.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckLicenseIsValid(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductLicenseName As String) As String
            ' The string at index 0 is passed back unchanged; its meaning is set by the server.
            Dim results() As Object = Me.Invoke("CheckLicenseIsValid", New Object() {CustomerName, SerialNumber, ProductLicenseName})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckLicenseIsValidAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductLicenseName As String)
            Me.CheckLicenseIsValidAsync(CustomerName, SerialNumber, ProductLicenseName, Nothing)
        End Sub
        
        Public Overloads Sub CheckLicenseIsValidAsync(ByVal CustomerName As String, ByVal SerialNumber As String, ByVal ProductLicenseName As String, ByVal userState As Object)
            If (Me.CheckLicenseIsValidOperationCompleted Is Nothing) Then
                Me.CheckLicenseIsValidOperationCompleted = AddressOf Me.OnCheckLicenseIsValidOperationCompleted
            End If
            Me.InvokeAsync("CheckLicenseIsValid", New Object() {CustomerName, SerialNumber, ProductLicenseName}, Me.CheckLicenseIsValidOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckLicenseIsValidOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckLicenseIsValidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckLicenseIsValidCompleted(Me, New CheckLicenseIsValidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licenseserver.example/ActivateTrial", RequestNamespace:="http://licenseserver.example/", ResponseNamespace:="http://licenseserver.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateTrial(ByVal ProductLicenseName As String, ByVal CustomerName As String, ByVal EmailAddress As String, ByVal ContactName As String, ByVal Country As String, ByVal PartnerID As Integer, ByRef LicenseXML As String, ByVal LicenseConstraintData As String) As Boolean
            ' Eight arguments in the server's order, with PartnerID as an Integer. As in
            ' UpdateLicense, LicenseXML is both sent and returned at reply index 1.
            Dim results() As Object = Me.Invoke("ActivateTrial", New Object() {ProductLicenseName, CustomerName, EmailAddress, ContactName, Country, PartnerID, LicenseXML, LicenseConstraintData})
            LicenseXML = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub ActivateTrialAsync(ByVal ProductLicenseName As String, ByVal CustomerName As String, ByVal EmailAddress As String, ByVal ContactName As String, ByVal Country As String, ByVal PartnerID As Integer, ByVal LicenseXML As String, ByVal LicenseConstraintData As String)
            Me.ActivateTrialAsync(ProductLicenseName, CustomerName, EmailAddress, ContactName, Country, PartnerID, LicenseXML, LicenseConstraintData, Nothing)
        End Sub
        
        Public Overloads Sub ActivateTrialAsync(ByVal ProductLicenseName As String, ByVal CustomerName As String, ByVal EmailAddress As String, ByVal ContactName As String, ByVal Country As String, ByVal PartnerID As Integer, ByVal LicenseXML As String, ByVal LicenseConstraintData As String, ByVal userState As Object)
            If (Me.ActivateTrialOperationCompleted Is Nothing) Then
                Me.ActivateTrialOperationCompleted = AddressOf Me.OnActivateTrialOperationCompleted
            End If
            ' LicenseXML travels ByVal here; the server's reply value is read from
            ' ActivateTrialCompletedEventArgs.LicenseXML.
            Me.InvokeAsync("ActivateTrial", New Object() {ProductLicenseName, CustomerName, EmailAddress, ContactName, Country, PartnerID, LicenseXML, LicenseConstraintData}, Me.ActivateTrialOperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateTrialOperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivateTrialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateTrialCompleted(Me, New ActivateTrialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licenseserver.example/CheckConnection", RequestNamespace:="http://licenseserver.example/", ResponseNamespace:="http://licenseserver.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckConnection() As Boolean
            ' New Object(-1) {} builds a zero-length argument array, because the operation takes
            ' no parameters.
            Dim results() As Object = Me.Invoke("CheckConnection", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CheckConnectionAsync()
            Me.CheckConnectionAsync(Nothing)
        End Sub
        
        Public Overloads Sub CheckConnectionAsync(ByVal userState As Object)
            If (Me.CheckConnectionOperationCompleted Is Nothing) Then
                Me.CheckConnectionOperationCompleted = AddressOf Me.OnCheckConnectionOperationCompleted
            End If
            Me.InvokeAsync("CheckConnection", New Object(-1) {}, Me.CheckConnectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckConnectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckConnectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckConnectionCompleted(Me, New CheckConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licenseserver.example/GetPartnerList", RequestNamespace:="http://licenseserver.example/", ResponseNamespace:="http://licenseserver.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartnerList() As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetPartnerList", New Object(-1) {})
            ' Reply index 0 is deserialized into a DataTable; its columns are whatever the server
            ' sends.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetPartnerListAsync()
            Me.GetPartnerListAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetPartnerListAsync(ByVal userState As Object)
            If (Me.GetPartnerListOperationCompleted Is Nothing) Then
                Me.GetPartnerListOperationCompleted = AddressOf Me.OnGetPartnerListOperationCompleted
            End If
            Me.InvokeAsync("GetPartnerList", New Object(-1) {}, Me.GetPartnerListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartnerListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartnerListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartnerListCompleted(Me, New GetPartnerListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licenseserver.example/GetCountryList", RequestNamespace:="http://licenseserver.example/", ResponseNamespace:="http://licenseserver.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCountryList() As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetCountryList", New Object(-1) {})
            ' Same shape as GetPartnerList: no arguments and a DataTable at reply index 0.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetCountryListAsync()
            Me.GetCountryListAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetCountryListAsync(ByVal userState As Object)
            If (Me.GetCountryListOperationCompleted Is Nothing) Then
                Me.GetCountryListOperationCompleted = AddressOf Me.OnGetCountryListOperationCompleted
            End If
            Me.InvokeAsync("GetCountryList", New Object(-1) {}, Me.GetCountryListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCountryListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCountryListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCountryListCompleted(Me, New GetCountryListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class. The userState must be the same object passed to the Async
        ''' overload, which is how the pending call is identified; overloads without userState pass
        ''' Nothing.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Null or empty input returns false before any parsing is tried.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for relative or malformed text, and that
            ' exception passes on out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
        
    End Class
    
    ''' <summary>
    ''' Completion data for UpdateLicenseAsync. It keeps the raw reply array and exposes the Boolean
    ''' result and the echoed LicenseXML at the same indexes as the blocking call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply array from InvokeCompletedEventArgs.Results; after a failure it may not hold the
        ''' expected entries, which is why every getter checks for errors first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly (here, the proxy's completion callback) can create
        ''' these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws before the array is read: a TargetInvocationException wrapping Error if
                ' the call failed, or an InvalidOperationException if it was cancelled. Handlers
                ' should check Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        ''' <summary>
        ''' The server's LicenseXML from reply index 1; like Result, it throws if the call failed or
        ''' was cancelled.
        ''' </summary>
        Public ReadOnly Property LicenseXML() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for CheckValidCustomerAndSerialAsync; only the Boolean at reply index 0 is
    ''' exposed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckValidCustomerAndSerialCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Reading Result after an error or cancellation throws instead of returning False,
                ' so a failed call cannot be mistaken for a negative answer.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for CheckLicenseIsValidAsync, exposing the server's string reply from index
    ''' 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckLicenseIsValidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for ActivateTrialAsync, exposing the Boolean result and the LicenseXML
    ''' returned by the server, just like the blocking ActivateTrial.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ActivateTrialCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        ''' <summary>
        ''' Index 1 holds the license text returned by the server, since the async overload has no
        ''' ByRef parameter to receive it.
        ''' </summary>
        Public ReadOnly Property LicenseXML() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for CheckConnectionAsync. A failed connection shows up as Error being set,
    ''' and Result then throws, rather than as a False result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckConnectionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetPartnerListAsync, exposing the DataTable at reply index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPartnerListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetCountryListAsync, exposing the DataTable at reply index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCountryListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for UpdateLicenseCompleted; sender is the proxy that raised the event.
    ''' Each delegate below pairs one Completed event with its own event-args class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub UpdateLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateLicenseCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub CheckValidCustomerAndSerialCompletedEventHandler(ByVal sender As Object, ByVal e As CheckValidCustomerAndSerialCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub CheckLicenseIsValidCompletedEventHandler(ByVal sender As Object, ByVal e As CheckLicenseIsValidCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub ActivateTrialCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateTrialCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub CheckConnectionCompletedEventHandler(ByVal sender As Object, ByVal e As CheckConnectionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub GetPartnerListCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartnerListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub GetCountryListCompletedEventHandler(ByVal sender As Object, ByVal e As GetCountryListCompletedEventArgs)
    
End Namespace
