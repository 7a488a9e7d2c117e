''' <summary>
''' The "Report Return Purchases" screen (main menu item FrmReportReturnPurchases), opened from the main menu.
''' </summary>
Public Class FrmReportReturnPurchases
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportReturnPurchases"
        Me.Text = "Report Return Purchases"
    End Sub
End Class
