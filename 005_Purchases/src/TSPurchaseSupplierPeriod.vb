''' <summary>
''' The "Purchase Supplier Period" screen (main menu item TSPurchaseSupplierPeriod), opened from the main menu.
''' </summary>
Public Class TSPurchaseSupplierPeriod
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSPurchaseSupplierPeriod"
        Me.Text = "Purchase Supplier Period"
    End Sub
End Class
