''' <summary>
''' The assembly documents of the period, opened by the Find of both the complex order screen (document type 25,
''' assembling) and its return (26, taking apart): one row a document with its kind and the quantity of its assembled
''' items (its lines of ProductItem '0'); a double-click opens it in the screen of its kind.
''' </summary>
Public Class FrmReportComplexItem
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmReportComplexItem"
        Text = "Report Complex Item"
        AddHandler DGV.CellDoubleClick, AddressOf DGV_CellDoubleClick
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select InvoiceID,DateGr,FrmValue,Case When FrmValue=26 then N'Return' else N'Assembly' end as Kind,(Select Sum(Quantity) from AllInvoicesDetails where AllInvoicesDetails.InvoiceCode=AllInvoices.InvoiceCode and ProductItem='0') as Quantity,Note from AllInvoices where FrmValue in (25,26) and BranchID=@BranchID and DateGr between @From and @To Order By FrmValue,InvoiceID"
    End Function

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim No As String = DGV.Rows(e.RowIndex).Cells("InvoiceID").Value.ToString
        If Val(DGV.Rows(e.RowIndex).Cells("FrmValue").Value.ToString) = 26 Then
            Dim F As New FrmReturnOrderComplex
            F.GetTypeAddj("", No)
            F.MdiParent = Me.MdiParent
            F.Show()
        Else
            Dim F As New FrmComplexOrder
            F.GetTypeAddj("", No)
            F.MdiParent = Me.MdiParent
            F.Show()
        End If
    End Sub
End Class
