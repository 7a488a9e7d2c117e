''' <summary>
''' The "Report Purchase Exp Total" screen (main menu item FrmReportPurchaseExpTotal), opened from the main menu.
''' </summary>
Public Class FrmReportPurchaseExpTotal
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportPurchaseExpTotal"
        Me.Text = "Report Purchase Exp Total"
    End Sub
End Class
