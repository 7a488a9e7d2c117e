''' <summary>
''' The production orders (document type 23) of the period, opened by the production order screen's Find: one row an
''' order with the quantity of its products (its lines of ProductItem '0') and its cost; a double-click opens it in the
''' production order screen.
''' </summary>
Public Class FrmReportOfOrderProduction
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmReportOfOrderProduction"
        Text = "Report Production Order"
        TotalColumns = {"Quantity", "NetInv"}
        AddHandler DGV.CellDoubleClick, AddressOf DGV_CellDoubleClick
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select InvoiceID,DateGr,(Select Sum(Quantity) from AllInvoicesDetails where AllInvoicesDetails.InvoiceCode=AllInvoices.InvoiceCode and ProductItem='0') as Quantity,NetInv,Note from AllInvoices where FrmValue=23 and BranchID=@BranchID and DateGr between @From and @To Order By InvoiceID"
    End Function

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim F As New FrmOrderProduction
        F.GetTypeAddj("", DGV.Rows(e.RowIndex).Cells("InvoiceID").Value.ToString)
        F.MdiParent = Me.MdiParent
        F.Show()
    End Sub
End Class
