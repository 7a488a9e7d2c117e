''' <summary>
''' The "Report Job Order Qty" screen (main menu item FrmReportJobOrderQty): the items of the job orders (document
''' type 30) of the period, one row a job order's item and unit, with the quantity ordered (Quantity less OtherPrice, as
''' the job order screen counts it), what its returns (31) took back, what the sales invoices (9) booked to it
''' delivered, and what is left.
''' </summary>
Public Class FrmReportJobOrderQty
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmReportJobOrderQty"
        Text = "Report Job Order Qty"
        TotalColumns = {"Quantity", "QuantityReturn", "QuantityDelivered", "NetQuantity"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Dim Moved As String = "(Select Sum(R.Quantity+R.QuantityBouns) from AllInvoicesDetails R inner join AllInvoices RA on RA.InvoiceCode=R.InvoiceCode where RA.BranchID=A.BranchID and R.ItemID=D.ItemID and R.UnitID=D.UnitID and "
        Return "Select InvoiceID,DateGr,ItemID,ItemName,UnitID,Quantity,QuantityReturn,QuantityDelivered,Quantity-QuantityReturn-QuantityDelivered as NetQuantity from (" &
            "Select A.InvoiceID,A.DateGr,D.ItemID,Max(I.ItemName) as ItemName,D.UnitID,Sum(D.Quantity-D.OtherPrice) as Quantity," &
            "IsNull(" & Moved & "RA.FrmValue=31 and RA.ReturnInvoiceID=A.InvoiceID),0) as QuantityReturn," &
            "IsNull(" & Moved & "RA.FrmValue=9 and RA.BookingID=A.InvoiceID),0) as QuantityDelivered " &
            "from AllInvoices A inner join AllInvoicesDetails D on D.InvoiceCode=A.InvoiceCode left join Items I on I.ItemID=D.ItemID " &
            "where A.FrmValue=30 and A.BranchID=@BranchID and A.DateGr between @From and @To and D.ProductItem='0' " &
            "Group By A.InvoiceID,A.DateGr,A.BranchID,D.ItemID,D.UnitID) as J Order By InvoiceID,ItemID"
    End Function
End Class
