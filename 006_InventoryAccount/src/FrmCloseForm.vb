''' <summary>
''' The screen MainMDI's menu item FrmCloseForm opens (a plain form).
''' </summary>
Public Class FrmCloseForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmCloseForm"
        Text = "FrmCloseForm"
    End Sub
End Class
