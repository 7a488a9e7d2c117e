''' <summary>
''' The sales of each item group (MDCodeGroup; main data list 2) in the period: what was sold (sales invoices,
''' FrmValue 9), what came back (sales returns, 10) and the net, by the invoices' lines (net of each line's discount,
''' with its tax).
''' </summary>
Public Class TSSalesTypeGroups
    Inherits FrmReportBase

    Public Sub New()
        Name = "TSSalesTypeGroups"
        Text = "Sales by group"
        AddList("Group", "Group", "SELECT MDCode,MName FROM MainData where MFrmValue='2'")
        TotalColumns = {"Qty", "Sales", "Returns", "Net"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select i.MDCodeGroup,g.MName as GroupName,Sum(Case When a.FrmValue=9 then d.Quantity else -1*d.Quantity End) as Qty," &
            "Sum(Case When a.FrmValue=9 then d.NetDetails else 0 End) as Sales,Sum(Case When a.FrmValue=10 then d.NetDetails else 0 End) as Returns," &
            "Sum(Case When a.FrmValue=9 then d.NetDetails else -1*d.NetDetails End) as Net" &
            " from AllInvoicesDetails d Inner Join AllInvoices a on a.InvoiceCode=d.InvoiceCode Left Join Items i on i.ItemID=d.ItemID Left Join MainData g on g.MDCode=i.MDCodeGroup and g.MFrmValue='2'" &
            " where a.BranchID=@BranchID and a.FrmValue in (9,10) and a.DateGr>=@From and a.DateGr<=@To and (@Group=0 or i.MDCodeGroup=@Group)" &
            " Group By i.MDCodeGroup,g.MName Order By i.MDCodeGroup"
    End Function
End Class
