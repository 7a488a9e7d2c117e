''' <summary>
''' The "Report Stock Total" screen (main menu item FrmReportStockTotal), opened from the main menu.
''' </summary>
Public Class FrmReportStockTotal
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportStockTotal"
        Me.Text = "Report Stock Total"
    End Sub
End Class
