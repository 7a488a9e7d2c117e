Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The images the Purchases screens name. The original pictures are not in the files, so each
    '''  one is a blank placeholder.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Public Module Resources

        Private Function Image() As System.Drawing.Bitmap
            Return New System.Drawing.Bitmap(32, 32)
        End Function

        Public ReadOnly Property down_32() As System.Drawing.Bitmap
            Get
                Return Image()
            End Get
        End Property

        Public ReadOnly Property Exit_32x32() As System.Drawing.Bitmap
            Get
                Return Image()
            End Get
        End Property

        Public ReadOnly Property lens_32x32() As System.Drawing.Bitmap
            Get
                Return Image()
            End Get
        End Property

        Public ReadOnly Property print_32x32() As System.Drawing.Bitmap
            Get
                Return Image()
            End Get
        End Property
    End Module
End Namespace
