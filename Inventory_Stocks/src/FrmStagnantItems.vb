''' <summary>
''' The stagnant items (main menu Reports → Stagnant Items): the items in this branch's stock that no sales invoice
''' (AllInvoices.FrmValue 9) of the period sold, with the quantity on hand and the date of their last sale.
''' </summary>
Public Class FrmStagnantItems
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmStagnantItems"
        Me.Text = "Stagnant items"
        TotalColumns = {"Quantity"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select q.ItemID, i.ItemName, Sum(q.QuantityAv) As Quantity, " &
               "(Select Max(a.DateGr) From AllInvoicesDetails d Inner Join AllInvoices a On a.InvoiceCode=d.InvoiceCode Where d.ItemID=q.ItemID And a.BranchID=@BranchID And a.FrmValue=9) As LastSale " &
               "From Quantity q Inner Join Items i On i.ItemID=q.ItemID Where q.BranchID=@BranchID And Not Exists (Select 1 From AllInvoicesDetails d Inner Join AllInvoices a On a.InvoiceCode=d.InvoiceCode " &
               "Where d.ItemID=q.ItemID And a.BranchID=@BranchID And a.FrmValue=9 And a.DateGr Between @From And @To) " &
               "Group By q.ItemID, i.ItemName Having Sum(q.QuantityAv)>0 Order By q.ItemID"
    End Function
End Class
