''' <summary>
''' The "Report Stock Details" screen (main menu item FrmReportStockDetails), opened from the main menu.
''' </summary>
Public Class FrmReportStockDetails
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportStockDetails"
        Me.Text = "Report Stock Details"
    End Sub
End Class
