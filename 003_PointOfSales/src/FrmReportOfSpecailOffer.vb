''' <summary>
''' The search list of special offers, opened by the special offers screen's Find.
''' </summary>
Public Class FrmReportOfSpecailOffer
    Inherits Form

    Public Sub New()
        Name = "FrmReportOfSpecailOffer"
    End Sub
End Class
