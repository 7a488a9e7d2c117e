''' <summary>
''' The VAT movements: each sales, sales return, purchase and purchase return invoice of the branch dated in the
''' period (AllInvoices, FrmValue 9, 10, 12, 13), of one kind or all, with its amount before VAT, its VAT
''' (TaxAmount) and its total, and the totals. Opened from the main menu.
''' </summary>
Public Class FrmMovementVAT
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmMovementVAT"
        Me.Text = "VAT movements"
        AddList("DocType", "Document", "Select MDDValueNo, MDDNameEng from MainDataDefault where MDDFrmValue = 4 and MDDValueNo in (9, 10, 12, 13) Order By MDDValueNo")
        TotalColumns = {"Amount", "VAT", "Total"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select t.MDDNameEng as DocType, a.InvoiceID as InvoiceNo, a.DateGr as InvoiceDate, a.PCName as Name, a.NetInv - a.TaxAmount as Amount, a.TaxAmount as VAT, a.NetInv as Total " &
               "from ViewAllInvoice a inner join MainDataDefault t on t.MDDFrmValue = 4 and t.MDDValueNo = a.FrmValue " &
               "where a.FrmValue in (9, 10, 12, 13) and (@DocType = 0 or a.FrmValue = @DocType) and a.BranchID = @BranchID and a.DateGr >= @From and a.DateGr <= @To Order By a.FrmValue, a.DateGr, a.InvoiceID"
    End Function
End Class
