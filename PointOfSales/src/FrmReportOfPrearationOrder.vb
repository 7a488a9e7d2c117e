''' <summary>
''' The preparation orders (document type 38) of the period, opened from the main menu (Report Preparation Order) and
''' by the preparation order screen's Find: one row an order with its customer and net; a double-click opens it in
''' the preparation order screen.
''' </summary>
Public Class FrmReportOfPrearationOrder
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmReportOfPrearationOrder"
        Text = "Report Preparation Order"
        TotalColumns = {"NetInv"}
        AddHandler DGV.CellDoubleClick, AddressOf DGV_CellDoubleClick
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select InvoiceID,DateGr,PCName,NetInv,Note from ViewAllInvoice where FrmValue=38 and BranchID=@BranchID and DateGr between @From and @To Order By InvoiceID"
    End Function

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim F As New FrmPreparationOrder
        F.GetTypeAddj("", DGV.Rows(e.RowIndex).Cells("InvoiceID").Value.ToString)
        F.MdiParent = Me.MdiParent
        F.Show()
    End Sub
End Class
