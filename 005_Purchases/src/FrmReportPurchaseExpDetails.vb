''' <summary>
''' The "Report Purchase Exp Details" screen (main menu item FrmReportPurchaseExpDetails), opened from the main menu.
''' </summary>
Public Class FrmReportPurchaseExpDetails
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportPurchaseExpDetails"
        Me.Text = "Report Purchase Exp Details"
    End Sub
End Class
