''' <summary>
''' The "Report Purchase Due" screen (main menu item FrmReportPurchaseDue), opened from the main menu.
''' </summary>
Public Class FrmReportPurchaseDue
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportPurchaseDue"
        Me.Text = "Report Purchase Due"
    End Sub
End Class
