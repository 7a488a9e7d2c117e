''' <summary>
''' Bank deposits, opened on the deposit that a line of a journal entry (FrmMovementsEntry, GaneralType 37)
''' names: the code gives deposits no voucher kind of their own, so the screen plainly lists the journal lines
''' that the deposit's posting wrote (the bank and the other account, the deposit's state, collected, under
''' collection or declined, in the details, and the amounts) of the deposits dated in the period, or of the
''' one deposit asked for.
''' </summary>
Public Class FrmBankDeposits
    Inherits FrmReportBase

    Public adjuR As String = "", DocNoR As String = ""
    Private ReadOnly TxtDepositNo As TextBox

    ''' <summary>
    ''' Sets the deposit the screen opens on, as FrmDiscountVouchers.GetTypeAddj does.
    ''' </summary>
    Public Sub GetTypeAddj(Addj As String, DocNo As String)
        adjuR = Addj
        DocNoR = DocNo
    End Sub

    Public Sub New()
        Me.Name = "FrmBankDeposits"
        Me.Text = "Bank deposits"
        TxtDepositNo = AddFilter("DepositNo", "Deposit no", New TextBox)
        TotalColumns = {"Debit", "Credit"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select m.EntDocNo as DepositNo, m.DateGrD as DepositDate, m.AccID, t.AccName, m.Details, m.DebitLocal as Debit, m.CreditLocal as Credit " &
               "from ViewMovementsEntry m left join TreeAccount t on t.AccID = m.AccID where m.GaneralType = 37 and m.BranchID = @BranchID " &
               "and m.DateGrD >= @From and m.DateGrD <= @To and (@DepositNo = '' or m.EntDocNo = @DepositNo) Order By m.DateGrD, m.DocNo, m.ID"
    End Function

    Private Sub FrmBankDeposits_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Opened on a deposit: its lines are shown at once.
        If DocNoR <> "" Then
            TxtDepositNo.Text = DocNoR
            ShowReport()
        End If
    End Sub
End Class
