Option Strict On
Option Explicit On

Namespace My.Resources
    ''' <summary>
    ''' The part's resources (Resources.resx). Images are kept there as base64 PNG text, so the
    ''' build needs no binary resource serialization; each property turns its text into a Bitmap.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PointOfSales.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Private Function GetImage(Name As String) As System.Drawing.Bitmap
            Dim Data As String = ResourceManager.GetString(Name, resourceCulture)
            Using Stream As New Global.System.IO.MemoryStream(Convert.FromBase64String(Data)), Image As New System.Drawing.Bitmap(Stream)
                Return New System.Drawing.Bitmap(Image)
            End Using
        End Function

        ''' <summary>The image Actions_bookmark_icon (a blank placeholder).</summary>
        Friend ReadOnly Property Actions_bookmark_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("Actions_bookmark_icon")
            End Get
        End Property

        ''' <summary>The image Arrows_Sync_icon__1_ (a blank placeholder).</summary>
        Friend ReadOnly Property Arrows_Sync_icon__1_() As System.Drawing.Bitmap
            Get
                Return GetImage("Arrows_Sync_icon__1_")
            End Get
        End Property

        ''' <summary>The image Badge_tick (a blank placeholder).</summary>
        Friend ReadOnly Property Badge_tick() As System.Drawing.Bitmap
            Get
                Return GetImage("Badge_tick")
            End Get
        End Property

        ''' <summary>The image Barcode_icon (a blank placeholder).</summary>
        Friend ReadOnly Property Barcode_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("Barcode_icon")
            End Get
        End Property

        ''' <summary>The image Exit_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property Exit_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("Exit_32x32")
            End Get
        End Property

        ''' <summary>The image Gift_icon (a blank placeholder).</summary>
        Friend ReadOnly Property Gift_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("Gift_icon")
            End Get
        End Property

        ''' <summary>The image Glyphish_Glyphish_104_index_cards (a blank placeholder).</summary>
        Friend ReadOnly Property Glyphish_Glyphish_104_index_cards() As System.Drawing.Bitmap
            Get
                Return GetImage("Glyphish_Glyphish_104_index_cards")
            End Get
        End Property

        ''' <summary>The image Glyphish_Glyphish_32_iphone (a blank placeholder).</summary>
        Friend ReadOnly Property Glyphish_Glyphish_32_iphone() As System.Drawing.Bitmap
            Get
                Return GetImage("Glyphish_Glyphish_32_iphone")
            End Get
        End Property

        ''' <summary>The image LogoIn (a blank placeholder).</summary>
        Friend ReadOnly Property LogoIn() As System.Drawing.Bitmap
            Get
                Return GetImage("LogoIn")
            End Get
        End Property

        ''' <summary>The image SMS_Message_icon (a blank placeholder).</summary>
        Friend ReadOnly Property SMS_Message_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("SMS_Message_icon")
            End Get
        End Property

        ''' <summary>The image Stool_icon (a blank placeholder).</summary>
        Friend ReadOnly Property Stool_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("Stool_icon")
            End Get
        End Property

        ''' <summary>The image Truck_icon (a blank placeholder).</summary>
        Friend ReadOnly Property Truck_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("Truck_icon")
            End Get
        End Property

        ''' <summary>The image ZKZg (a blank placeholder).</summary>
        Friend ReadOnly Property ZKZg() As System.Drawing.Bitmap
            Get
                Return GetImage("ZKZg")
            End Get
        End Property

        ''' <summary>The image _0006_Cross_icon (a blank placeholder).</summary>
        Friend ReadOnly Property _0006_Cross_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("_0006_Cross_icon")
            End Get
        End Property

        ''' <summary>The image _0008_Minus_icon (a blank placeholder).</summary>
        Friend ReadOnly Property _0008_Minus_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("_0008_Minus_icon")
            End Get
        End Property

        ''' <summary>The image _14_Delete_icon (a blank placeholder).</summary>
        Friend ReadOnly Property _14_Delete_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("_14_Delete_icon")
            End Get
        End Property

        ''' <summary>The image _15_Tick_icon (a blank placeholder).</summary>
        Friend ReadOnly Property _15_Tick_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("_15_Tick_icon")
            End Get
        End Property

        ''' <summary>The image add_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property add_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("add_32x32")
            End Get
        End Property

        ''' <summary>The image arrow_down_32 (a blank placeholder).</summary>
        Friend ReadOnly Property arrow_down_32() As System.Drawing.Bitmap
            Get
                Return GetImage("arrow_down_32")
            End Get
        End Property

        ''' <summary>The image arrow_down_icon (a blank placeholder).</summary>
        Friend ReadOnly Property arrow_down_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("arrow_down_icon")
            End Get
        End Property

        ''' <summary>The image arrow_up_icon (a blank placeholder).</summary>
        Friend ReadOnly Property arrow_up_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("arrow_up_icon")
            End Get
        End Property

        ''' <summary>The image barcode (a blank placeholder).</summary>
        Friend ReadOnly Property barcode() As System.Drawing.Bitmap
            Get
                Return GetImage("barcode")
            End Get
        End Property

        ''' <summary>The image cash_icon (a blank placeholder).</summary>
        Friend ReadOnly Property cash_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("cash_icon")
            End Get
        End Property

        ''' <summary>The image coupon_icon (a blank placeholder).</summary>
        Friend ReadOnly Property coupon_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("coupon_icon")
            End Get
        End Property

        ''' <summary>The image delete_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property delete_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("delete_32x32")
            End Get
        End Property

        ''' <summary>The image document_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property document_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("document_32x32")
            End Get
        End Property

        ''' <summary>The image down_32 (a blank placeholder).</summary>
        Friend ReadOnly Property down_32() As System.Drawing.Bitmap
            Get
                Return GetImage("down_32")
            End Get
        End Property

        ''' <summary>The image edit_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property edit_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("edit_32x32")
            End Get
        End Property

        ''' <summary>The image error_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property error_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("error_32x32")
            End Get
        End Property

        ''' <summary>The image gift_ico55n (a blank placeholder).</summary>
        Friend ReadOnly Property gift_ico55n() As System.Drawing.Bitmap
            Get
                Return GetImage("gift_ico55n")
            End Get
        End Property

        ''' <summary>The image iconssearch (a blank placeholder).</summary>
        Friend ReadOnly Property iconssearch() As System.Drawing.Bitmap
            Get
                Return GetImage("iconssearch")
            End Get
        End Property

        ''' <summary>The image key (a blank placeholder).</summary>
        Friend ReadOnly Property key() As System.Drawing.Bitmap
            Get
                Return GetImage("key")
            End Get
        End Property

        ''' <summary>The image lens_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property lens_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("lens_32x32")
            End Get
        End Property

        ''' <summary>The image lock_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property lock_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("lock_32x32")
            End Get
        End Property

        ''' <summary>The image menu (a blank placeholder).</summary>
        Friend ReadOnly Property menu() As System.Drawing.Bitmap
            Get
                Return GetImage("menu")
            End Get
        End Property

        ''' <summary>The image notebook_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property notebook_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("notebook_32x32")
            End Get
        End Property

        ''' <summary>The image payment_card_icon (a blank placeholder).</summary>
        Friend ReadOnly Property payment_card_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("payment_card_icon")
            End Get
        End Property

        ''' <summary>The image personal_information_icon (a blank placeholder).</summary>
        Friend ReadOnly Property personal_information_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("personal_information_icon")
            End Get
        End Property

        ''' <summary>The image plus_16 (a blank placeholder).</summary>
        Friend ReadOnly Property plus_16() As System.Drawing.Bitmap
            Get
                Return GetImage("plus_16")
            End Get
        End Property

        ''' <summary>The image prin233t_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property prin233t_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("prin233t_32x32")
            End Get
        End Property

        ''' <summary>The image print_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property print_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("print_32x32")
            End Get
        End Property

        ''' <summary>The image printer_icon (a blank placeholder).</summary>
        Friend ReadOnly Property printer_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("printer_icon")
            End Get
        End Property

        ''' <summary>The image props (a blank placeholder).</summary>
        Friend ReadOnly Property props() As System.Drawing.Bitmap
            Get
                Return GetImage("props")
            End Get
        End Property

        ''' <summary>The image refresh_icon (a blank placeholder).</summary>
        Friend ReadOnly Property refresh_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("refresh_icon")
            End Get
        End Property

        ''' <summary>The image save_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property save_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("save_32x32")
            End Get
        End Property

        ''' <summary>The image scissors_icon (a blank placeholder).</summary>
        Friend ReadOnly Property scissors_icon() As System.Drawing.Bitmap
            Get
                Return GetImage("scissors_icon")
            End Get
        End Property

        ''' <summary>The image sms_search_icon1 (a blank placeholder).</summary>
        Friend ReadOnly Property sms_search_icon1() As System.Drawing.Bitmap
            Get
                Return GetImage("sms_search_icon1")
            End Get
        End Property

        ''' <summary>The image trackback_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property trackback_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("trackback_32x32")
            End Get
        End Property

        ''' <summary>The image undo_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property undo_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("undo_32x32")
            End Get
        End Property

        ''' <summary>The image unlock_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property unlock_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("unlock_32x32")
            End Get
        End Property
    End Module
End Namespace
