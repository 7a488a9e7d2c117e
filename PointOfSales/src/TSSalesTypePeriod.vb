''' <summary>
''' The sales of the period day by day: the count and net of the sales invoices (FrmValue 9), the net of the sales
''' returns (10) and what is left, by the invoices' totals.
''' </summary>
Public Class TSSalesTypePeriod
    Inherits FrmReportBase

    Public Sub New()
        Name = "TSSalesTypePeriod"
        Text = "Sales by period"
        TotalColumns = {"Invoices", "Sales", "Returns", "Net"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select DateGr,Sum(Case When FrmValue=9 then 1 else 0 End) as Invoices,Sum(Case When FrmValue=9 then NetInv else 0 End) as Sales," &
            "Sum(Case When FrmValue=10 then NetInv else 0 End) as Returns,Sum(Case When FrmValue=9 then NetInv else -1*NetInv End) as Net" &
            " from AllInvoices where BranchID=@BranchID and FrmValue in (9,10) and DateGr>=@From and DateGr<=@To Group By DateGr Order By DateGr"
    End Function
End Class
