''' <summary>
''' The "Ledger D Account" screen (main menu item FrmLedgerDAccount), opened from the main menu.
''' </summary>
Public Class FrmLedgerDAccount
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmLedgerDAccount"
        Me.Text = "Ledger D Account"
    End Sub
End Class
