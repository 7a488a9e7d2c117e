Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The images the FilesManager screens name: each is the picture of that name in Resources.resx, or a
    '''  blank placeholder when it holds none.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("FilesManager.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Private Function Image(ByVal name As String) As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(name, resourceCulture)
            If obj Is Nothing Then Return New System.Drawing.Bitmap(32, 32)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        Public ReadOnly Property Badge_tick() As System.Drawing.Bitmap
            Get
                Return Image("Badge_tick")
            End Get
        End Property

        Public ReadOnly Property Badge_tick1() As System.Drawing.Bitmap
            Get
                Return Image("Badge_tick1")
            End Get
        End Property

        Public ReadOnly Property Exit_32x32() As System.Drawing.Bitmap
            Get
                Return Image("Exit_32x32")
            End Get
        End Property

        Public ReadOnly Property Eye_icon() As System.Drawing.Bitmap
            Get
                Return Image("Eye_icon")
            End Get
        End Property

        Public ReadOnly Property Fingerprint_2_icon() As System.Drawing.Bitmap
            Get
                Return Image("Fingerprint_2_icon")
            End Get
        End Property

        Public ReadOnly Property _119498475589498995button_red_benji_park_01_svg_thumb() As System.Drawing.Bitmap
            Get
                Return Image("119498475589498995button_red_benji_park_01_svg_thumb")
            End Get
        End Property

        Public ReadOnly Property _1194984775760075334button_green_benji_park_01_svg_thumb() As System.Drawing.Bitmap
            Get
                Return Image("1194984775760075334button_green_benji_park_01_svg_thumb")
            End Get
        End Property

        Public ReadOnly Property add_32x32() As System.Drawing.Bitmap
            Get
                Return Image("add_32x32")
            End Get
        End Property

        Public ReadOnly Property delete_32x32() As System.Drawing.Bitmap
            Get
                Return Image("delete_32x32")
            End Get
        End Property

        Public ReadOnly Property edit_32x32() As System.Drawing.Bitmap
            Get
                Return Image("edit_32x32")
            End Get
        End Property

        Public ReadOnly Property folder_icon() As System.Drawing.Bitmap
            Get
                Return Image("folder_icon")
            End Get
        End Property

        Public ReadOnly Property lens_32x32() As System.Drawing.Bitmap
            Get
                Return Image("lens_32x32")
            End Get
        End Property

        Public ReadOnly Property loading31() As System.Drawing.Bitmap
            Get
                Return Image("loading31")
            End Get
        End Property

        Public ReadOnly Property monitor_icon() As System.Drawing.Bitmap
            Get
                Return Image("monitor_icon")
            End Get
        End Property

        Public ReadOnly Property print_32x32() As System.Drawing.Bitmap
            Get
                Return Image("print_32x32")
            End Get
        End Property

        Public ReadOnly Property save_32x32() As System.Drawing.Bitmap
            Get
                Return Image("save_32x32")
            End Get
        End Property

        Public ReadOnly Property undo_32x32() As System.Drawing.Bitmap
            Get
                Return Image("undo_32x32")
            End Get
        End Property

    End Module
End Namespace
