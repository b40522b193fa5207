Option Strict On
Option Explicit On


<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"),  _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
Friend NotInheritable Class Settings
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As Settings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Settings()),Settings)
    
    Public Shared ReadOnly Property [Default]() As Settings
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
     Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:62484/ReportingAppWebService.asmx")>  _
    Public ReadOnly Property Reporting_Application_ReportingAppWebSVC_ReportingAppWebService() As String
        Get
            Return CType(Me("Reporting_Application_ReportingAppWebSVC_ReportingAppWebService"),String)
        End Get
    End Property
    
    <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
     Global.System.Configuration.DefaultSettingValueAttribute("https://webservice.vendor.example/LicensingSVC/Licensing.asmx")>  _
    Public ReadOnly Property FendeVik_Licensing_LicensingAPI_LicensingAPI() As String
        Get
            Return CType(Me("FendeVik_Licensing_LicensingAPI_LicensingAPI"),String)
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
    Public Property WindowState() As Global.System.Windows.Forms.FormWindowState
        Get
            Return CType(Me("WindowState"),Global.System.Windows.Forms.FormWindowState)
        End Get
        Set
            Me("WindowState") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("CenterScreen")>  _
    Public Property StartPosition() As Global.System.Windows.Forms.FormStartPosition
        Get
            Return CType(Me("StartPosition"),Global.System.Windows.Forms.FormStartPosition)
        End Get
        Set
            Me("StartPosition") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("http://vendor.example/webupdate/update.xml")>  _
    Public Property FendeVik_UpdateURL() As String
        Get
            Return CType(Me("FendeVik_UpdateURL"),String)
        End Get
        Set
            Me("FendeVik_UpdateURL") = value
        End Set
    End Property
End Class

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.FendeVik.Settings
            Get
                Return Global.FendeVik.Settings.Default
            End Get
        End Property
    End Module
End Namespace
