''' <summary>
''' The sales invoices (FrmValue 9) and sales returns (10) of one customer in the period, each with its totals, the
''' net of the sales and of the returns and what is left, and their totals. Opened from the main menu (any customer
''' chosen in the list) and from the customer screen's sales movements button, which hands its customer to Account
''' and shows that customer's movements of the year.
''' </summary>
Public Class FrmMovementsSalesInvoice
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmMovementsSalesInvoice"
        Text = "Customer sales movements"
        CmbCustomer = AddList("Customer", "Customer", "SELECT ProviderCustomerID,PCName FROM ProviderCustomers where BranchID=@p0 and FrmValueCust=0", Val(BranchID))
        TotalColumns = {"Sales", "Returns", "Net"}
    End Sub
    Public CuIDR As String = ""
    Dim CmbCustomer As ComboBox

    ''' <summary>Sets the customer whose movements are shown.</summary>
    Function Account(ByVal AccR As String)
        CuIDR = AccR
        Return AccR
    End Function

    Protected Overrides Function ReportQuery() As String
        Return "Select a.InvoiceID,a.DateGr,Case When a.FrmValue=9 then 'Sales invoice' else 'Sales return' End as Kind,IsNull(c.PCName,a.CustomerName) as PCName," &
            "Case When a.PayType=0 then 'Cash' else 'Credit' End as PayType,a.TotalInv,a.DiscountInv,a.TaxAmount," &
            "Case When a.FrmValue=9 then a.NetInv else 0 End as Sales,Case When a.FrmValue=10 then a.NetInv else 0 End as Returns," &
            "Case When a.FrmValue=9 then a.NetInv else -1*a.NetInv End as Net" &
            " from AllInvoices a Left Join ProviderCustomers c on c.ProviderCustomerID=a.PrCuID and c.BranchID=a.BranchID" &
            " where a.BranchID=@BranchID and a.FrmValue in (9,10) and a.DateGr>=@From and a.DateGr<=@To and (@Customer=0 or a.PrCuID=@Customer)" &
            " Order By a.DateGr,a.FrmValue,a.InvoiceID"
    End Function

    ''' <summary>Opened on a customer (Account), the list shows it and its movements are shown.</summary>
    Private Sub FrmMovementsSalesInvoice_Load(sender As Object, e As EventArgs) Handles Me.Load
        If CuIDR = "" Then Exit Sub
        Dim Tb As DataTable = TryCast(CmbCustomer.DataSource, DataTable)
        If Tb Is Nothing Then Exit Sub
        For i As Integer = 0 To Tb.Rows.Count - 1
            If Tb.Rows(i)(0).ToString = CuIDR Then CmbCustomer.SelectedIndex = i
        Next
        ShowReport()
    End Sub
End Class
