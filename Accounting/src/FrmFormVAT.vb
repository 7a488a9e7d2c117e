''' <summary>
''' The VAT return of the period: for the branch's sales, sales returns, purchases and purchase returns dated in
''' it (AllInvoices, FrmValue 9, 10, 12, 13), the amounts before VAT and the VAT, and the VAT due of each (sales
''' and purchase returns add, sales returns and purchases take off), whose total is the VAT due for the period.
''' Opened from the main menu.
''' </summary>
Public Class FrmFormVAT
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmFormVAT"
        Me.Text = "VAT return"
        TotalColumns = {"VATDue"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select t.MDDNameEng as DocType, Count(*) as Invoices, Sum(a.NetInv - a.TaxAmount) as Amount, Sum(a.TaxAmount) as VAT, " &
               "Sum(Case When a.FrmValue in (9, 13) Then a.TaxAmount Else -a.TaxAmount End) as VATDue " &
               "from AllInvoices a inner join MainDataDefault t on t.MDDFrmValue = 4 and t.MDDValueNo = a.FrmValue " &
               "where a.FrmValue in (9, 10, 12, 13) and a.BranchID = @BranchID and a.DateGr >= @From and a.DateGr <= @To Group By a.FrmValue, t.MDDNameEng Order By a.FrmValue"
    End Function
End Class
