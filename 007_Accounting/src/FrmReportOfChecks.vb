''' <summary>
''' Cheques report, opened from the main menu.
''' </summary>
Public Class FrmReportOfChecks
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfChecks"
    End Sub
End Class
