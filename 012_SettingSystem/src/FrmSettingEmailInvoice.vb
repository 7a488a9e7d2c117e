''' <summary>
''' The "Setting Email Invoice" screen (main menu item FrmSettingEmailInvoice), opened from the main menu.
''' </summary>
Public Class FrmSettingEmailInvoice
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmSettingEmailInvoice"
        Me.Text = "Setting Email Invoice"
    End Sub
End Class
