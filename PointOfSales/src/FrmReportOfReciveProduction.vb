''' <summary>
''' The receipts of production (document type 24) of the period, opened by the receipt screen's Find and by the
''' production order screen's delivery report, which fills TxtFromPNo with its order's number: then only that order's
''' receipts (ReturnInvoiceID) are listed. One row a receipt with the quantity received (its lines of ProductItem '0')
''' and its cost; a double-click opens it in the receipt screen.
''' </summary>
Public Class FrmReportOfReciveProduction
    Inherits FrmReportBase
    Friend WithEvents TxtFromPNo As New TextBox

    Public Sub New()
        Name = "FrmReportOfReciveProduction"
        Text = "Report Production Receipt"
        AddFilter("ProductionNo", "Production order no.", TxtFromPNo)
        TotalColumns = {"Quantity", "NetInv"}
        AddHandler DGV.CellDoubleClick, AddressOf DGV_CellDoubleClick
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select InvoiceID,DateGr,ReturnInvoiceID as ProductionNo,(Select Sum(Quantity) from AllInvoicesDetails where AllInvoicesDetails.InvoiceCode=AllInvoices.InvoiceCode and ProductItem='0') as Quantity,NetInv,Note from AllInvoices where FrmValue=24 and BranchID=@BranchID and DateGr between @From and @To and (@ProductionNo='' or Cast(ReturnInvoiceID as nvarchar(50))=@ProductionNo) Order By InvoiceID"
    End Function

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim F As New FrmReceiptProduction
        F.GetTypeAddj("", DGV.Rows(e.RowIndex).Cells("InvoiceID").Value.ToString)
        F.MdiParent = Me.MdiParent
        F.Show()
    End Sub
End Class
