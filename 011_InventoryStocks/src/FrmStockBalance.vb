''' <summary>
''' The "Stock Balance" screen (main menu item FrmStockBalance), opened from the main menu.
''' </summary>
Public Class FrmStockBalance
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmStockBalance"
        Me.Text = "Stock Balance"
    End Sub
End Class
