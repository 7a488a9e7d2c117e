''' <summary>
''' The delivery (receipt of production) report; the production order screen fills the first production number.
''' </summary>
Public Class FrmReportOfReciveProduction
    Inherits Form
    Friend WithEvents TxtFromPNo As TextBox

    Public Sub New()
        Name = "FrmReportOfReciveProduction"
        TxtFromPNo = New TextBox With {.Name = "TxtFromPNo", .Left = 12, .Top = 12, .Width = 120}
        Controls.Add(TxtFromPNo)
    End Sub
End Class
