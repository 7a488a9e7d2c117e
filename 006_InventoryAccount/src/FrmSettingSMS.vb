''' <summary>
''' The screen MainMDI's menu item FrmSettingSMS opens (a plain form).
''' </summary>
Public Class FrmSettingSMS
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmSettingSMS"
        Text = "FrmSettingSMS"
    End Sub
End Class
