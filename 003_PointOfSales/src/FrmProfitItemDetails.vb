''' <summary>
''' The "Profit Item Details" screen (main menu item FrmProfitItemDetails), opened from the main menu.
''' </summary>
Public Class FrmProfitItemDetails
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmProfitItemDetails"
        Me.Text = "Profit Item Details"
    End Sub
End Class
