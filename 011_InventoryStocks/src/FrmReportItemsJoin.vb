''' <summary>
''' The "Report Items Join" screen (main menu item FrmReportItemsJoin), opened from the main menu.
''' </summary>
Public Class FrmReportItemsJoin
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportItemsJoin"
        Me.Text = "Report Items Join"
    End Sub
End Class
