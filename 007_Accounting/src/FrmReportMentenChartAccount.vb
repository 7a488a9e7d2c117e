''' <summary>
''' Maintenance of the chart of accounts, opened from the main menu.
''' </summary>
Public Class FrmReportMentenChartAccount
    Inherits System.Windows.Forms.Form

    ''' <summary>Which maintenance the menu asked for: "0" or "1".</summary>
    Public TyM As String = "0"

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportMentenChartAccount"
    End Sub
End Class
