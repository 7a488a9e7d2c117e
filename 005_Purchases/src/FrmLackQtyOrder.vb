''' <summary>
''' The "Lack Qty Order" screen (main menu item FrmLackQtyOrder), opened from the main menu.
''' </summary>
Public Class FrmLackQtyOrder
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmLackQtyOrder"
        Me.Text = "Lack Qty Order"
    End Sub
End Class
