''' <summary>
''' The "Close Orders" screen (main menu item FrmCloseOrders), opened from the main menu.
''' </summary>
Public Class FrmCloseOrders
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCloseOrders"
        Me.Text = "Close Orders"
    End Sub
End Class
