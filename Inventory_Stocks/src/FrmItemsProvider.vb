''' <summary>
''' The items bought from each supplier (main menu Reports → Items Provider): the period's purchase invoices
''' (AllInvoices.FrmValue 12) of this branch by supplier and item, with the quantity, the amount and the last
''' purchase date; a supplier narrows the list.
''' </summary>
Public Class FrmItemsProvider
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmItemsProvider"
        Me.Text = "Items by supplier"
        AddList("Supplier", "Supplier", "Select ProviderCustomerID, PCName From ProviderCustomers Where BranchID=@p0 And FrmValueCust=1", Val(BranchID))
        TotalColumns = {"Quantity", "NetDetails"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select p.PCName As Supplier, v.ItemID, v.ItemName, Sum(v.Quantity) As Quantity, Sum(v.NetDetails) As NetDetails, Max(v.DateGr) As LastPurchase " &
               "From ViewAllInvoice_InvoiceDetails v Left Join ProviderCustomers p On p.ProviderCustomerID=v.PrCuID And p.BranchID=v.BranchID And p.FrmValueCust=1 " &
               "Where v.FrmValue=12 And v.BranchID=@BranchID And v.DateGr Between @From And @To And (@Supplier=0 Or v.PrCuID=@Supplier) " &
               "Group By v.PrCuID, p.PCName, v.ItemID, v.ItemName Order By p.PCName, v.ItemID"
    End Function
End Class
