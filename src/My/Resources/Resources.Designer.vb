Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SeaBattlesNet.Resources", GetType(Resources).Assembly)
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
            Set
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property dead() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dead", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.IO.UnmanagedMemoryStream.
        '</summary>
        Friend ReadOnly Property DelShip() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("DelShip", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.IO.UnmanagedMemoryStream.
        '</summary>
        Friend ReadOnly Property ErrorSound() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("ErrorSound", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.IO.UnmanagedMemoryStream.
        '</summary>
        Friend ReadOnly Property Explode() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Explode", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.IO.UnmanagedMemoryStream.
        '</summary>
        Friend ReadOnly Property Lose() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Lose", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property mimo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mimo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property none() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("none", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.IO.UnmanagedMemoryStream.
        '</summary>
        Friend ReadOnly Property SetShip() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SetShip", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property ship() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ship", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property superDead() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("superDead", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Texture1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Texture1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.IO.UnmanagedMemoryStream.
        '</summary>
        Friend ReadOnly Property ThrowAway() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("ThrowAway", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.IO.UnmanagedMemoryStream.
        '</summary>
        Friend ReadOnly Property Win() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Win", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
