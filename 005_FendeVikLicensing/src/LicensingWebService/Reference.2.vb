' Declares three delegate types in the standard event-handler shape, a sender plus a typed
' arguments object, one for the completion of each asynchronous web service operation.
Option Strict Off
Option Explicit On


Namespace LicensingWebService
    
    ''' <summary>
    ''' The sender arrives as Object, so a handler must cast it to reach the object that raised the
    ''' event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub GetCountryListCompletedEventHandler(ByVal sender As Object, ByVal e As GetCountryListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub GetPartnerListCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartnerListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub UpdateLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateLicenseCompletedEventArgs)
    
End Namespace
