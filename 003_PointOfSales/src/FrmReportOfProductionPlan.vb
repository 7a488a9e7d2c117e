''' <summary>
''' The search list of production plans, opened by the production plan screen's Find.
''' </summary>
Public Class FrmReportOfProductionPlan
    Inherits Form

    Public Sub New()
        Name = "FrmReportOfProductionPlan"
    End Sub
End Class
