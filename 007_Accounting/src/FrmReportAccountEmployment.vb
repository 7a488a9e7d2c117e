''' <summary>
''' Employee accounts report, opened from the main menu.
''' </summary>
Public Class FrmReportAccountEmployment
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportAccountEmployment"
    End Sub
End Class
