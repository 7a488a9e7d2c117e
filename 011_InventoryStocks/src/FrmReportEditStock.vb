''' <summary>
''' The "Report Edit Stock" screen (main menu item FrmReportEditStock), opened from the main menu.
''' </summary>
Public Class FrmReportEditStock
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportEditStock"
        Me.Text = "Report Edit Stock"
    End Sub
End Class
