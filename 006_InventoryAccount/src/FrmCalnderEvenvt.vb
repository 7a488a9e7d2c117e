''' <summary>
''' The screen MainMDI's menu item FrmCalnderEvenvt opens (a plain form).
''' </summary>
Public Class FrmCalnderEvenvt
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmCalnderEvenvt"
        Text = "FrmCalnderEvenvt"
    End Sub
End Class
