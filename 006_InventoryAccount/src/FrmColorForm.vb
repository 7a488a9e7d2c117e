''' <summary>
''' The screen MainMDI's menu item FrmColorForm opens (a plain form).
''' </summary>
Public Class FrmColorForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmColorForm"
        Text = "FrmColorForm"
    End Sub
End Class
