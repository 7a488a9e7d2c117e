''' <summary>
''' The "Trading Account" screen (main menu item FrmTradingAccount), opened from the main menu.
''' </summary>
Public Class FrmTradingAccount
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmTradingAccount"
        Me.Text = "Trading Account"
    End Sub
End Class
