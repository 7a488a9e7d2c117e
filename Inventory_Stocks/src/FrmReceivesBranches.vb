''' <summary>
''' Stock received from another branch (AllInvoices.FrmValue 6), opened on a document by GetTypeAddj.
''' </summary>
Public Class FrmReceivesBranches
    Inherits FrmStockDocument

    Public Sub New()
        MyBase.New()
        Name = "FrmReceivesBranches"
        Text = "FrmReceivesBranches"
        FrmValueNo = "6"
    End Sub
End Class
