''' <summary>
''' The special offers (document type 21) that start in the period, opened from the main menu (Report Sptiacl Offer)
''' and by the special offers screen's Find: one row an offer with its name (Note) and its days (DateGr to DateEnd); a
''' double-click opens it in the special offers screen.
''' </summary>
Public Class FrmReportOfSpecailOffer
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmReportOfSpecailOffer"
        Text = "Report Special Offer"
        AddHandler DGV.CellDoubleClick, AddressOf DGV_CellDoubleClick
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select InvoiceID,Note,DateGr,DateEnd from AllInvoices where FrmValue=21 and BranchID=@BranchID and DateGr between @From and @To Order By InvoiceID"
    End Function

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim F As New FrmSpecialOffers
        F.GetTypeAddj("", DGV.Rows(e.RowIndex).Cells("InvoiceID").Value.ToString)
        F.MdiParent = Me.MdiParent
        F.Show()
    End Sub
End Class
