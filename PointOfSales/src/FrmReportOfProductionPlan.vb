''' <summary>
''' The production plans (document type 27) of the period, opened by the production plan screen's Find: one row a
''' plan with the quantity of its products (its lines of ProductItem '0'); a double-click opens it in the plan screen.
''' </summary>
Public Class FrmReportOfProductionPlan
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmReportOfProductionPlan"
        Text = "Report Production Plan"
        TotalColumns = {"Quantity"}
        AddHandler DGV.CellDoubleClick, AddressOf DGV_CellDoubleClick
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select InvoiceID,DateGr,(Select Sum(Quantity) from AllInvoicesDetails where AllInvoicesDetails.InvoiceCode=AllInvoices.InvoiceCode and ProductItem='0') as Quantity,Note from AllInvoices where FrmValue=27 and BranchID=@BranchID and DateGr between @From and @To Order By InvoiceID"
    End Function

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim F As New FrmOrderProductionPlan
        F.GetTypeAddj("", DGV.Rows(e.RowIndex).Cells("InvoiceID").Value.ToString)
        F.MdiParent = Me.MdiParent
        F.Show()
    End Sub
End Class
