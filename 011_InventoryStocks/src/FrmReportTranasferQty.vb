''' <summary>
''' The "Report Tranasfer Qty" screen (main menu item FrmReportTranasferQty), opened from the main menu.
''' </summary>
Public Class FrmReportTranasferQty
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportTranasferQty"
        Me.Text = "Report Tranasfer Qty"
    End Sub
End Class
