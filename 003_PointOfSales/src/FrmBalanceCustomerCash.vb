''' <summary>
''' The "Balance Customer Cash" screen (main menu item FrmBalanceCustomerCash), opened from the main menu.
''' </summary>
Public Class FrmBalanceCustomerCash
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmBalanceCustomerCash"
        Me.Text = "Balance Customer Cash"
    End Sub
End Class
