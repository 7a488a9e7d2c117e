''' <summary>
''' The "Report Job Order" screen (main menu item FrmReportJobOrder), opened from the main menu.
''' </summary>
Public Class FrmReportJobOrder
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportJobOrder"
        Me.Text = "Report Job Order"
    End Sub
End Class
