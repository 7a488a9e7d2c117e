Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Accounting part's reports, balances and the screens the customer card and the invoices open, each
''' opened the way the program opens it (MainMDI's menu item, the caller's button or Find), on the journal
''' entries, vouchers, assets and invoices that the setup makes in branch 1, year 1: a customer (account 102)
''' with an opening debit of 50, a credit sale of 500 to it, its payment of 200 into the seed's fund 1 (account 1101) and an
''' advance of 40 from the fund to an employee (account 103), all posted.
''' </summary>
Public Class AccountingReportsTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this shared flag keeps the seeding in the
    ''' constructor to the first test of the run; later tests add their own rows on top of it.
    ''' </summary>
    Shared Made As Boolean = False

    ''' <summary>
    ''' Runs once, before the first instance, so the sign-in is in place before the constructor
    ''' seeds data through the program's screens.
    ''' </summary>
    Shared Sub New()
        SignIn()
    End Sub

    Public Sub New()
        If Made Then Exit Sub
        Made = True
        ' Each triple is AccID, name and main account. Account 401 under main account 4 gets final
        ' account 1 and the rest get 2; ChartDataListsTheAccounts reads 2 on account 102 as
        ' "Balance sheet", and BalanceSheetTakesOnlyTheBalanceSheetAccounts expects 401 to be left
        ' out.
        For Each A In {({"102", "Customer A", "1"}), ({"103", "Employee A", "1"}), ({"104", "Customer B", "1"}), ({"401", "Sales", "4"})}
            Scalar("Insert into TreeAccount (AccID,AccName,AccNameEng,MainAccountNo,LevelAccount,MainOrSub,MainFinalAccount) Values (@p0,@p1,@p1,@p2,2,1,@p3)", A(0), A(1), A(2), If(A(2) = "4", 1, 2))
            ' The balance rows of branch 1, year 1 start at zero, so the balances the reports show
            ' come only from the opening debit below and from posting.
            Scalar("Insert into AccountBalance (AccID,MainAccountNo,BranchID,FinancialID,StartDebit,StartCredit,BalanceDebit,BalanceCredit) Values (@p0,@p1,1,1,0,0,0,0)", A(0), A(2))
        Next
        ' The opening debit of 50 goes on customer 102 and on its main account '1'. This is the
        ' statement's first balance and the chart balance's StartDebit.
        Scalar("Update AccountBalance set StartDebit=50 where AccID in ('102','1')")
        ' Customer 5001 is linked to account 102; invoice 8801 names PrCuID 5001, which is why the
        ' VAT movements show "Customer A".
        Scalar("Insert into ProviderCustomers (ProviderCustomerID,BranchID,PCName,FrmValueCust,AccID) Values (5001,1,N'Customer A',0,'102'),(5002,1,N'Customer B',0,'104')")
        Scalar("Insert into EmployeesDetails (EmployeeCode,EmployeeNameA,EmployeeNameE,BranchID,AccID,Status) values ('E1',N'Employee A',N'Employee A',1,'103',0)")
        ' Three two-line entries give the day book its 6 rows and 740 on each side (500 + 200 +
        ' 40). Doc type 9 is the one the day book shows as "Sales invoice".
        Post(Entry("2026/03/01", 9, "102", "401", 500D))
        Post(Entry("2026/03/05", 15, "1101", "102", 200D))
        Post(Entry("2026/03/09", 14, "103", "1101", 40D))
    End Sub

    ''' <summary>A journal entry of two lines for document type DocType, number 77; returns its MoveID.</summary>
    Private Shared Function Entry(DateGr As String, DocType As Integer, DebitAcc As String, CreditAcc As String, Amount As Decimal) As String
        ' The next MoveID is the maximum plus 1 (1 on an empty table). The same number is used as
        ' MoveCode, which the entry report lists as EntryNo.
        Dim MoveID As String = Scalar("Select isnull(Max(MoveID),0)+1 from MoveGaid").ToString
        ' The header is inserted with Done 0 and with equal debit and credit totals; Post then
        ' does the posting.
        Scalar("Insert into MoveGaid (MoveID,MoveCode,BranchID,DateGr,DebitGaid,CreditGaid,FinancialID,Done,TimeGa,MoveGaidType,UserID) Values (@p0,@p0,1,@p1,@p2,@p2,1,0,'10:00',2,1)", MoveID, DateGr, Amount)
        ' First the debit line, then the credit line, both under document number 77, with the doc
        ' type stored in GaneralType.
        For Each L In {({DebitAcc, Amount, 0D}), ({CreditAcc, 0D, Amount})}
            Scalar("Insert into MoveGaidDetails (MovementID,AccID,DocNo,DateGr,Details,DebitLocal,CreditLocal,GaneralType,CostCenterID) Values (@p0,@p1,77,@p2,'',@p3,@p4,@p5,0)", MoveID, L(0), DateGr, L(1), L(2), DocType)
        Next
        Return MoveID
    End Function

    ''' <summary>Posts the entry with the program's posting screen (balances of the accounts and their main accounts).</summary>
    Private Shared Sub Post(MoveID As String)
        ' GaidNo and Done are set before ShowDialog, so the screen does its work while shown. The
        ' posted balances come from here: MaintenanceMendsASubAccountFromItsPostedLines finds 200
        ' in 1101's BalanceDebit once its added 5 is removed.
        AnswerDialogs(Sub()
                          Using Frm As New Accounting.FrmPostingGaid
                              Frm.GaidNo = MoveID
                              Frm.Done = "True"
                              Frm.ShowDialog()
                          End Using
                      End Sub)
    End Sub

    ''' <summary>A voucher of kind FrmValueVoucher (1 receipt, 2 discount) with one line.</summary>
    Private Shared Function Voucher(Kind As Integer, AccID As String, Amount As Decimal, Optional InvoiceNo As Integer = 0, Optional CheckNo As String = "") As String
        ' VoucherID is numbered across all vouchers, but VoucherCode is numbered per kind. A
        ' receipt and a discount can therefore share a code, and the code is what the reports show
        ' as VoucherNo.
        Dim VoucherID = Scalar("Select isnull(Max(VoucherID),0)+1 from AllVouchers").ToString
        Dim Code = Scalar("Select isnull(Max(VoucherCode),0)+1 from AllVouchers where FrmValueVoucher=@p0", Kind).ToString
        ' Every voucher is dated 2026/06/01 and paid from fund 1101, so it falls inside the year
        ' that Show asks for.
        Scalar("Insert into AllVouchers (VoucherID,VoucherCode,BranchID,UserID,FrmValueVoucher,DateGr,DateVoucher,FinancialID,VoucherTotal,FromAccID) Values (@p0,@p1,1,1,@p2,'2026/06/01','10:00',1,@p3,'1101')", VoucherID, Code, Kind, Amount)
        ' InvoiceNo ties the line to a sales invoice number;
        ' ReceiptsOfTheSalesInvoiceAreThoseThatPayIt puts 60 on invoice 9 and 20 on invoice 10 and
        ' expects only the 60.
        Scalar("Insert into AllVouchersDetails (VoucherID,ToAccID,VoucherAmount,TypeDoc,InvoiceNo,CheckNo,CheckDate) Values (@p0,@p1,@p2,1,@p3,@p4,'2026/12/20')", VoucherID, AccID, Amount, InvoiceNo, CheckNo)
        Return Code
    End Function

    ''' <summary>The screen of that type that the caller's job opened (outside MainMDI).</summary>
    Private Shared Function Opened(Of T As Form)(Job As Action) As T
        AnswerDialogs(Job)
        ' Pending messages are handled first, so a screen the job opened with Show is listed in
        ' OpenForms before the lookup.
        Application.DoEvents()
        ' Last takes the newest open form of that type and throws when none is open, which fails
        ' the test if the job opened nothing.
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Shows the report for the year 2026 and returns its rows; the message boxes go to Messages.</summary>
    Private Shared Function Show(Report As Classes.FrmReportBase, Optional Messages As List(Of String) = Nothing) As DataTable
        ' The whole of 2026 takes in the March entries, the April invoices and the June vouchers,
        ' but not the 2027 depreciation line.
        Report.DTFrom.Value = #2026/01/01# : Report.DTTo.Value = #2026/12/31#
        Dim Seen = AnswerDialogs(Sub() Report.BtnShow.PerformClick())
        If Messages IsNot Nothing Then Messages.AddRange(Seen)
        Return Rows(Report)
    End Function

    Private Shared Function Rows(Report As Classes.FrmReportBase) As DataTable
        ' A grid bound to anything other than a DataTable, or to nothing, gives an empty table, so
        ' counts read 0 instead of throwing.
        Return If(TryCast(Report.DGV.DataSource, DataTable), New DataTable)
    End Function

    Private Shared Function Row(Tb As DataTable, Column As String, Value As String) As DataRow
        ' Single throws on no match and on two matches, so a missing row and a duplicate key both
        ' fail the test; cells are compared as text.
        Return Tb.Rows.Cast(Of DataRow).Single(Function(R) R(Column).ToString = Value)
    End Function

    ''' <summary>Double-clicks the report's row whose Column is Value; returns the screen that opens.</summary>
    Private Shared Function DoubleClick(Report As Classes.FrmReportBase, Column As String, Value As String) As Form
        Dim Index = Report.DGV.Rows.Cast(Of DataGridViewRow).First(Function(R) R.Cells(Column).Value.ToString = Value).Index
        ' OnCellDoubleClick is protected, so it is reached through reflection. Calling it raises
        ' CellDoubleClick for column 0 of the found row, as a user's double-click would, without
        ' the grid being on screen.
        Dim Raise = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        AnswerDialogs(Sub() Raise.Invoke(Report.DGV, New Object() {New DataGridViewCellEventArgs(0, Index)}))
        Application.DoEvents()
        ' The newest open form is taken to be the screen the double-click opened.
        Return Application.OpenForms.Cast(Of Form).Last()
    End Function

    <Fact>
    Public Sub DayBookListsTheLinesOfTheEntriesWithTheirTotals()
        Dim Report = OpenFromMenu(Of Accounting.FrmReportOfBookDayMovementsGaid)("FrmReportGaidDetials_Click")
        Dim Tb = Show(Report)
        Assert.Equal(6, Tb.Rows.Count)
        ' Row 0 is the debit line of the 2026/03/01 sale, the earliest entry.
        Assert.Equal(500D, CDec(Tb.Rows(0)("Debit")))
        Assert.Equal("Sales invoice", Tb.Rows(0)("DocType").ToString)
        Assert.Equal("Rows: 6   Debit: 740   Credit: 740", Report.LblTotals.Text)
    End Sub

    <Fact>
    Public Sub MovementsBalanceTotalsEachAccountOfThePeriod()
        Dim Report = OpenFromMenu(Of Accounting.FrmMovementsBalance)("FrmStatAccTotal_Click")
        Dim Customer = Row(Show(Report), "AccID", "102")
        ' Only the period's movements count here: 500 debit, 200 credit, balance 300. The opening
        ' 50 is left out, unlike the chart balance's 350.
        Assert.Equal({500D, 200D, 300D}, {CDec(Customer("Debit")), CDec(Customer("Credit")), CDec(Customer("Balance"))})
    End Sub

    <Fact>
    Public Sub JournalEntriesOfTheFindOpenTheEntryChosen()
        Dim Entry As New Accounting.FrmMovementsEntry
        AnswerDialogs(Sub() Entry.Show())
        Dim Report = Opened(Of Accounting.FrmReportOfMovementsGaid)(Sub() Find(Of Button)(Entry, "BtnFind").PerformClick())
        Dim Tb = Show(Report)
        ' One row for each of the three entries, with the same 740 totals as the day book's six
        ' lines.
        Assert.Equal(3, Tb.Rows.Count)
        Assert.Equal("Rows: 3   Debit: 740   Credit: 740", Report.LblTotals.Text)
        Dim Code = Scalar("Select MoveCode from MoveGaid where DateGr='2026/03/05'").ToString
        ' The payment entry of 2026/03/05 is picked by its MoveCode; the entry screen that opens
        ' must show that code in LisNo.
        Dim Shown = DoubleClick(Report, "EntryNo", Code)
        Assert.IsType(Of Accounting.FrmMovementsEntry)(Shown)
        Assert.Equal(Code, Find(Of Control)(Shown, "LisNo").Text)
        ' Yes answers the prompt that closing the entry screen may raise.
        AnswerDialogs(Sub() Shown.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub ChecksListsTheVoucherLinesWithACheck()
        ' A receipt voucher of 75 with check CH-1 to customer 102; the checks report lists it as
        ' "Receipt voucher".
        Voucher(1, "102", 75D, CheckNo:="CH-1")
        Dim Report = OpenFromMenu(Of Accounting.FrmReportOfChecks)("FrmReportCheck_Click")
        Dim Check = Row(Show(Report), "CheckNo", "CH-1")
        Assert.Equal(75D, CDec(Check("Amount")))
        Assert.Equal("Receipt voucher", Check("VoucherType").ToString)
    End Sub

    <Fact>
    Public Sub FundBalanceShowsTheFundsAccount()
        Dim Report = OpenFromMenu(Of Accounting.FrmAccountFundBalance)("FrmFundBalance_Click")
        Dim Fund = Row(Show(Report), "FundNo", "1")
        ' Fund 1101 takes in the 200 payment and pays out the 40 advance: 200 − 40 = 160.
        Assert.Equal({200D, 40D, 160D}, {CDec(Fund("Debit")), CDec(Fund("Credit")), CDec(Fund("Balance"))})
    End Sub

    <Fact>
    Public Sub EmployeeBalanceShowsTheEmployeesAccount()
        Dim Report = OpenFromMenu(Of Accounting.FrmReportAccountEmployment)("FrmEmployeeBalance_Click")
        ' The advance debited the employee's account 103 with 40.
        Assert.Equal(40D, CDec(Row(Show(Report), "EmployeeCode", "E1")("Balance")))
    End Sub

    <Fact>
    Public Sub CashBookListsTheFundsMovements()
        Dim Report = OpenFromMenu(Of Accounting.FrmMovementBook)("FrmMoveFundCash_Click")
        Assert.Equal(2, Show(Report).Rows.Count)
        ' Only the payment and the advance touch fund 1101; the sale does not, which gives 2 rows.
        Assert.Equal("Rows: 2   CashIn: 200   CashOut: 40", Report.LblTotals.Text)
    End Sub

    <Fact>
    Public Sub FixedAssetsOfTheFindOpenTheAssetChosen()
        Scalar("Insert into FxiedAssets (AssetID,AssetCode,BranchID,PurchasePrice,PurchaseDate,DatestrartDep,AssetStats) Values (31,31,1,1000,'2026/01/01','2026/01/01',0)")
        Dim Removal As New Accounting.FrmFxiedAssetRemove
        ' BTNFINDRECORD is called directly on the removal screen, without showing it first.
        Dim Report = Opened(Of Accounting.FrmReportOfFexidAssets)(Sub() Removal.BTNFINDRECORD())
        Assert.Equal(1000D, CDec(Row(Show(Report), "AssetNo", "31")("PurchasePrice")))
        Dim Shown = DoubleClick(Report, "AssetNo", "31")
        Assert.IsType(Of Accounting.FrmFxiedAssetRemove)(Shown)
        Assert.Equal("31", Find(Of TextBox)(Shown, "TxtAssetNo").Text)
        AnswerDialogs(Sub() Shown.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub DepreciationListsTheLinesEndingInThePeriod()
        Scalar("Insert into FxiedAssets (AssetID,AssetCode,BranchID,PurchasePrice,DatestrartDep,AssetStats) Values (32,32,1,600,'2026/01/01',0)")
        ' Two depreciation lines. Only the March one ends within 2026, so the report has 1 row
        ' with book value 575 and depreciation 25; the 2027 line (550) lies outside.
        Scalar("Insert into FxiedAssetsDetails (AssetID,AssetNo,BranchID,FinancialID,FromDate,ToDate,AccAmount,BookAmount) Values (32,32,1,1,'2026/03/01','2026/03/31',25,575),(32,32,1,1,'2027/01/01','2027/01/31',25,550)")
        Dim Report = OpenFromMenu(Of Accounting.FrmReportOfDeprationFexidAssets)("FrmReportDeprtion_Click")
        Assert.Equal(575D, CDec(Row(Show(Report), "AssetNo", "32")("BookValue")))
        Assert.Equal("Rows: 1   Depreciation: 25", Report.LblTotals.Text)
    End Sub

    <Fact>
    Public Sub RemovedAssetsListsTheAssetsRemovedInThePeriod()
        ' AssetStats 1 with a removal date inside 2026 puts asset 33 in the report, with its
        ' removal amount of 800.
        Scalar("Insert into FxiedAssets (AssetID,AssetCode,BranchID,PurchasePrice,DatestrartDep,AssetStats,DateRemove,AmountRemove) Values (33,33,1,900,'2026/01/01',1,'2026/06/30',800)")
        Dim Report = OpenFromMenu(Of Accounting.FrmReportOfDeprationFexidAssetsRemove)("FrmRemoveFiexid_Click")
        Assert.Equal(800D, CDec(Row(Show(Report), "AssetNo", "33")("AmountRemove")))
    End Sub

    <Fact>
    Public Sub DiscountVouchersOfTheFindOpenTheVoucherChosen()
        Dim Code = Voucher(2, "102", 15D)
        Dim Vouchers As New Accounting.FrmDiscountVouchers
        AnswerDialogs(Sub() Vouchers.Show())
        Dim Report = Opened(Of Accounting.FrmReportOfVouchersDiscount)(Sub() Find(Of Button)(Vouchers, "BtnFind").PerformClick())
        Assert.Equal(15D, CDec(Row(Show(Report), "VoucherNo", Code)("Amount")))
        Dim Shown = DoubleClick(Report, "VoucherNo", Code)
        Assert.IsType(Of Accounting.FrmDiscountVouchers)(Shown)
        Assert.Equal(Code, Find(Of Control)(Shown, "LisNo").Text)
        AnswerDialogs(Sub() Shown.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub StatementOfTheCustomerCardRunsFromItsOpeningBalance()
        Dim Card As New BasicData.FrmCustomers
        Find(Of TextBox)(Card, "TxtAccountNo").Text = "102"
        Dim Report = Opened(Of Accounting.FrmReportOfStatmentAccount)(Sub() Invoke(Card, "BtnReportStatment_Click"))
        Dim Tb = Rows(Report)
        ' The opening row, the sale and the payment, each with the balance after it.
        Assert.Equal({50D, 550D, 350D}, Tb.Rows.Cast(Of DataRow).Select(Function(R) CDec(R("Balance"))).ToArray())
        ' The debit total of 550 counts the opening 50 along with the 500 sale.
        Assert.Equal("Rows: 3   Debit: 550   Credit: 200", Report.LblTotals.Text)
        ' Without an account the statement asks for one.
        Dim Messages As New List(Of String)
        ' The second statement, opened from the menu, has no account, so showing it yields only
        ' the message that asks for one.
        Show(OpenFromMenu(Of Accounting.FrmReportOfStatmentAccount)("FrmStatAccDetails_Click"), Messages)
        Assert.Equal({Classes.ClsClasses.GetMsg("TxtAccountNoN")}, Messages)
        Report.Close()
    End Sub

    <Fact>
    Public Sub ChartDataListsTheAccounts()
        Dim Report = OpenFromMenu(Of Accounting.FrmChartData)("FrmReportChart_Click")
        Dim Account = Row(Show(Report), "AccID", "102")
        ' These are read back from the seed: main account 1, MainOrSub 1 shown as "Sub", and
        ' MainFinalAccount 2 shown as "Balance sheet".
        Assert.Equal({"Customer A", "1", "Sub", "Balance sheet"}, {Account("AccName").ToString, Account("MainAccount").ToString, Account("Kind").ToString, Account("FinalAccount").ToString})
    End Sub

    <Fact>
    Public Sub ChartBalanceShowsTheOpeningAndPostedBalances()
        Dim Report = OpenFromMenu(Of Accounting.FrmAccountFlowChartBalance)("FrmChartBalance_Click")
        Dim Account = Row(Show(Report), "AccID", "102")
        ' Balance 350 = opening 50 + debit 500 − credit 200.
        Assert.Equal({50D, 500D, 200D, 350D}, {CDec(Account("StartDebit")), CDec(Account("Debit")), CDec(Account("Credit")), CDec(Account("Balance"))})
    End Sub

    <Fact>
    Public Sub BalanceSheetTakesOnlyTheBalanceSheetAccounts()
        Dim Report = OpenFromMenu(Of Accounting.FrmBedgetGeneralAccountNew)("FrmGenralBedget_Click")
        Dim Tb = Show(Report)
        Assert.Equal(350D, CDec(Row(Tb, "AccID", "102")("DebitBalance")))
        ' Account 401 has final account 1, so it must not appear here.
        Assert.DoesNotContain(Tb.Rows.Cast(Of DataRow), Function(R) R("AccID").ToString = "401")
    End Sub

    <Fact>
    Public Sub MaintenanceMendsASubAccountFromItsPostedLines()
        ' Account 1101's stored balance is pushed 5 above what its posted lines give.
        Scalar("Update AccountBalance set BalanceDebit=BalanceDebit+5 where AccID='1101'")
        Dim Listed As DataTable = Nothing
        ' The menu handler returns only once the maintenance dialog is closed. This WinForms timer
        ' ticks on the UI thread inside that dialog's message loop, so it can list the rows, press
        ' BtnMend and close the dialog.
        Dim Tick As New Timer With {.Interval = 100}
        AddHandler Tick.Tick, Sub()
                                  Dim Dialog = Application.OpenForms.OfType(Of Accounting.FrmReportMentenChartAccount)().FirstOrDefault()
                                  ' Stop, together with the Listed guard, keeps the handler from
                                  ' acting twice if a tick arrives while it is still running.
                                  If Dialog Is Nothing OrElse Listed IsNot Nothing Then Exit Sub
                                  Tick.Stop()
                                  Listed = Show(Dialog)
                                  AnswerDialogs(Sub() Find(Of Button)(Dialog, "BtnMend").PerformClick())
                                  Dialog.Close()
                              End Sub
        Tick.Start()
        Invoke(MainWindow(), "FrmMantanChartF_Click")
        Tick.Dispose()
        ' Debit 205 = the posted 200 + the 5 added above; RightDebit is the 200 worked out from
        ' the posted lines.
        Assert.Equal(205D, CDec(Row(Listed, "AccID", "1101")("Debit")))
        Assert.Equal(200D, CDec(Row(Listed, "AccID", "1101")("RightDebit")))
        ' After the mend, the stored balance is back to the 200 of the posted lines.
        Assert.Equal(200D, CDec(Scalar("Select BalanceDebit from AccountBalance where AccID='1101' and BranchID=1 and FinancialID=1")))
    End Sub

    <Fact>
    Public Sub DebitLimitOfTheCustomerCardIsSaved()
        Dim Card As New BasicData.FrmCustomers
        Find(Of TextBox)(Card, "TxtAccountNo").Text = "102"
        Dim Screen = Opened(Of Accounting.FrmDebitLimit)(Sub() Invoke(Card, "BtnDebitLimieCustomer_Click"))
        Dim Tb = Rows(Screen)
        Assert.Equal(1, Tb.Rows.Count)
        ' Typed in the grid's cell, as the user does.
        Screen.DGV.Rows(0).Cells("DebitLimit").Value = 1000
        Assert.Equal({Classes.ClsClasses.GetMsg("FinishSave")}, AnswerDialogs(Sub() Find(Of Button)(Screen, "BtnSave").PerformClick()))
        Assert.Equal(1000D, CDec(Scalar("Select MaxBalance from TreeAccount where AccID='102'")))
        Screen.Close()
    End Sub

    <Fact>
    Public Sub OpeningBalanceOfTheCustomerCardIsSavedToTheAccountAndItsMainAccount()
        ' The root's opening balance is read first rather than assumed to be the seed's 50, so
        ' this test does not depend on what other tests changed.
        Dim RootBefore = CDec(Scalar("Select StartDebit from AccountBalance where AccID='1' and BranchID=1 and FinancialID=1"))
        Dim Card As New BasicData.FrmCustomers
        Find(Of TextBox)(Card, "TxtAccountNo").Text = "104"
        Dim Screen = Opened(Of Accounting.FrmOpeningBalance)(Sub() Invoke(Card, "BtnReportOpeningBalance_Click"))
        Dim Tb = Rows(Screen)
        Assert.Equal(1, Tb.Rows.Count)
        ' Customer B (account 104) starts with no opening balance; saving 30 must add 30 to both
        ' 104 and its main account '1'.
        Screen.DGV.Rows(0).Cells("StartDebit").Value = 30
        Assert.Equal({Classes.ClsClasses.GetMsg("FinishSave")}, AnswerDialogs(Sub() Find(Of Button)(Screen, "BtnSave").PerformClick()))
        Assert.Equal(30D, CDec(Scalar("Select StartDebit from AccountBalance where AccID='104' and BranchID=1 and FinancialID=1")))
        Assert.Equal(RootBefore + 30D, CDec(Scalar("Select StartDebit from AccountBalance where AccID='1' and BranchID=1 and FinancialID=1")))
        Screen.Close()
    End Sub

    ''' <summary>A sale of 100 + 15 VAT and a purchase of 200 + 30 VAT in April.</summary>
    Private Shared Sub MakeInvoices()
        ' Both VAT tests call this, and the invoice codes are fixed; the count check keeps a
        ' second call from inserting them again.
        If CInt(Scalar("Select count(*) from AllInvoices where InvoiceCode in (8801,8802)")) > 0 Then Exit Sub
        ' Sale 8801 (FrmValue 9) is 115 with 15 tax, so 100 net. Purchase 8802 (FrmValue 12) is
        ' 230 with 30 tax, so 200 net.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,PrCuID,DateGr,NetInv,TaxAmount,FrmValue) Values (8801,8801,1,1,5001,'2026/04/01',115,15,9),(8802,8802,1,1,0,'2026/04/02',230,30,12)")
    End Sub

    <Fact>
    Public Sub VatReturnGivesTheVatDueOfThePeriod()
        MakeInvoices()
        Dim Report = OpenFromMenu(Of Accounting.FrmFormVAT)("FrmFormVAT_Click")
        Dim Sales = Row(Show(Report), "DocType", "Sales invoice")
        Assert.Equal({100D, 15D}, {CDec(Sales("Amount")), CDec(Sales("VAT"))})
        ' VAT due = sales VAT 15 − purchase VAT 30 = −15.
        Assert.Equal("Rows: 2   VATDue: -15", Report.LblTotals.Text)
    End Sub

    <Fact>
    Public Sub VatMovementsListTheInvoicesWithTheirVat()
        MakeInvoices()
        Dim Report = OpenFromMenu(Of Accounting.FrmMovementVAT)("FrmMovementVAT_Click")
        Dim Sale = Row(Show(Report), "InvoiceNo", "8801")
        Assert.Equal({"Customer A", "100", "15"}, {Sale("Name").ToString, CDec(Sale("Amount")).ToString("0"), CDec(Sale("VAT")).ToString("0")})
        ' Amount 100 + 200 = 300, VAT 15 + 30 = 45, and total 345 = 115 + 230.
        Assert.Equal("Rows: 2   Amount: 300   VAT: 45   Total: 345", Report.LblTotals.Text)
    End Sub

    <Fact>
    Public Sub ReceiptsOfTheSalesInvoiceAreThoseThatPayIt()
        Voucher(1, "102", 60D, InvoiceNo:=9)
        Voucher(1, "102", 20D, InvoiceNo:=10)
        Dim Invoice As New PointOfSales.FrmSalesInvoices
        Find(Of TextBox)(Invoice, "TxtInvoiceNo").Text = "9"
        Dim Report = Opened(Of Accounting.FrmReportOfVouchersReceipt)(Sub() Invoke(Invoice, "ToolStripMenuItem3_Click"))
        ' Only the 60 receipt names invoice 9, so Single confirms that the 20 receipt for invoice
        ' 10 is left out.
        Assert.Equal("9", Rows(Report).Rows.Cast(Of DataRow).Single()("InvoiceNo").ToString)
        Assert.Equal("Rows: 1   Amount: 60", Report.LblTotals.Text)
        Report.Close()
    End Sub
End Class
