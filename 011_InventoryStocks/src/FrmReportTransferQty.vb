''' <summary>
''' The "Report Transfer Qty" screen (main menu item FrmReportTransferQty), opened from the main menu.
''' </summary>
Public Class FrmReportTransferQty
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportTransferQty"
        Me.Text = "Report Transfer Qty"
    End Sub
End Class
