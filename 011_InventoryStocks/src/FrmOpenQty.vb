''' <summary>
''' The "Open Qty" screen (main menu item FrmOpenQty), opened from the main menu.
''' </summary>
Public Class FrmOpenQty
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmOpenQty"
        Me.Text = "Open Qty"
    End Sub
End Class
