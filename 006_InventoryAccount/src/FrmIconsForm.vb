''' <summary>
''' The screen MainMDI's menu item FrmIconsForm opens (a plain form).
''' </summary>
Public Class FrmIconsForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmIconsForm"
        Text = "FrmIconsForm"
    End Sub
End Class
