''' <summary>
''' The "Report Pro Cu Items" screen (main menu item FrmReportProCuItems), opened from the main menu.
''' </summary>
Public Class FrmReportProCuItems
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportProCuItems"
        Me.Text = "Report Pro Cu Items"
    End Sub
End Class
