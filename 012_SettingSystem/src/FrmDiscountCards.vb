''' <summary>
''' The "Discount Cards" screen (main menu item FrmDiscountCards), opened from the main menu.
''' </summary>
Public Class FrmDiscountCards
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmDiscountCards"
        Me.Text = "Discount Cards"
    End Sub
End Class
