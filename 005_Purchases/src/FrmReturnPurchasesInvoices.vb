''' <summary>
''' Purchase returns (AllInvoices.FrmValue 13), opened on a document by GetTypeAddj.
''' </summary>
Public Class FrmReturnPurchasesInvoices
    Inherits Inventory_Stocks.FrmStockDocument

    Public Sub New()
        FrmValueNo = "13"
        Name = "FrmReturnPurchasesInvoices"
    End Sub
End Class
