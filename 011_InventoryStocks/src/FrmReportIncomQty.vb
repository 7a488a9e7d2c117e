''' <summary>
''' The "Report Incom Qty" screen (main menu item FrmReportIncomQty), opened from the main menu.
''' </summary>
Public Class FrmReportIncomQty
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportIncomQty"
        Me.Text = "Report Incom Qty"
    End Sub
End Class
