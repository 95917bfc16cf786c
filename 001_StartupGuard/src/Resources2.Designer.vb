Option Strict On
Option Explicit On

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module Resources2
    
    Private resourceMan As Global.System.Resources.ResourceManager
    
    Private resourceCulture As Global.System.Globalization.CultureInfo
    
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                resourceMan = New Global.System.Resources.ResourceManager("StartupGuard.Resources2", GetType(Resources2).Assembly)
            End If
            Return resourceMan
        End Get
    End Property
    
    ''' <summary>The tray icon while the guard is off.</summary>
    Friend ReadOnly Property er() As Global.System.Drawing.Icon
        Get
            Return CType(ResourceManager.GetObject("er", resourceCulture), Global.System.Drawing.Icon)
        End Get
    End Property
    
    ''' <summary>The tray icon while the guard is on.</summary>
    Friend ReadOnly Property aj() As Global.System.Drawing.Icon
        Get
            Return CType(ResourceManager.GetObject("aj", resourceCulture), Global.System.Drawing.Icon)
        End Get
    End Property
    
    ''' <summary>The sound of a guard switch.</summary>
    Friend ReadOnly Property eq() As Global.System.IO.UnmanagedMemoryStream
        Get
            Return ResourceManager.GetStream("eq", resourceCulture)
        End Get
    End Property
    
    ''' <summary>The alert sound of a notice window.</summary>
    Friend ReadOnly Property MessageSound() As Global.System.IO.UnmanagedMemoryStream
        Get
            Return ResourceManager.GetStream("MessageSound", resourceCulture)
        End Get
    End Property
End Module
