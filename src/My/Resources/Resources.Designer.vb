Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ElteZa.Resources", GetType(Resources).Assembly)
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
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _011() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("011", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _021() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("021", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _031() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("031", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _041() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("041", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _051() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("051", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _061() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("061", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _071() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("071", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _081() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("081", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _091() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("091", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _101() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("101", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _110() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("110", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _111() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("111", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _121() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("121", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _131() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("131", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _141() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("141", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _151() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("151", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _161() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("161", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _171() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("171", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _181() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("181", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _191() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("191", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _201() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("201", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _211() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("211", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _221() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("221", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _231() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("231", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _241() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("241", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _251() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("251", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _261() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("261", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _271() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("271", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _281() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("281", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _29() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("29", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _31() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("31", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _41() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("41", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _51() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("51", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _61() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("61", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _71() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("71", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _81() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("81", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property _91() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("91", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property chimeup() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("chimeup", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property default_ring() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("default_ring", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property defaultring1() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("defaultring1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hsw() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hsw", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property ringback() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("ringback", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized variant of a System.IO.UnmanagedMemoryStream class similar to RIFF data.
        '''</summary>
        Friend ReadOnly Property silent1() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("silent1", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
