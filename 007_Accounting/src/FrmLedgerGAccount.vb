''' <summary>
''' The "Ledger G Account" screen (main menu item FrmLedgerGAccount), opened from the main menu.
''' </summary>
Public Class FrmLedgerGAccount
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmLedgerGAccount"
        Me.Text = "Ledger G Account"
    End Sub
End Class
