Option Strict On
Option Explicit On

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("LorraVik.Resources", GetType(Resources).Assembly)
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
        
        Friend ReadOnly Property _4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property archive_delete_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("archive-delete-24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property archive_delete_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("archive-delete-48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property archive_make_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("archive-make-24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property archive_make_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("archive-make-48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property archive_restore_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("archive-restore-24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property archive_restore_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("archive-restore-48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property arrow_down_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow-down-red", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property arrow_up_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow-up-red", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property back() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("back", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Basket48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Basket48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property basket48glow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basket48glow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property blue_triangle_exclude() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue-triangle-exclude", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property category_icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("category-icon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cross_red24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cross-red24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property doc_plain_48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("doc-plain-48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property down_arrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("down-arrow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property folder48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property folder48_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder48-", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property folder48_cross() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder48-cross", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ftp24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ftp24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ftp24_connect_yellow_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ftp24-connect-yellow-up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ftp48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ftp48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ftp48_connect_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ftp48-connect-red", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ftp48_connect_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ftp48-connect-yellow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ftp48_connect_yellow_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ftp48-connect-yellow-up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property glass() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("glass", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property glass24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("glass24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property google_checkout() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("google_checkout", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property info_page() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("info-page", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property info_pages() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("info-pages", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property IsDialogBanner2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IsDialogBanner2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property LargeShop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LargeShop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property navpages() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("navpages", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newshop48_blank() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("newshop48-blank", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newshop48_blank_csv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("newshop48-blank-csv", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newshop48_delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("newshop48-delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newshop48_tick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("newshop48-tick", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property NewSplash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewSplash", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property product_page() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("product-page", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SF4Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SF4Logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SF4Splash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SF4Splash", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property shop_name() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("shop-name", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Pelradex() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pelradex", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pelradex_icon_orig_yellow48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pelradex_icon-orig-yellow48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Pelradex_splash2007() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pelradex_splash2007", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property splash_v2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("splash_v2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property splash_v2a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("splash_v2a", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property up_arrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("up-arrow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property WebDesign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WebDesign", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Window_Splash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Window_Splash", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property WinZip24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WinZip24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property WinZip36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WinZip36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property WinZip48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WinZip48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
