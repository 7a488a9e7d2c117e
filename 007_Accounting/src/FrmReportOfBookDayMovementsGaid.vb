''' <summary>
''' Day book of the journal entries, opened from the main menu.
''' </summary>
Public Class FrmReportOfBookDayMovementsGaid
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfBookDayMovementsGaid"
    End Sub
End Class
