''' <summary>
''' The quotations (document type 8) of the period, opened from the main menu (Report Quotation) and by the quotation
''' screen's Find: one row a quotation with its customer and net; a double-click opens it in the quotation screen.
''' </summary>
Public Class FrmReportOfQuotation
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmReportOfQuotation"
        Text = "Report Quotation"
        TotalColumns = {"NetInv"}
        AddHandler DGV.CellDoubleClick, AddressOf DGV_CellDoubleClick
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select InvoiceID,DateGr,PCName,NetInv,Note from ViewAllInvoice where FrmValue=8 and BranchID=@BranchID and DateGr between @From and @To Order By InvoiceID"
    End Function

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim F As New FrmQuotations
        F.GetTypeAddj("", DGV.Rows(e.RowIndex).Cells("InvoiceID").Value.ToString)
        F.MdiParent = Me.MdiParent
        F.Show()
    End Sub
End Class
