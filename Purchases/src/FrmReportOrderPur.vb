''' <summary>
''' The purchase orders of the period (main menu Purchases reports → Report Order Pur): AllInvoices.FrmValue 11 of
''' this branch, with their supplier and amount; a supplier narrows the list.
''' </summary>
Public Class FrmReportOrderPur
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportOrderPur"
        Me.Text = "Purchase orders"
        AddList("Supplier", "Supplier", "Select ProviderCustomerID, PCName From ProviderCustomers Where BranchID=@p0 And FrmValueCust=1", Val(BranchID))
        TotalColumns = {"NetInv"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select a.InvoiceID As OrderNo, a.DateGr, p.PCName As Supplier, a.Note, a.NetInv From AllInvoices a " &
               "Left Join ProviderCustomers p On p.ProviderCustomerID=a.PrCuID And p.BranchID=a.BranchID And p.FrmValueCust=1 " &
               "Where a.FrmValue=11 And a.BranchID=@BranchID And a.DateGr Between @From And @To And (@Supplier=0 Or a.PrCuID=@Supplier) Order By a.InvoiceID"
    End Function
End Class
