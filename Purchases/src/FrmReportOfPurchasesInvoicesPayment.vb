''' <summary>
''' The purchases of the period by payment (main menu Purchases reports → Purchase Invoice Payment): for cash and for
''' credit (AllInvoices.PayType, the purchase invoice's list) the number and amount of the purchase invoices
''' (FrmValue 12), of their returns (13) and the net; a supplier narrows them.
''' </summary>
Public Class FrmReportOfPurchasesInvoicesPayment
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportOfPurchasesInvoicesPayment"
        Me.Text = "Purchase invoices by payment"
        AddList("Supplier", "Supplier", "Select ProviderCustomerID, PCName From ProviderCustomers Where BranchID=@p0 And FrmValueCust=1", Val(BranchID))
        TotalColumns = {"Purchases", "Returns", "Net"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select Case a.PayType When 0 Then N'نقدي' Else N'آجل' End As Payment, Sum(Case When a.FrmValue=12 Then 1 Else 0 End) As Invoices, " &
               "Sum(Case When a.FrmValue=12 Then a.NetInv Else 0 End) As Purchases, Sum(Case When a.FrmValue=13 Then a.NetInv Else 0 End) As Returns, " &
               "Sum(Case When a.FrmValue=12 Then a.NetInv Else -a.NetInv End) As Net From AllInvoices a " &
               "Where a.FrmValue In (12,13) And a.BranchID=@BranchID And a.DateGr Between @From And @To And (@Supplier=0 Or a.PrCuID=@Supplier) Group By a.PayType Order By a.PayType"
    End Function
End Class
