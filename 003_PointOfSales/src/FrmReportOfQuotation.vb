''' <summary>
''' The search list of quotations, opened by the quotation screen's Find.
''' </summary>
Public Class FrmReportOfQuotation
    Inherits Form

    Public Sub New()
        Name = "FrmReportOfQuotation"
    End Sub
End Class
