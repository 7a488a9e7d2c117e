''' <summary>
''' Purchase returns (AllInvoices.FrmValue 13), opened on a document by GetTypeAddj: a new one takes the purchase
''' invoice chosen under "From document" (its supplier, payment and fund, and what is left to return of its
''' lines), takes the quantities out of the stock and is posted as ClsPostingAcc posts kind 13 (roles 6 and 7).
''' </summary>
Public Class FrmReturnPurchasesInvoices
    Inherits Inventory_Stocks.FrmStockDocument

    Public Sub New()
        FrmValueNo = "13"
        Name = "FrmReturnPurchasesInvoices"
    End Sub
End Class
