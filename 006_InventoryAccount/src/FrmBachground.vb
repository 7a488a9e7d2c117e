''' <summary>
''' The screen MainMDI's menu item FrmBachground opens (a plain form).
''' </summary>
Public Class FrmBachground
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmBachground"
        Text = "FrmBachground"
    End Sub
End Class
