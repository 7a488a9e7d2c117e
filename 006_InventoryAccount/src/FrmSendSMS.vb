''' <summary>
''' The screen MainMDI's menu item FrmSendSMS opens (a plain form).
''' </summary>
Public Class FrmSendSMS
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmSendSMS"
        Text = "FrmSendSMS"
    End Sub
End Class
