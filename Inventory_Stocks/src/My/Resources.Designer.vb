Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The images the Inventory_Stocks screens name: each is the picture of that name in Resources.resx, or a
    '''  blank placeholder when it holds none.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Inventory_Stocks.Resources", GetType(Resources).Assembly)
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

        Public ReadOnly Property Exit_32x32() As System.Drawing.Bitmap
            Get
                Return Image("Exit_32x32")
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

        Public ReadOnly Property down_32() As System.Drawing.Bitmap
            Get
                Return Image("down_32")
            End Get
        End Property

        Public ReadOnly Property edit_32x32() As System.Drawing.Bitmap
            Get
                Return Image("edit_32x32")
            End Get
        End Property

        Public ReadOnly Property error_32x32() As System.Drawing.Bitmap
            Get
                Return Image("error_32x32")
            End Get
        End Property

        Public ReadOnly Property iconssearch() As System.Drawing.Bitmap
            Get
                Return Image("iconssearch")
            End Get
        End Property

        Public ReadOnly Property lens_32x32() As System.Drawing.Bitmap
            Get
                Return Image("lens_32x32")
            End Get
        End Property

        Public ReadOnly Property notebook_32x32() As System.Drawing.Bitmap
            Get
                Return Image("notebook_32x32")
            End Get
        End Property

        Public ReadOnly Property prev_over() As System.Drawing.Bitmap
            Get
                Return Image("prev_over")
            End Get
        End Property

        Public ReadOnly Property print_32x32() As System.Drawing.Bitmap
            Get
                Return Image("print_32x32")
            End Get
        End Property

        Public ReadOnly Property refresh_icon() As System.Drawing.Bitmap
            Get
                Return Image("refresh_icon")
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
