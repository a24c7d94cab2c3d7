Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("AlgoSong.Resources", GetType(Resources).Assembly)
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
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f01() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f01", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f02() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f02", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f03() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f03", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f04() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f04", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f05() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f05", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f06() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f06", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f07() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f07", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f08() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f08", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f09() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f09", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f10() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f10", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f11() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f11", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property f12() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("f12", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Gets access to a copy of the resource previously stored in an unmanaged
        '''      memory stream.
        '''</summary>
        Friend ReadOnly Property t01() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("t01", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
