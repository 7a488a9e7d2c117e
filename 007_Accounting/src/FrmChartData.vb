''' <summary>
''' Accounts chart report, opened from the main menu.
''' </summary>
Public Class FrmChartData
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmChartData"
    End Sub
End Class
