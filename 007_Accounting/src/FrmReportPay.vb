''' <summary>
''' The "Report Pay" screen (main menu item FrmReportPay), opened from the main menu.
''' </summary>
Public Class FrmReportPay
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportPay"
        Me.Text = "Report Pay"
    End Sub
End Class
