''' <summary>
''' The monthly profit of items report, opened from the main menu.
''' </summary>
Public Class FrmMovementsSalesInvoiceProfit
    Inherits Form

    Public Sub New()
        Name = "FrmMovementsSalesInvoiceProfit"
    End Sub
End Class
