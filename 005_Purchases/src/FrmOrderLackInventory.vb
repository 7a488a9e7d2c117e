''' <summary>
''' The "Order Lack Inventory" screen (main menu item FrmOrderLackInventory), opened from the main menu.
''' </summary>
Public Class FrmOrderLackInventory
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmOrderLackInventory"
        Me.Text = "Order Lack Inventory"
    End Sub
End Class
