''' <summary>
''' The items dealt in with a customer or a supplier (main menu Reports → Report Pro Cu Items): the period's sales
''' and sales returns (AllInvoices.FrmValue 9, 10) of a customer and purchases and purchase returns (12, 13) of a
''' supplier, in this branch, by customer or supplier, document kind and item; a customer or a supplier narrows the
''' list to its documents.
''' </summary>
Public Class FrmReportProCuItems
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportProCuItems"
        Me.Text = "Items by customer and supplier"
        AddList("Customer", "Customer", "Select ProviderCustomerID, PCName From ProviderCustomers Where BranchID=@p0 And FrmValueCust=0", Val(BranchID))
        AddList("Supplier", "Supplier", "Select ProviderCustomerID, PCName From ProviderCustomers Where BranchID=@p0 And FrmValueCust=1", Val(BranchID))
        TotalColumns = {"Quantity", "NetDetails"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select p.PCName As Name, k.MDDName As Kind, v.ItemID, v.ItemName, Sum(v.Quantity) As Quantity, Sum(v.NetDetails) As NetDetails " &
               "From ViewAllInvoice_InvoiceDetails v Left Join ProviderCustomers p On p.ProviderCustomerID=v.PrCuID And p.BranchID=v.BranchID " &
               "And p.FrmValueCust=Case When v.FrmValue In (9,10) Then 0 Else 1 End Left Join MainDataDefault k On k.MDDFrmValue=4 And k.MDDValueNo=v.FrmValue " &
               "Where v.BranchID=@BranchID And v.DateGr Between @From And @To And v.PrCuID<>0 And (" &
               "(v.FrmValue In (9,10) And (v.PrCuID=@Customer Or (@Customer=0 And @Supplier=0))) Or " &
               "(v.FrmValue In (12,13) And (v.PrCuID=@Supplier Or (@Customer=0 And @Supplier=0)))) " &
               "Group By v.PrCuID, p.PCName, v.FrmValue, k.MDDName, v.ItemID, v.ItemName Order By p.PCName, v.FrmValue, v.ItemID"
    End Function
End Class
