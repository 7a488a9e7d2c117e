''' <summary>
''' The sales of each company's items (MDCodeGroup1; main data list 6) in the period: what was sold (sales invoices,
''' FrmValue 9), what came back (sales returns, 10) and the net, by the invoices' lines (net of each line's discount,
''' with its tax).
''' </summary>
Public Class TSSalesTypeCompanis
    Inherits FrmReportBase

    Public Sub New()
        Name = "TSSalesTypeCompanis"
        Text = "Sales by company"
        AddList("Company", "Company", "SELECT MDCode,MName FROM MainData where MFrmValue='6'")
        TotalColumns = {"Qty", "Sales", "Returns", "Net"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select i.MDCodeGroup1,c.MName as CompanyName,Sum(Case When a.FrmValue=9 then d.Quantity else -1*d.Quantity End) as Qty," &
            "Sum(Case When a.FrmValue=9 then d.NetDetails else 0 End) as Sales,Sum(Case When a.FrmValue=10 then d.NetDetails else 0 End) as Returns," &
            "Sum(Case When a.FrmValue=9 then d.NetDetails else -1*d.NetDetails End) as Net" &
            " from AllInvoicesDetails d Inner Join AllInvoices a on a.InvoiceCode=d.InvoiceCode Left Join Items i on i.ItemID=d.ItemID Left Join MainData c on c.MDCode=i.MDCodeGroup1 and c.MFrmValue='6'" &
            " where a.BranchID=@BranchID and a.FrmValue in (9,10) and a.DateGr>=@From and a.DateGr<=@To and (@Company=0 or i.MDCodeGroup1=@Company)" &
            " Group By i.MDCodeGroup1,c.MName Order By i.MDCodeGroup1"
    End Function
End Class
