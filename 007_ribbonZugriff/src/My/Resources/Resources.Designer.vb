Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ribbonZugriff.Resources", GetType(Resources).Assembly)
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
        
        Friend ReadOnly Property Image1() As System.Drawing.Bitmap
            Get
                ' The picture is kept as its file's bytes, which the build writes without serializing.
                Dim obj As Object = ResourceManager.GetObject("Image1", resourceCulture)
                Return New System.Drawing.Bitmap(New System.IO.MemoryStream(CType(obj, Byte())))
            End Get
        End Property
        
        Friend ReadOnly Property Image2() As System.Drawing.Bitmap
            Get
                ' The picture is kept as its file's bytes, which the build writes without serializing.
                Dim obj As Object = ResourceManager.GetObject("Image2", resourceCulture)
                Return New System.Drawing.Bitmap(New System.IO.MemoryStream(CType(obj, Byte())))
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string similar to &lt;?xml version=&quot;1.0&quot; encoding=&quot;UTF-8&quot;?&gt;....
        '</summary>
        Friend ReadOnly Property RibbonXML() As String
            Get
                Return ResourceManager.GetString("RibbonXML", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
