''' <summary>
''' The screen MainMDI's menu item FrmActiveSystem opens (a plain form).
''' </summary>
Public Class FrmActiveSystem
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmActiveSystem"
        Text = "FrmActiveSystem"
    End Sub
End Class
