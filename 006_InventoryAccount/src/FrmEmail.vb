''' <summary>
''' The screen MainMDI's menu item FrmEmail opens (a plain form).
''' </summary>
Public Class FrmEmail
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmEmail"
        Text = "FrmEmail"
    End Sub
End Class
