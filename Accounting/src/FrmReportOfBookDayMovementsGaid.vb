''' <summary>
''' The day book of the journal, opened from the main menu: every line of the branch's journal entries
''' (MoveGaidDetails, as the entries and the posting code write them) dated in the period, with the entry,
''' its document, the account and the debit and credit, and their totals.
''' </summary>
Public Class FrmReportOfBookDayMovementsGaid
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfBookDayMovementsGaid"
        Me.Text = "Journal day book"
        TotalColumns = {"Debit", "Credit"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select v.MoveCode as EntryNo, v.DateGr as EntryDate, dt.MDDNameEng as DocType, v.DocNo, v.AccID, t.AccName, v.Details, v.DebitLocal as Debit, v.CreditLocal as Credit " &
               "from ViewMovementsEntry v left join TreeAccount t on t.AccID = v.AccID " &
               "left join MainDataDefault dt on dt.MDDFrmValue = 4 and dt.MDDValueNo = v.GaneralType " &
               "where v.BranchID = @BranchID and v.DateGr >= @From and v.DateGr <= @To Order By v.DateGr, v.MoveCode, v.ID"
    End Function
End Class
