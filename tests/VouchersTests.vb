Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Receipt and payment vouchers: the discount voucher screen for FrmValueVoucher 1 and 0, saved from
''' their menu items with the seed's cash box (fund 1 on 1101) and posted as they are saved (PostAuto of types 15
''' and 14), and a voucher of two lines opened from the line of its journal entry. Branch 1, year 1, user 1.
''' </summary>
Public Class VouchersTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' Runs once, before the class's first test, so that Classes.SqlConstring and the PointOfSales
    ''' session are set before any Scalar call or screen opens.
    ''' </summary>
    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>Saves a new voucher of Amount on AccID from the fund's account on the screen the menu item opens;
    ''' returns the messages shown.</summary>
    Private Shared Function SaveVoucher(Of T As Accounting.FrmDiscountVouchers)(Handler As String, AccID As String, Amount As String, Optional Fund As Integer = 1101) As List(Of String)
        ' OpenFromMenu closes MainWindow's open screens first, so the screen returned here is the
        ' one this handler opened; the clicks below run inside AnswerDialogs, so a message box
        ' shown by the save is recorded instead of stopping the test.
        Dim Frm = OpenFromMenu(Of T)(Handler)
        Return AnswerDialogs(Sub()
                                 Find(Of Button)(Frm, "BtnNew").PerformClick()
                                 Find(Of Control)(Frm, "TxtAccountNo").Text = AccID
                                 Dim Funds = Find(Of ComboBox)(Frm, "CmbFund")
                                 ' A Fund of 0 clears the combo (SelectedIndex -1), which is how
                                 ' the refusal test saves without a fund; any other value is
                                 ' picked by its value, such as 1101.
                                 If Fund = 0 Then Funds.SelectedIndex = -1 Else Funds.SelectedValue = Fund
                                 Find(Of TextBox)(Frm, "TxtNet").Text = Amount
                                 ' An empty list returned from here means the save showed no box,
                                 ' which the posting tests treat as success.
                                 Find(Of Button)(Frm, "BtnSave").PerformClick()
                             End Sub)
    End Function

    ''' <summary>The debit less the credit of an account in the entry of the voucher of that code and type.</summary>
    Private Shared Function Posted(Code As Object, Type As Integer, AccID As String) As Decimal
        ' isnull turns "no posted lines" into 0 rather than a DBNull that CDec would reject. A
        ' debit reads positive and a credit negative: a receipt of 46 gives +46 on 1101 and -46 on
        ' the customer.
        Return CDec(Scalar("Select isnull(sum(DebitLocal-CreditLocal),0) from MoveGaidDetails where DocNo=@p0 and GaneralType=@p1 and AccID=@p2", Code, Type, AccID))
    End Function

    <Fact>
    Public Sub ReceiptDebitsTheFundAndCreditsTheCustomer()
        EnsureAccount("110391", "عميل", "1")
        ' Turns on automatic posting for type 15, so the save also writes the journal lines that
        ' Posted reads; without it the last two checks would read 0.
        Scalar("Update MainDataDefault set PostAuto='True' where MDDFrmValue=4 and MDDCode=15")
        Assert.Empty(SaveVoucher(Of Accounting.FrmReceiptVouchers)("FrmReceiptVouchersN_Click", "110391", "46"))
        ' The highest receipt code is taken to be the voucher just saved, which holds because the
        ' fixture starts every class on a fresh database.
        Dim Code = Scalar("Select Max(VoucherCode) from AllVouchers where FrmValueVoucher=1")
        Dim VoucherID = Scalar("Select VoucherID from AllVouchers where FrmValueVoucher=1 and VoucherCode=@p0", Code)
        Assert.Equal("1101", Scalar("Select FromAccID from AllVouchers where VoucherID=@p0", VoucherID).ToString)
        Assert.Equal("110391", Scalar("Select ToAccID from AllVouchersDetails where VoucherID=@p0", VoucherID).ToString)
        Assert.Equal(46D, CDec(Scalar("Select VoucherAmount from AllVouchersDetails where VoucherID=@p0", VoucherID)))
        Assert.Equal(46D, Posted(Code, 15, "1101"))
        Assert.Equal(-46D, Posted(Code, 15, "110391"))
    End Sub

    <Fact>
    Public Sub PaymentDebitsTheSupplierAndCreditsTheFund()
        EnsureAccount("210291", "مورد", "2")
        ' Same as for receipts, but for type 14, which the payment screen posts under.
        Scalar("Update MainDataDefault set PostAuto='True' where MDDFrmValue=4 and MDDCode=14")
        Assert.Empty(SaveVoucher(Of Accounting.FrmPaymentVouchers)("FrmPaymentVouchersN_Click", "210291", "31"))
        Dim Code = Scalar("Select Max(VoucherCode) from AllVouchers where FrmValueVoucher=0")
        Dim VoucherID = Scalar("Select VoucherID from AllVouchers where FrmValueVoucher=0 and VoucherCode=@p0", Code)
        Assert.Equal("1101", Scalar("Select FromAccID from AllVouchers where VoucherID=@p0", VoucherID).ToString)
        ' The detail row is picked by the supplier's account, because only that line's amount is
        ' checked.
        Assert.Equal(31D, CDec(Scalar("Select VoucherAmount from AllVouchersDetails where VoucherID=@p0 and ToAccID='210291'", VoucherID)))
        ' The sides are reversed from a receipt: the supplier is debited (+31) and the fund is
        ' credited (-31).
        Assert.Equal(31D, Posted(Code, 14, "210291"))
        Assert.Equal(-31D, Posted(Code, 14, "1101"))
    End Sub

    <Fact>
    Public Sub ReceiptWithoutAFundIsRefused()
        EnsureAccount("110391", "عميل", "1")
        ' The count taken before the save lets the test show a refusal as no new receipt row.
        Dim Before = CInt(Scalar("Select Count(*) from AllVouchers where FrmValueVoucher=1"))
        Dim Messages = SaveVoucher(Of Accounting.FrmReceiptVouchers)("FrmReceiptVouchersN_Click", "110391", "5", 0)
        ' Exactly one box is expected, and its text is the CashFundN message; no box, or any extra
        ' box, fails the test.
        Assert.Equal(New List(Of String) From {Classes.ClsClasses.GetMsg("CashFundN")}, Messages)
        Assert.Equal(Before, CInt(Scalar("Select Count(*) from AllVouchers where FrmValueVoucher=1")))
    End Sub

    <Fact>
    Public Sub ReceiptOfTwoLinesOpensFromItsJournalLine()
        EnsureAccount("110391", "عميل", "1")
        EnsureAccount("110392", "عميل ثان", "1")
        ' A receipt of two customers' lines (20 + 15) into the cash box, posted as its save posts it.
        Dim VoucherID = Scalar("Select isnull(Max(VoucherID),0)+1 from AllVouchers").ToString
        ' Both numbers are the next after the current highest. The code is counted per branch and
        ' year, and the ID across all vouchers.
        Dim Code = Scalar("Select isnull(Max(VoucherCode),0)+1 from AllVouchers where FrmValueVoucher=1 and BranchID=1 and FinancialID=1").ToString
        ' The header total of 35 matches the two lines below (20 + 15).
        Scalar("Insert into AllVouchers (VoucherID,VoucherCode,BranchID,UserID,FrmValueVoucher,DateGr,DateVoucher,FromAccID,FinancialID,VoucherTotal) Values (@p0,@p1,1,1,1,@p2,'10:00','1101',1,35)", VoucherID, Code, Format(Now, "yyyy/MM/dd"))
        Scalar("Insert into AllVouchersDetails (VoucherID,ToAccID,VoucherAmount,TypeDoc) Values (@p0,'110391',20,1)", VoucherID)
        Scalar("Insert into AllVouchersDetails (VoucherID,ToAccID,VoucherAmount,TypeDoc) Values (@p0,'110392',15,1)", VoucherID)
        ' Posts the voucher directly rather than through a screen; an empty list means posting
        ' showed no box.
        Assert.Empty(AnswerDialogs(Sub() Call New Classes.ClsPostingAcc().ValdationPostDoc("15", VoucherID, "35", "1")))
        Assert.Equal(35D, Posted(Code, 15, "1101"))

        ' Finds the journal entry through its detail line of type 15 whose DocNo is the voucher
        ' code.
        Dim MoveCode = Scalar("Select g.MoveCode from MoveGaid g join MoveGaidDetails d on d.MovementID=g.MoveID where d.GaneralType=15 and d.DocNo=@p0", Code).ToString
        ' The entry is handed to the screen through DocNoR before it is shown. Show runs under
        ' AnswerDialogs, so boxes shown while it loads are answered.
        Dim Entry As New Accounting.FrmMovementsEntry With {.DocNoR = MoveCode}
        AnswerDialogs(Sub() Entry.Show())
        Dim Grid = Find(Of DataGridView)(Entry, "DGVINVOICE")
        ' The new row is skipped because its cells hold Nothing, and calling ToString on Nothing
        ' would throw.
        Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow).First(Function(R) Not R.IsNewRow AndAlso R.Cells("GaneralType").Value.ToString = "15").Cells("DocNo")
        ' OnCellDoubleClick is protected. Calling it through reflection raises CellDoubleClick as
        ' a user's double-click would, with no mouse input.
        Dim Raise = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        AnswerDialogs(Sub() Raise.Invoke(Grid, New Object() {New DataGridViewCellEventArgs(0, Grid.CurrentCell.RowIndex)}))
        ' Processes pending messages so the voucher screen that the handler opened is listed in
        ' OpenForms.
        Application.DoEvents()
        ' Single fails the test if no composite receipt screen opened, or more than one did.
        Dim Voucher = Application.OpenForms.OfType(Of Accounting.FrmReceiptVouchersComposite)().Single()
        Try
            Assert.Equal(Code, Find(Of TextBox)(Voucher, "TxtEntryNo").Text)
            Assert.Equal(35D, CDec(Find(Of TextBox)(Voucher, "TxtNet").Text))
            Assert.Equal(1101, CInt(Find(Of ComboBox)(Voucher, "CmbFund").SelectedValue))
            Assert.Equal(2, Find(Of DataGridView)(Voucher, "DGVLines").Rows.Count)
            ' The screen writes back one line, so a voucher of two is not edited there.
            Assert.False(Find(Of Button)(Voucher, "BtnEdit").Enabled)
        Finally
            ' Closing in Finally, with Yes answered to any question, keeps a failed assertion from
            ' leaving screens open for later tests. The voucher is closed before the entry screen
            ' it was opened from.
            AnswerDialogs(Sub() Voucher.Close(), DialogResult.Yes)
            AnswerDialogs(Sub() Entry.Close(), DialogResult.Yes)
        End Try
    End Sub
End Class
