Option Strict On
Option Explicit On



<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module ImageResources
    
    Private resourceMan As Global.System.Resources.ResourceManager
    
    Private resourceCulture As Global.System.Globalization.CultureInfo
    
    '<summary>
    '  Returns the cached ResourceManager instance used by this class.
    '</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringHelpers.DecodeBase64Unicode("aQBQAG8AZABfAEMAbwBuAHQAcgBvAGwAcwAuAFIAZQBzAG8AdQByAGMAZQBzAA=="), GetType(ImageResources).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '<summary>
    '  Overrides the current thread's CurrentUICulture property for all
    '  resource lookups using this strongly typed resource class.
    '</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property ReadBitmapA() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringHelpers.DecodeBase64Unicode("YQB1AHMA"), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property
    
    Friend ReadOnly Property ReadBitmapB() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringHelpers.DecodeBase64Unicode("ZQBpAG4A"), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property
    
    Friend ReadOnly Property ReadBitmapC() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringHelpers.DecodeBase64Unicode("ZQBuAGQAZQA="), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property
    
    Friend ReadOnly Property ReadBitmapD() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringHelpers.DecodeBase64Unicode(""), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property
End Module
