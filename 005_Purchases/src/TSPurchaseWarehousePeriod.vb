''' <summary>
''' The "Purchase Warehouse Period" screen (main menu item TSPurchaseWarehousePeriod), opened from the main menu.
''' </summary>
Public Class TSPurchaseWarehousePeriod
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSPurchaseWarehousePeriod"
        Me.Text = "Purchase Warehouse Period"
    End Sub
End Class
