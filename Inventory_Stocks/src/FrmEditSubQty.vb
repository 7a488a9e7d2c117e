''' <summary>
''' Stock adjustments taking from stock (main menu Inventory → Edit Sub Qty): FrmEditAdjustment on its second kind
''' (AllInvoices.FrmValue 2), in a window of its own name.
''' </summary>
Public Class FrmEditSubQty
    Inherits FrmEditAdjustment

    Public Sub New()
        MyBase.New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmEditSubQty"
        Me.Text = "Stock adjustment (subtract)"
        GetTypeAddj(1, "")
    End Sub
End Class
