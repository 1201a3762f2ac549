Option Strict On
Option Explicit On


<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module AppResources

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                resourceMan = New Global.System.Resources.ResourceManager("SwitchWatch.AppResources", GetType(AppResources).Assembly)
            End If
            Return resourceMan
        End Get
    End Property

    Friend ReadOnly Property pelrotro() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("pelrotro", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property rennotix_tools_16x16x32() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("rennotix_tools_16x16x32", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property rennotix_report_16x16x32() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("rennotix_report_16x16x32", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property rennotix_folder_16x16x32() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("rennotix_folder_16x16x32", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property rennotix_contact_16x16x32() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("rennotix_contact_16x16x32", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property rennotix_switch_16x16x32() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("rennotix_switch_16x16x32", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property rennotix_help_16x16x32() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("rennotix_help_16x16x32", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property rennotix_key_16x16x32() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("rennotix_key_16x16x32", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property rennotix_about_16x16x32() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("rennotix_about_16x16x32", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property header_transactions() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("header_transactions", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property _1305843536_Off1() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("_1305843536_Off1", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property close() As Global.System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("close", resourceCulture), Global.System.Drawing.Bitmap)
        End Get
    End Property

End Module
