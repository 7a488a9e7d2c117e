''' <summary>
''' Items issued to a salesman's stock, the outgoing twin of FrmSalemanIncomingStocks (AllInvoices.FrmValue 3), opened on a document by GetTypeAddj.
''' </summary>
Public Class FrmSalemanOutStocks
    Inherits FrmStockDocument

    Public Sub New()
        MyBase.New()
        Name = "FrmSalemanOutStocks"
        Text = "FrmSalemanOutStocks"
        FrmValueNo = "3"
    End Sub
End Class
