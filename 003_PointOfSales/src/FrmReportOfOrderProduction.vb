''' <summary>
''' The search list of production orders, opened by the production order screen's Find.
''' </summary>
Public Class FrmReportOfOrderProduction
    Inherits Form

    Public Sub New()
        Name = "FrmReportOfOrderProduction"
    End Sub
End Class
