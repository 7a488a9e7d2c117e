''' <summary>
''' The sales out of each warehouse of the branch in the period: what was sold (sales invoices, FrmValue 9), what came
''' back (sales returns, 10) and the net, by the invoices' lines (net of each line's discount, with its tax).
''' </summary>
Public Class TSSalesTypeWarehous
    Inherits FrmReportBase

    Public Sub New()
        Name = "TSSalesTypeWarehous"
        Text = "Sales by warehouse"
        AddList("Warehouse", "Warehouse", "SELECT WarehouseID,BWBrWaName FROM ViewWarwHouseRelted where BranchID=@p0", Val(BranchID))
        TotalColumns = {"Qty", "Sales", "Returns", "Net"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select d.WarehouseID,w.BWBrWaName,Sum(Case When a.FrmValue=9 then d.Quantity else -1*d.Quantity End) as Qty," &
            "Sum(Case When a.FrmValue=9 then d.NetDetails else 0 End) as Sales,Sum(Case When a.FrmValue=10 then d.NetDetails else 0 End) as Returns," &
            "Sum(Case When a.FrmValue=9 then d.NetDetails else -1*d.NetDetails End) as Net" &
            " from AllInvoicesDetails d Inner Join AllInvoices a on a.InvoiceCode=d.InvoiceCode Left Join BranchsAndWarehouse w on w.BWCode=d.WarehouseID" &
            " where a.BranchID=@BranchID and a.FrmValue in (9,10) and a.DateGr>=@From and a.DateGr<=@To and (@Warehouse=0 or d.WarehouseID=@Warehouse)" &
            " Group By d.WarehouseID,w.BWBrWaName Order By d.WarehouseID"
    End Function
End Class
