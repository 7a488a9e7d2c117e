''' <summary>
''' The search list of complex orders, opened by the complex order screen's Find.
''' </summary>
Public Class FrmReportComplexItem
    Inherits Form

    Public Sub New()
        Name = "FrmReportComplexItem"
    End Sub
End Class
