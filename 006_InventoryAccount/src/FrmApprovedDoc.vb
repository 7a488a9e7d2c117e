''' <summary>
''' The screen MainMDI's menu item FrmApprovedDoc opens (a plain form).
''' </summary>
Public Class FrmApprovedDoc
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmApprovedDoc"
        Text = "FrmApprovedDoc"
    End Sub
End Class
