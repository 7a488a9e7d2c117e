''' <summary>
''' The "Display Cashier" screen (main menu item FrmDisplayCashier), opened from the main menu.
''' </summary>
Public Class FrmDisplayCashier
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmDisplayCashier"
        Me.Text = "Display Cashier"
    End Sub
End Class
