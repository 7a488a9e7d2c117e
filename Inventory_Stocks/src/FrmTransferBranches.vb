''' <summary>
''' Stock transferred to another branch; GetOrderID opens it on the lines of a purchase invoice to transfer (AllInvoices.FrmValue 5), opened on a document by GetTypeAddj.
''' </summary>
Public Class FrmTransferBranches
    Inherits FrmStockDocument

    Public Sub New()
        MyBase.New()
        Name = "FrmTransferBranches"
        Text = "FrmTransferBranches"
        FrmValueNo = "5"
    End Sub
End Class
