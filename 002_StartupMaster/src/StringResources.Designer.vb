Option Strict On
Option Explicit On


<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module StringResources

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                resourceMan = New Global.System.Resources.ResourceManager("StartupMaster.StringResources", GetType(StringResources).Assembly)
            End If
            Return resourceMan
        End Get
    End Property

    ''' <summary>The action button's image before an entry is selected.</summary>
    Friend ReadOnly Property ButtonImage() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("ButtonImage", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>The entry icon when the shell has none.</summary>
    Friend ReadOnly Property DefaultIcon() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("DefaultIcon", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>The action button's image while it disables.</summary>
    Friend ReadOnly Property DisableImage() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("DisableImage", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>The action button's image while it enables.</summary>
    Friend ReadOnly Property EnableImage() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("EnableImage", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>The scan note's image for a clean file.</summary>
    Friend ReadOnly Property OkImage() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("OkImage", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>The scan note's image for a listed file.</summary>
    Friend ReadOnly Property WarningImage() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("WarningImage", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>The action button's image while the list is empty.</summary>
    Friend ReadOnly Property Registry_24x24() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("Registry_24x24", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

End Module
