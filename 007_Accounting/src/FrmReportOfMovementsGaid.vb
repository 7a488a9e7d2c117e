''' <summary>
''' Journal entries report, opened from the main menu and from the search of FrmMovementsEntry.
''' </summary>
Public Class FrmReportOfMovementsGaid
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfMovementsGaid"
    End Sub
End Class
