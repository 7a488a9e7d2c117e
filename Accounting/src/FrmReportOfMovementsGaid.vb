''' <summary>
''' The journal entries of the branch dated in the period (MoveGaid), with their totals, opened from the main
''' menu and from the search (Find) of FrmMovementsEntry; a double click opens the entry of the row there.
''' </summary>
Public Class FrmReportOfMovementsGaid
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfMovementsGaid"
        Me.Text = "Journal entries"
        TotalColumns = {"Debit", "Credit"}
        AddHandler DGV.CellDoubleClick, AddressOf DGV_CellDoubleClick
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select g.MoveCode as EntryNo, g.DateGr as EntryDate, et.MDDNameEng as EntryType, g.DebitGaid as Debit, g.CreditGaid as Credit, g.Done as Posted " &
               "from MoveGaid g left join MainDataDefault et on et.MDDFrmValue = 5 and et.MDDValueNo = g.MoveGaidType " &
               "where g.BranchID = @BranchID and g.DateGr >= @From and g.DateGr <= @To Order By g.DateGr, g.MoveCode"
    End Function

    ''' <summary>Opens the entry of the row in the journal entry screen, as its Find leaves it.</summary>
    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim Frm As New FrmMovementsEntry
        Frm.DocNoR = DGV.Rows(e.RowIndex).Cells("EntryNo").Value.ToString
        Frm.MdiParent = Me.MdiParent
        Frm.Show()
        Me.Close()
    End Sub
End Class
