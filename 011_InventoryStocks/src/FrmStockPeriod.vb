''' <summary>
''' The "Stock Period" screen (main menu item FrmStockPeriod), opened from the main menu.
''' </summary>
Public Class FrmStockPeriod
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmStockPeriod"
        Me.Text = "Stock Period"
    End Sub
End Class
