''' <summary>
''' The screen MainMDI's menu item FrmSettingSyn opens (a plain form).
''' </summary>
Public Class FrmSettingSyn
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmSettingSyn"
        Text = "FrmSettingSyn"
    End Sub
End Class
