''' <summary>
''' The "Report Job Order Qty" screen (main menu item FrmReportJobOrderQty), opened from the main menu.
''' </summary>
Public Class FrmReportJobOrderQty
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportJobOrderQty"
        Me.Text = "Report Job Order Qty"
    End Sub
End Class
