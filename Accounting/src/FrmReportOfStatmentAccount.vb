''' <summary>
''' The statement of one account in the period: its balance before the period (the year's opening balance and
''' the journal lines of the year dated before it), then each journal line of the account in the period, with
''' the balance after each line (debit less credit; the last is the account's balance at the end) and the
''' totals of debit and credit. Opened from the main menu and from the customer card, which hands over the
''' customer's account.
''' </summary>
Public Class FrmReportOfStatmentAccount
    Inherits FrmReportBase

    ''' <summary>The account, branch and cost centre the statement is for.</summary>
    Public AccNID As String = "", BrID As String = "", CoID As String = "0"
    Private ReadOnly TxtAccountNo As TextBox
    Private ReadOnly CmbCostCenter As ComboBox

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfStatmentAccount"
        Me.Text = "Statement of account"
        TxtAccountNo = AddFilter("AccID", "Account", New TextBox)
        CmbCostCenter = AddList("CostCenterID", "Cost centre", "Select MDCode, MName from MainData where MFrmValue = '5' and MBranchID = @p0 Order By MDCode", Val(BranchID))
        TotalColumns = {"Debit", "Credit"}
        AddHandler DGV.DataBindingComplete, AddressOf DGV_DataBindingComplete
    End Sub

    Protected Overrides Function ReportQuery() As String
        If TxtAccountNo.Text.Trim = "" Then Throw New Exception(ClsClasses.GetMsg("TxtAccountNoN"))
        ' The year the period starts in, and the account's lines in the branch and the cost centre (0 all) of that year.
        Dim Year As String = "(Select Top 1 FinancialID from FinancialYear where BeginingFYGr <= @From and EndingFYGr >= @From)"
        Dim Lines As String = "from ViewMovementsEntry where AccID = @AccID and BranchID = @BranchID and (@CostCenterID = 0 or CostCenterID = @CostCenterID) and FinancialID = " & Year & " "
        Return "Select 0 as EntryNo, @From as EntryDate, 0 as DocNo, '' as Details, " &
               "isnull((Select Sum(StartDebit) from AccountBalance where AccID = @AccID and BranchID = @BranchID and FinancialID = " & Year & "), 0) + isnull((Select Sum(DebitLocal) " & Lines & "and DateGr < @From), 0) as Debit, " &
               "isnull((Select Sum(StartCredit) from AccountBalance where AccID = @AccID and BranchID = @BranchID and FinancialID = " & Year & "), 0) + isnull((Select Sum(CreditLocal) " & Lines & "and DateGr < @From), 0) as Credit, " &
               "Cast(0 as money) as Balance " &
               "Union All Select MoveCode, DateGr, DocNo, Details, DebitLocal, CreditLocal, 0 " & Lines & "and DateGr >= @From and DateGr <= @To Order By EntryDate, EntryNo"
    End Function

    ''' <summary>Names the first row the opening balance and gives each row the balance after it.</summary>
    Private Sub DGV_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
        If e.ListChangedType <> System.ComponentModel.ListChangedType.Reset OrElse TypeOf DGV.DataSource IsNot DataTable Then Exit Sub
        Dim Tb As DataTable = DGV.DataSource
        Dim Balance As Decimal = 0
        For Each R As DataRow In Tb.Rows
            Balance += Val(R("Debit").ToString) - Val(R("Credit").ToString)
            R("Balance") = Balance
        Next
        If Tb.Rows.Count > 0 Then Tb.Rows(0)("Details") = ClsClasses.GetMsg("OpenBaN")
    End Sub

    Private Sub FrmReportOfStatmentAccount_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Opened from a customer card: that account's statement is shown at once.
        If AccNID <> "" Then
            TxtAccountNo.Text = AccNID
            CmbCostCenter.SelectedValue = CInt(Val(CoID))
            ShowReport()
        End If
    End Sub
End Class
