''' <summary>
''' Stock count differences (AllInvoices.FrmValue 7), opened on a document by GetTypeAddj.
''' </summary>
Public Class FrmInventoryStocks
    Inherits FrmStockDocument

    Public Sub New()
        MyBase.New()
        Name = "FrmInventoryStocks"
        Text = "FrmInventoryStocks"
        FrmValueNo = "7"
    End Sub
End Class
