''' <summary>
''' The "Report Receive Qty" screen (main menu item FrmReportReceiveQty), opened from the main menu.
''' </summary>
Public Class FrmReportReceiveQty
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportReceiveQty"
        Me.Text = "Report Receive Qty"
    End Sub
End Class
