''' <summary>
''' The cash book: the journal lines of the funds' accounts (MainData, MFrmValue 0, MAccID) of the branch dated
''' in the period, of one fund or all, with the money in (debit) and out (credit) and their totals. Opened from
''' the main menu.
''' </summary>
Public Class FrmMovementBook
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmMovementBook"
        Me.Text = "Cash book"
        AddList("Fund", "Fund", "Select MDCode, MName from MainData where MFrmValue = '0' and MBranchID = @p0 Order By MDCode", Val(BranchID))
        TotalColumns = {"CashIn", "CashOut"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select f.MName as Fund, v.MoveCode as EntryNo, v.DateGr as EntryDate, v.DocNo, v.Details, v.DebitLocal as CashIn, v.CreditLocal as CashOut " &
               "from ViewMovementsEntry v inner join MainData f on f.MFrmValue = '0' and f.MBranchID = v.BranchID and Cast(f.MAccID as nvarchar(50)) = v.AccID " &
               "where v.BranchID = @BranchID and (@Fund = 0 or f.MDCode = @Fund) and v.DateGr >= @From and v.DateGr <= @To Order By v.DateGr, v.MoveCode"
    End Function
End Class
