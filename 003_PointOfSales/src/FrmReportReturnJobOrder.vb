''' <summary>
''' The "Report Return Job Order" screen (main menu item FrmReportReturnJobOrder), opened from the main menu.
''' </summary>
Public Class FrmReportReturnJobOrder
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportReturnJobOrder"
        Me.Text = "Report Return Job Order"
    End Sub
End Class
