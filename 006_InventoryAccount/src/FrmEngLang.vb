''' <summary>
''' The screen MainMDI's menu item FrmEngLang opens (a plain form).
''' </summary>
Public Class FrmEngLang
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmEngLang"
        Text = "FrmEngLang"
    End Sub
End Class
