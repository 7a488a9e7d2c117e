''' <summary>
''' The search list of preparation orders, opened by the preparation order screen's Find.
''' </summary>
Public Class FrmReportOfPrearationOrder
    Inherits Form

    Public Sub New()
        Name = "FrmReportOfPrearationOrder"
    End Sub
End Class
