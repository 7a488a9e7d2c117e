Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The images the Classes controls name: each one is a blank placeholder.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Public Module Resources

        Public ReadOnly Property props() As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(16, 16)
            End Get
        End Property

    End Module
End Namespace
