''' <summary>
''' The "Report Order Pur" screen (main menu item FrmReportOrderPur), opened from the main menu.
''' </summary>
Public Class FrmReportOrderPur
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOrderPur"
        Me.Text = "Report Order Pur"
    End Sub
End Class
