''' <summary>
''' Stock received back from a salesman (AllInvoices.FrmValue 3, posted as ClsPostingAcc posts kind 3: the
''' warehouse against the salesman's account), the incoming twin of FrmSalemanIncomingStocks' issue (FrmValue 4),
''' opened on a document by GetTypeAddj.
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
