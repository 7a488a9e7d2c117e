''' <summary>
''' Stock adjustments adding to stock (main menu Inventory → Edit Add Qty): FrmEditAdjustment on its first kind
''' (AllInvoices.FrmValue 1), in a window of its own name.
''' </summary>
Public Class FrmEditAddQty
    Inherits FrmEditAdjustment

    Public Sub New()
        MyBase.New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmEditAddQty"
        Me.Text = "Stock adjustment (add)"
        GetTypeAddj(0, "")
    End Sub
End Class
