Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FendeVik.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property _1404119979_270028() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404119979_270028", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1404119989_281621() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404119989_281621", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1404119996_117662() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404119996_117662", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1404120013_257226() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404120013_257226", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1404120022_268642() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404120022_268642", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1404120025_146794() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404120025_146794", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1404120028_220833() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404120028_220833", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1404120028_257509() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404120028_257509", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1404120029_200293() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404120029_200293", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1404120031_257508() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404120031_257508", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1404126069_255874() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404126069_255874", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1404126076_265361() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1404126076_265361", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
