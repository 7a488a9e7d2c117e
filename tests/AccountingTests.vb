Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Accounting part: chart of accounts, journal entries, discount vouchers, posting. The
''' screens run against the SQL Server replacement (SQL_PORT, default 1433; DB_NAME) in branch 1, year 1,
''' user 1 of the seed.
''' </summary>
Public Class AccountingTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' Drives the accounting screens in process: each test seeds rows through Scalar, opens a form,
    ''' sets its controls by name through Find, clicks its buttons and then checks tables such as
    ''' MoveGaid, MoveGaidDetails, AccountBalance, TreeAccount, AllVouchers and FxiedAssets. Screens
    ''' that raise message boxes or stay modal run inside Answering, whose timer answers them and
    ''' returns their texts, so a test can assert on the exact messages or on none. SignIn runs once
    ''' in the shared constructor, before the first test of the class touches a screen, and every
    ''' test shares the one FreshDatabase fixture. Most checks compare with counts or balances read
    ''' just before the action, not with absolute totals.
    ''' </summary>
    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>
    ''' Answers the message boxes the screens raise while Work runs (Yes, else OK) and returns their
    ''' texts, so a job that asks or refuses runs to its end.
    ''' </summary>
    Private Shared Function Answering(Work As Action) As List(Of String)
        ' Texts is filled by the Tick handler on the UI thread, so it only grows while Work pumps
        ' messages through ShowDialog, a message box or DoEvents.
        Dim Texts As New List(Of String)
        Dim Started = DateTime.Now
        ' A Windows Forms timer is used because a modal message box keeps dispatching its Tick
        ' through its own message loop; every 100 ms the handler looks at every open form.
        Dim Tick As New Timer With {.Interval = 100}
        AddHandler Tick.Tick, Sub()
                                  ' OpenForms is copied to a list first, because clicking or
                                  ' closing a form removes it from the collection while the loop
                                  ' is still running.
                                  For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                      ' A dialog still open after a minute is closed, so a test never hangs.
                                      If F.Modal AndAlso DateTime.Now > Started.AddMinutes(1) Then
                                          Texts.Add("left open: " & F.Name)
                                          F.Close()
                                          Continue For
                                      End If
                                      ' Only forms whose type name is MessageBoxForm are answered;
                                      ' any other modal form is left alone until the one-minute
                                      ' limit above closes it and records its name.
                                      If F.GetType().Name <> "MessageBoxForm" Then Continue For
                                      ' When the message form type has the private field
                                      ' msgbox_text its value is recorded through reflection;
                                      ' otherwise the form's caption is recorded instead.
                                      Dim Field = F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                      Texts.Add(If(Field Is Nothing, F.Text, CStr(Field.GetValue(F))))
                                      Dim Buttons = F.Controls.OfType(Of Button)().ToList()
                                      ' Yes is chosen first so that confirmation questions (post,
                                      ' delete) go ahead; without a Yes button the first button in
                                      ' Controls order is clicked, and a form with no button is
                                      ' closed.
                                      Dim Answer = Buttons.FirstOrDefault(Function(B) B.DialogResult = DialogResult.Yes)
                                      If Answer Is Nothing Then Answer = Buttons.FirstOrDefault()
                                      If Answer IsNot Nothing Then Answer.PerformClick() Else F.Close()
                                  Next
                              End Sub
        Tick.Start()
        Try
            Work()
            ' One more pass of the message loop lets work queued by the last click, and a last
            ' Tick, run before the timer is stopped.
            Application.DoEvents()
        Finally
            ' Stopping in Finally keeps the handler from answering boxes raised by a later test
            ' when Work throws.
            Tick.Stop()
        End Try
        Return Texts
    End Function

    ''' <summary>A saved, unposted journal entry (type 16) of two lines; returns its MoveID.</summary>
    Private Shared Function SaveEntry(DebitAcc As String, CreditAcc As String, Amount As Decimal) As String
        ' The new MoveID is the current maximum plus one (1 on an empty table) and is also used as
        ' MoveCode and as each line's DocNo.
        Dim MoveID As String = Scalar("Select isnull(Max(MoveID),0)+1 from MoveGaid").ToString
        ' The header is left unposted (Done 0) with DebitGaid and CreditGaid both set to Amount,
        ' in branch 1, financial year 1, user 1.
        Scalar("Insert into MoveGaid (MoveID,MoveCode,BranchID,DateGr,DebitGaid,CreditGaid,FinancialID,Done,TimeGa,MoveGaidType,UserID) Values (@p0,@p0,1,'2026/03/01',@p1,@p1,1,0,'10:00',0,1)", MoveID, Amount)
        ' The debit line: Amount on DebitLocal, zero credit, GaneralType 16, the document type
        ' that the post-documents tests select in CmbDocmnetType.
        Scalar("Insert into MoveGaidDetails (MovementID,AccID,DocNo,DateGr,Details,DebitLocal,CreditLocal,GaneralType,CostCenterID) Values (@p0,@p1,@p0,'2026/03/01','',@p2,0,16,0)", MoveID, DebitAcc, Amount)
        ' The credit line mirrors the debit one, so an Amount of 250 leaves 250 debit on one
        ' account and 250 credit on the other and the entry balances.
        Scalar("Insert into MoveGaidDetails (MovementID,AccID,DocNo,DateGr,Details,DebitLocal,CreditLocal,GaneralType,CostCenterID) Values (@p0,@p1,@p0,'2026/03/01','',0,@p2,16,0)", MoveID, CreditAcc, Amount)
        Return MoveID
    End Function

    Private Shared Function Balance(AccID As String, Column As String) As Decimal
        Return CDec(Scalar("Select " & Column & " from AccountBalance where AccID=@p0 and BranchID=1 and FinancialID=1", AccID))
    End Function

    <Fact>
    Public Sub TreeOfAccountsShowsTheChartUnderItsRoots()
        Using Frm As New Accounting.FrmTreeAccount
            Frm.Show()
            Application.DoEvents()
            Dim Tree = Find(Of TreeView)(Frm, "TreeViewAccount")
            ' The header node, then the top-level accounts of TreeAccount beside it.
            Assert.True(Tree.Nodes.Count >= 6)
            ' Find with searchAllChildren False looks only at the top level; the node keyed 1
            ' shows its number and name joined by " || ".
            Assert.Equal(" 1 || الأصول", Tree.Nodes.Find("1", False)(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub TreeSelectCollectsTheTickedAccounts()
        Using Frm As New Accounting.FrmTreeAccountSelect
            Frm.Show()
            Application.DoEvents()
            Dim Tree = Find(Of TreeView)(Frm, "TreeViewAccount")
            ' Find with True searches every level, so these ticks work wherever nodes 2 and 3 sit
            ' in the tree.
            Tree.Nodes.Find("2", True)(0).Checked = True
            Tree.Nodes.Find("3", True)(0).Checked = True
            Find(Of Button)(Frm, "BtnCopyAcc").PerformClick()
            ' The expected text is exactly what the button builds for these two ticks, in the
            ' screen's order, and it holds entries besides the two ticked ('2102' and '0'), so it
            ' depends on the seeded chart.
            Assert.Equal("'3','2102','2','0'", Frm.SqlAcc)
        End Using
    End Sub

    <Fact>
    Public Sub PostingAnEntryMarksItDoneAndCarriesItToTheBalances()
        EnsureAccount("101", "الصندوق", "1")
        EnsureAccount("401", "المبيعات", "4")
        ' An unposted entry of 250, debit 101 and credit 401, written straight to the tables.
        Dim MoveID = SaveEntry("101", "401", 250D)
        ' The balances are read after the save and before posting, so the check is a difference: a
        ' BalanceDebit of 1000 for 101 must read 1250 after posting.
        Dim DebitBefore = Balance("101", "BalanceDebit")
        Dim CreditBefore = Balance("401", "BalanceCredit")

        Dim Messages = Answering(Sub()
                                     Using Frm As New Accounting.FrmPostingGaid
                                         ' GaidNo and Done are set before ShowDialog; Done "True"
                                         ' posts the entry and, below, "False" takes it back.
                                         Frm.GaidNo = MoveID
                                         Frm.Done = "True"
                                         Frm.ShowDialog()
                                     End Using
                                 End Sub)
        ' Empty means no message box was raised and the dialog closed by itself, since a dialog
        ' still open after a minute adds a "left open" text.
        Assert.Empty(Messages)
        Assert.True(CBool(Scalar("Select Done from MoveGaid where MoveID=@p0", MoveID)))
        Assert.Equal(DebitBefore + 250D, Balance("101", "BalanceDebit"))
        Assert.Equal(CreditBefore + 250D, Balance("401", "BalanceCredit"))

        ' Unposting takes the amounts back out and clears Done.
        Answering(Sub()
                      Using Frm As New Accounting.FrmPostingGaid
                          Frm.GaidNo = MoveID
                          Frm.Done = "False"
                          Frm.ShowDialog()
                      End Using
                  End Sub)
        Assert.False(CBool(Scalar("Select Done from MoveGaid where MoveID=@p0", MoveID)))
        ' Only the debit side of 101 is checked after unposting; the credit balance of 401 is not
        ' read again.
        Assert.Equal(DebitBefore, Balance("101", "BalanceDebit"))
    End Sub

    ''' <summary>Runs the screen's message loop until Done is true or the time is up.</summary>
    Private Shared Sub WaitFor(Done As Func(Of Boolean), Optional Seconds As Integer = 30)
        ' Pumping with a 20 ms sleep lets the screen's work and events run without a busy spin; on
        ' timeout it simply returns, so the caller's asserts report the failure.
        Dim Until = DateTime.Now.AddSeconds(Seconds)
        While Not Done() AndAlso DateTime.Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub PostDocumentsPostsTheUnpostedEntriesShown()
        EnsureAccount("101", "الصندوق", "1")
        EnsureAccount("401", "المبيعات", "4")
        ' A fresh unposted entry of 40 that must appear among the entries the screen lists.
        Dim MoveID = SaveEntry("101", "401", 40D)
        Dim DebitBefore = Balance("101", "BalanceDebit")

        Dim Messages = Answering(Sub()
                                     Using Frm As New Accounting.FrmPostDocumnets
                                         Frm.Show()
                                         Application.DoEvents()
                                         Find(Of Control)(Frm, "DTFrom").Text = "2026/01/01"
                                         Find(Of Control)(Frm, "DTTo").Text = "2026/12/31"
                                         ' Type 16 matches the GaneralType that SaveEntry writes
                                         ' on its lines, so the new entry is among the rows shown.
                                         Find(Of ComboBox)(Frm, "CmbDocmnetType").SelectedValue = 16
                                         Find(Of Button)(Frm, "BtnShow").PerformClick()
                                         Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
                                         ' The grid must list the new entry, matched on
                                         ' InvoiceCode, before posting starts; the new row at the
                                         ' bottom is skipped.
                                         Assert.Contains(Grid.Rows.Cast(Of DataGridViewRow), Function(R) Not R.IsNewRow AndAlso R.Cells("InvoiceCode").Value.ToString = MoveID)
                                         Find(Of Button)(Frm, "BtnPost").PerformClick()
                                         ' BtnShow becoming enabled again is taken as the end of
                                         ' the posting run, waited for up to 30 seconds.
                                         WaitFor(Function() Find(Of Button)(Frm, "BtnShow").Enabled)
                                     End Using
                                 End Sub)

        Assert.Empty(Messages)
        ' Every unposted entry shown is posted, this one among them.
        Assert.True(CBool(Scalar("Select Done from MoveGaid where MoveID=@p0", MoveID)))
        ' At least, not exactly: unposted entries on account 101 left by other tests are posted in
        ' the same run and add their own debit.
        Assert.True(Balance("101", "BalanceDebit") >= DebitBefore + 40D)
    End Sub

    <Fact>
    Public Sub PrintOptionsHandBackTheCopyChosen()
        Using Frm As New Accounting.FrmOptionsPrint
            Frm.Show()
            Application.DoEvents()
            ' Index 1 of CmbType is the choice whose print label is checked below.
            Find(Of ComboBox)(Frm, "CmbType").SelectedIndex = 1
            Find(Of Button)(Frm, "BtnPrint").PerformClick()
            Assert.Equal("( سند نسخة )", Frm.TypePrint)
        End Using
    End Sub

    ''' <summary>An account of the chart that has no balance row in any branch yet.</summary>
    Private Shared Sub EnsureChartOnlyAccount(AccID As String, Name As String, MainNo As String)
        ' The balance rows are deleted in every branch first, so the account exists only in the
        ' chart whether or not it existed before.
        Scalar("Delete from AccountBalance where AccID=@p0", AccID)
        If CInt(Scalar("Select Count(*) from TreeAccount where AccID=@p0", AccID)) = 0 Then
            ' The chart row is inserted only when missing, with Name used for both the Arabic and
            ' English names and MainNo as its main account.
            Scalar("Insert into TreeAccount (AccID,AccName,AccNameEng,MainAccountNo,LevelAccount,MainOrSub,MainFinalAccount) Values (@p0,@p1,@p1,@p2,2,1,1)", AccID, Name, MainNo)
        End If
    End Sub

    <Fact>
    Public Sub CopyToBranchAddsTheTickedAccountsToTheBranch()
        ' Account 501 starts with no balance row, so any row found afterwards was made by the
        ' copy.
        EnsureChartOnlyAccount("501", "الرواتب", "5")
        Dim Messages = Answering(Sub()
                                     Using Frm As New Accounting.FrmTreeAccountCopyBranch
                                         Frm.Show()
                                         Application.DoEvents()
                                         Find(Of TreeView)(Frm, "TreeViewAccount").Nodes.Find("501", True)(0).Checked = True
                                         Find(Of Button)(Frm, "BtnCopyAcc").PerformClick()
                                     End Using
                                 End Sub)
        ' The copy raises exactly one message, the FinishCopay text, and nothing else.
        Assert.Equal(New List(Of String) From {Classes.ClsClasses.GetMsg("FinishCopay")}, Messages)
        ' Exactly one balance row in branch 1, year 1: the copy adds the account once.
        Assert.Equal(1, CInt(Scalar("Select Count(*) from AccountBalance where AccID='501' and BranchID=1 and FinancialID=1")))
        ' The balance row keeps the main account number the chart gives the account.
        Assert.Equal("5", Scalar("Select MainAccountNo from AccountBalance where AccID='501' and BranchID=1").ToString)
    End Sub

    <Fact>
    Public Sub DeleteRemovesATickedAccountWithoutSubAccounts()
        ' Account 509 has no sub-accounts, so nothing stops its deletion.
        EnsureChartOnlyAccount("509", "حساب للحذف", "5")
        Answering(Sub()
                      Using Frm As New Accounting.FrmTreeAccountDelete
                          Frm.Show()
                          Application.DoEvents()
                          Find(Of TreeView)(Frm, "TreeViewAccount").Nodes.Find("509", True)(0).Checked = True
                          ' The delete asks first; the answer is Yes.
                          Find(Of Button)(Frm, "BtnCopyAcc").PerformClick()
                      End Using
                  End Sub)
        ' The chart row is gone once the question is answered Yes.
        Assert.Equal(0, CInt(Scalar("Select Count(*) from TreeAccount where AccID='509'")))
    End Sub

    <Fact>
    Public Sub DeleteKeepsAnAccountThatHasSubAccounts()
        ' Account 201 names 2 as its main account, which gives root 2 a sub-account; the refusal's
        ' message text is not asserted.
        EnsureAccount("201", "الموردون", "2")
        Answering(Sub()
                      Using Frm As New Accounting.FrmTreeAccountDelete
                          Frm.Show()
                          Application.DoEvents()
                          Find(Of TreeView)(Frm, "TreeViewAccount").Nodes.Find("2", True)(0).Checked = True
                          Find(Of Button)(Frm, "BtnCopyAcc").PerformClick()
                      End Using
                  End Sub)
        ' Root 2 keeps its place while an account names it as its main account.
        Assert.Equal(1, CInt(Scalar("Select Count(*) from TreeAccount where AccID='2'")))
    End Sub

    <Fact>
    Public Sub PrintShowsTheEntryOfTheRowInTheReportViewer()
        EnsureAccount("101", "الصندوق", "1")
        EnsureAccount("401", "المبيعات", "4")
        Dim MoveID = SaveEntry("101", "401", 12D)
        ' -1 makes the final assert fail if the count is never reached, instead of passing on a
        ' chance zero.
        Dim Shown As Integer = -1
        Answering(Sub()
                      Using Frm As New Accounting.FrmPostDocumnets
                          Frm.Show()
                          Application.DoEvents()
                          Find(Of Control)(Frm, "DTFrom").Text = "2026/01/01"
                          Find(Of Control)(Frm, "DTTo").Text = "2026/12/31"
                          Find(Of ComboBox)(Frm, "CmbDocmnetType").SelectedValue = 16
                          Find(Of Button)(Frm, "BtnShow").PerformClick()
                          Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
                          Dim Row = Grid.Rows.Cast(Of DataGridViewRow).First(Function(R) Not R.IsNewRow AndAlso R.Cells("InvoiceCode").Value.ToString = MoveID)
                          ' The current cell is put on the entry's row, so Print uses that row's
                          ' document.
                          Grid.CurrentCell = Row.Cells("DocNo")
                          Find(Of Button)(Frm, "BtnPrint").PerformClick()
                          Application.DoEvents()
                          ' The report viewer is found by form name among the open forms; First
                          ' throws if it did not open.
                          Dim Report = Application.OpenForms.Cast(Of Form).First(Function(F) F.Name = "FrmMainReport")
                          ' The viewer lists the entry's lines (ViewMovementsEntry) in a grid.
                          Shown = GetGrids(Report).Sum(Function(G) G.Rows.Cast(Of DataGridViewRow).Count(Function(R) Not R.IsNewRow))
                          Report.Close()
                      End Using
                  End Sub)
        ' Two rows, the two lines SaveEntry wrote.
        Assert.Equal(2, Shown)
    End Sub

    ''' <summary>Adds one line to the journal entry on screen, as the user does with the Add button.</summary>
    Private Shared Sub AddLine(Frm As Form, AccID As String, Debit As String, Credit As String)
        ' A line needs a cost centre (the screen stores the chosen one with the line).
        Find(Of ComboBox)(Frm, "CmbCostCenter").SelectedValue = 1
        ' The account is chosen through SelectedValue, the account number; an empty Debit or
        ' Credit leaves that side blank.
        Find(Of ComboBox)(Frm, "CmbAccountName").SelectedValue = AccID
        Find(Of TextBox)(Frm, "TxtDebit").Text = Debit
        Find(Of TextBox)(Frm, "TxtCredit").Text = Credit
        Find(Of Button)(Frm, "BtnAddItem").PerformClick()
    End Sub

    ''' <summary>Cost centre 1 of branch 1 (MainData, MFrmValue 5).</summary>
    Private Shared Sub EnsureCostCenter()
        ' Inserted only when absent, so repeated calls never add a second cost centre 1.
        If CInt(Scalar("Select Count(*) from MainData where MFrmValue='5' and MDCode=1 and MBranchID=1")) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,PerNo) Values (1,N'المركز الرئيسي','Main centre','5',1,0)")
        End If
    End Sub

    <Fact>
    Public Sub BalancedJournalEntryIsSavedAndPosted()
        EnsureCostCenter()
        EnsureAccount("101", "الصندوق", "1")
        EnsureAccount("401", "المبيعات", "4")
        ' The count before, so the check below is that exactly one entry was added.
        Dim Before = CInt(Scalar("Select Count(*) from MoveGaid"))
        Dim Messages = Answering(Sub()
                                     Using Frm As New Accounting.FrmMovementsEntry
                                         Frm.Show()
                                         Application.DoEvents()
                                         ' New puts the screen into entry mode; without it the Add
                                         ' and Save buttons are not used on a fresh entry.
                                         Find(Of Button)(Frm, "BtnNew").PerformClick()
                                         AddLine(Frm, "101", "75", "")
                                         AddLine(Frm, "401", "", "75")
                                         ' Save asks whether to post the entry; the answer is Yes.
                                         Find(Of Button)(Frm, "BtnSave").PerformClick()
                                         Application.DoEvents()
                                     End Using
                                 End Sub)
        ' The only message is the PostGaidEntry question; a refusal would add its text here.
        Assert.Equal(New List(Of String) From {Classes.ClsClasses.GetMsg("PostGaidEntry")}, Messages)
        Assert.Equal(Before + 1, CInt(Scalar("Select Count(*) from MoveGaid")))
        ' The newest MoveID is taken as the entry just saved.
        Dim MoveID = Scalar("Select Max(MoveID) from MoveGaid").ToString
        Assert.Equal(2, CInt(Scalar("Select Count(*) from MoveGaidDetails where MovementID=@p0", MoveID)))
        ' The header holds the entry's debit total, 75 from the single debit line.
        Assert.Equal(75D, CDec(Scalar("Select DebitGaid from MoveGaid where MoveID=@p0", MoveID)))
        ' Done is set because the post question was answered Yes.
        Assert.True(CBool(Scalar("Select Done from MoveGaid where MoveID=@p0", MoveID)))
    End Sub

    <Fact>
    Public Sub UnbalancedJournalEntryIsRefused()
        EnsureCostCenter()
        EnsureAccount("101", "الصندوق", "1")
        Dim Before = CInt(Scalar("Select Count(*) from MoveGaid"))
        Dim Messages = Answering(Sub()
                                     Using Frm As New Accounting.FrmMovementsEntry
                                         Frm.Show()
                                         Application.DoEvents()
                                         Find(Of Button)(Frm, "BtnNew").PerformClick()
                                         ' A single debit line of 30 with no credit line, so debit
                                         ' 30 differs from credit 0.
                                         AddLine(Frm, "101", "30", "")
                                         Find(Of Button)(Frm, "BtnSave").PerformClick()
                                         ' Still in entry mode: Save stays enabled after the refusal.
                                         Assert.True(Find(Of Button)(Frm, "BtnSave").Enabled)
                                     End Using
                                 End Sub)
        ' The refusal (debit differs from credit), then the closing question.
        Assert.Contains(Classes.ClsClasses.GetMsg("DebitNotCreditN"), Messages)
        ' Nothing reached MoveGaid, so the refused entry left no header.
        Assert.Equal(Before, CInt(Scalar("Select Count(*) from MoveGaid")))
    End Sub

    <Fact>
    Public Sub DiscountVoucherIsSaved()
        EnsureAccount("101", "الصندوق", "1")
        ' Vouchers of this screen are counted by FrmValueVoucher 2.
        Dim Before = CInt(Scalar("Select Count(*) from AllVouchers where FrmValueVoucher=2"))
        Dim Messages = Answering(Sub()
                                     Using Frm As New Accounting.FrmDiscountVouchers
                                         Frm.Show()
                                         Application.DoEvents()
                                         Find(Of Button)(Frm, "BtnNew").PerformClick()
                                         Find(Of Control)(Frm, "TxtAccountNo").Text = "101"
                                         ' TxtNet carries the amount, which the check below finds
                                         ' as VoucherAmount on the detail line.
                                         Find(Of TextBox)(Frm, "TxtNet").Text = "20"
                                         Find(Of Button)(Frm, "BtnSave").PerformClick()
                                         Application.DoEvents()
                                     End Using
                                 End Sub)
        Assert.Empty(Messages)
        ' Exactly one voucher was added.
        Assert.Equal(Before + 1, CInt(Scalar("Select Count(*) from AllVouchers where FrmValueVoucher=2")))
        Dim VoucherID = Scalar("Select Max(VoucherID) from AllVouchers where FrmValueVoucher=2").ToString
        ' The newest type 2 voucher is taken as this one; its detail line carries account 101 and
        ' 20.
        Assert.Equal("101", Scalar("Select ToAccID from AllVouchersDetails where VoucherID=@p0", VoucherID).ToString)
        Assert.Equal(20D, CDec(Scalar("Select VoucherAmount from AllVouchersDetails where VoucherID=@p0", VoucherID)))
    End Sub

    <Fact>
    Public Sub JournalEntryIsDeletedAfterTheQuestion()
        EnsureAccount("101", "الصندوق", "1")
        EnsureAccount("401", "المبيعات", "4")
        Dim MoveID = SaveEntry("101", "401", 9D)
        Answering(Sub()
                      Using Frm As New Accounting.FrmMovementsEntry
                          ' Opened on the entry, as the documents' "journal entry" links open it.
                          Frm.DocNoR = Scalar("Select MoveCode from MoveGaid where MoveID=@p0", MoveID).ToString
                          Frm.Show()
                          Application.DoEvents()
                          ' The delete question is answered Yes by Answering's timer.
                          Find(Of Button)(Frm, "BtnDelete").PerformClick()
                      End Using
                  End Sub)
        Assert.Equal(0, CInt(Scalar("Select Count(*) from MoveGaid where MoveID=@p0", MoveID)))
        ' Both the header and its two lines are removed.
        Assert.Equal(0, CInt(Scalar("Select Count(*) from MoveGaidDetails where MovementID=@p0", MoveID)))
    End Sub

    <Fact>
    Public Sub JournalEntryPrintShowsItsLines()
        EnsureAccount("101", "الصندوق", "1")
        EnsureAccount("401", "المبيعات", "4")
        Dim MoveID = SaveEntry("101", "401", 7D)
        Dim Lines As Integer = -1
        Answering(Sub()
                      Using Frm As New Accounting.FrmMovementsEntry
                          Frm.DocNoR = Scalar("Select MoveCode from MoveGaid where MoveID=@p0", MoveID).ToString
                          Frm.Show()
                          Application.DoEvents()
                          Find(Of Button)(Frm, "BtnPrint").PerformClick()
                          Application.DoEvents()
                          Dim Report = Application.OpenForms.Cast(Of Form).First(Function(F) F.Name = "FrmMainReport")
                          Lines = GetGrids(Report).Sum(Function(G) G.Rows.Cast(Of DataGridViewRow).Count(Function(R) Not R.IsNewRow))
                          Report.Close()
                      End Using
                  End Sub)
        ' Two rows, the debit and credit lines of the seeded entry.
        Assert.Equal(2, Lines)
    End Sub

    <Fact>
    Public Sub FixedAssetRemovalIsSaved()
        EnsureAccount("101", "الصندوق", "1")
        EnsureAccount("401", "المبيعات", "4")
        ' The next AssetID, used as the asset code as well.
        Dim AssetID = Scalar("Select isnull(Max(AssetID),0)+1 from FxiedAssets").ToString
        ' The asset starts with AssetStats 0, in branch 1, with a purchase price of 1000.
        Scalar("Insert into FxiedAssets (AssetID,AssetCode,BranchID,PurchasePrice,DatestrartDep,AssetStats) Values (@p0,@p0,1,1000,'2026/01/01',0)", AssetID)
        Dim Messages = Answering(Sub()
                                     Using Frm As New Accounting.FrmFxiedAssetRemove
                                         ' The screen opens on the asset in TxtID.
                                         Find(Of TextBox)(Frm, "TxtID").Text = AssetID
                                         Frm.Show()
                                         Application.DoEvents()
                                         Find(Of Control)(Frm, "DTRemove").Text = "2026/06/30"
                                         Find(Of Control)(Frm, "TxtAccountNo").Text = "101"
                                         Find(Of Control)(Frm, "TxtAccountProfitNo").Text = "401"
                                         Find(Of TextBox)(Frm, "TxtAmountRemove").Text = "800"
                                         Find(Of Button)(Frm, "BtnSave").PerformClick()
                                         Application.DoEvents()
                                     End Using
                                 End Sub)
        ' AssetStats becomes 1 when the removal is saved.
        Assert.Equal(1, CInt(Scalar("Select AssetStats from FxiedAssets where AssetID=@p0", AssetID)))
        Assert.Equal(800D, CDec(Scalar("Select AmountRemove from FxiedAssets where AssetID=@p0", AssetID)))
        ' The removal date is stored as text in the same form it was typed.
        Assert.Equal("2026/06/30", Scalar("Select DateRemove from FxiedAssets where AssetID=@p0", AssetID).ToString)
    End Sub

    <Fact>
    Public Sub DiscountVoucherIsDeletedAfterTheQuestion()
        EnsureAccount("101", "الصندوق", "1")
        ' VoucherID counts across every voucher type, while the code below counts only type 2
        ' vouchers of branch 1, year 1.
        Dim VoucherID = Scalar("Select isnull(Max(VoucherID),0)+1 from AllVouchers").ToString
        Dim Code = Scalar("Select isnull(Max(VoucherCode),0)+1 from AllVouchers where FrmValueVoucher=2 and BranchID=1 and FinancialID=1").ToString
        ' Dated today: a voucher older than the days allowed for edits (DayNoEditInvoice) cannot be deleted.
        Scalar("Insert into AllVouchers (VoucherID,VoucherCode,BranchID,UserID,FrmValueVoucher,DateGr,DateVoucher,FinancialID,VoucherTotal) Values (@p0,@p1,1,1,2,@p2,'10:00',1,15)", VoucherID, Code, Format(Now, "yyyy/MM/dd"))
        ' One detail line for 15 on account 101, matching VoucherTotal, with TypeDoc 1.
        Scalar("Insert into AllVouchersDetails (VoucherID,ToAccID,VoucherAmount,TypeDoc) Values (@p0,'101',15,1)", VoucherID)
        Answering(Sub()
                      Using Frm As New Accounting.FrmDiscountVouchers
                          ' Called before Show with the voucher code, so the screen works on the
                          ' seeded voucher.
                          Frm.GetTypeAddj(0, Code)
                          Frm.Show()
                          Application.DoEvents()
                          Find(Of Button)(Frm, "BtnDelete").PerformClick()
                      End Using
                  End Sub)
        Assert.Equal(0, CInt(Scalar("Select Count(*) from AllVouchers where VoucherID=@p0", VoucherID)))
        ' The detail lines go with the header.
        Assert.Equal(0, CInt(Scalar("Select Count(*) from AllVouchersDetails where VoucherID=@p0", VoucherID)))
    End Sub

    <Fact>
    Public Sub TreeOfAccountsHandsBackTheAccountFound()
        EnsureAccount("101", "الصندوق", "1")
        Dim Chosen As String = ""
        Answering(Sub()
                      Using Frm As New Accounting.FrmTreeAccount
                          Frm.Show()
                          Application.DoEvents()
                          ' Typing part of the name lists the matching accounts; choosing one selects
                          ' its node, and Enter closes the search with that account.
                          Find(Of TextBox)(Frm, "TxtAccName").Text = "الصندوق"
                          Dim List = Find(Of ListBox)(Frm, "ListBoxSeach")
                          List.SelectedValue = "101"
                          ' ShowAccount is called directly, and AccNoR then holds the account
                          ' chosen in the list.
                          Frm.ShowAccount()
                          Chosen = Frm.AccNoR
                      End Using
                  End Sub)
        Assert.Equal("101", Chosen)
    End Sub

    <Fact>
    Public Sub DiscountVoucherEditKeepsItsNumberAndTakesTheNewAmount()
        EnsureAccount("101", "الصندوق", "1")
        Dim VoucherID = Scalar("Select isnull(Max(VoucherID),0)+1 from AllVouchers").ToString
        Dim Code = Scalar("Select isnull(Max(VoucherCode),0)+1 from AllVouchers where FrmValueVoucher=2 and BranchID=1 and FinancialID=1").ToString
        Scalar("Insert into AllVouchers (VoucherID,VoucherCode,BranchID,UserID,FrmValueVoucher,DateGr,DateVoucher,FinancialID,VoucherTotal) Values (@p0,@p1,1,1,2,@p2,'10:00',1,15)", VoucherID, Code, Format(Now, "yyyy/MM/dd"))
        Scalar("Insert into AllVouchersDetails (VoucherID,ToAccID,VoucherAmount,TypeDoc) Values (@p0,'101',15,1)", VoucherID)
        Answering(Sub()
                      Using Frm As New Accounting.FrmDiscountVouchers
                          Frm.GetTypeAddj(0, Code)
                          Frm.Show()
                          Application.DoEvents()
                          ' Edit puts the loaded voucher into edit mode before the amount changes.
                          Find(Of Button)(Frm, "BtnEdit").PerformClick()
                          Find(Of TextBox)(Frm, "TxtNet").Text = "18"
                          Find(Of Button)(Frm, "BtnSave").PerformClick()
                      End Using
                  End Sub)
        ' Editing keeps the voucher code it had.
        Assert.Equal(Code, Scalar("Select VoucherCode from AllVouchers where VoucherID=@p0", VoucherID).ToString)
        Assert.Equal(18D, CDec(Scalar("Select VoucherAmount from AllVouchersDetails where VoucherID=@p0", VoucherID)))
        ' Still one detail line: the edit replaces the old line instead of adding to it.
        Assert.Equal(1, CInt(Scalar("Select Count(*) from AllVouchersDetails where VoucherID=@p0", VoucherID)))
    End Sub

    <Fact>
    Public Sub DiscountVoucherPrintShowsTheVoucher()
        EnsureAccount("101", "الصندوق", "1")
        Dim VoucherID = Scalar("Select isnull(Max(VoucherID),0)+1 from AllVouchers").ToString
        Dim Code = Scalar("Select isnull(Max(VoucherCode),0)+1 from AllVouchers where FrmValueVoucher=2 and BranchID=1 and FinancialID=1").ToString
        Scalar("Insert into AllVouchers (VoucherID,VoucherCode,BranchID,UserID,FrmValueVoucher,DateGr,DateVoucher,FinancialID,VoucherTotal) Values (@p0,@p1,1,1,2,@p2,'10:00',1,15)", VoucherID, Code, Format(Now, "yyyy/MM/dd"))
        Scalar("Insert into AllVouchersDetails (VoucherID,ToAccID,VoucherAmount,TypeDoc) Values (@p0,'101',15,1)", VoucherID)
        Dim Lines As Integer = -1
        Answering(Sub()
                      Using Frm As New Accounting.FrmDiscountVouchers
                          Frm.GetTypeAddj(0, Code)
                          Frm.Show()
                          Application.DoEvents()
                          Find(Of Button)(Frm, "BtnPrint").PerformClick()
                          Application.DoEvents()
                          Dim Report = Application.OpenForms.Cast(Of Form).First(Function(F) F.Name = "FrmMainReport")
                          Lines = GetGrids(Report).Sum(Function(G) G.Rows.Cast(Of DataGridViewRow).Count(Function(R) Not R.IsNewRow))
                          Report.Close()
                      End Using
                  End Sub)
        ' One row, the voucher's single detail line.
        Assert.Equal(1, Lines)
        ' The copy is counted, so a user without permission 791 cannot print it again.
        Assert.Equal(1, CInt(Scalar("Select PrintCopyNo from AllVouchers where VoucherID=@p0", VoucherID)))
    End Sub

    <Fact>
    Public Sub DiscountVoucherOnAPurchaseInvoiceTakesItsTax()
        ' A supplier account for the purchase invoice below.
        EnsureAccount("110292", "مورد", "1")
        Dim InvID = Scalar("Select isnull(Max(InvoiceID),0)+1 from AllInvoices").ToString
        ' A supplier's purchase invoice of 115, VAT (15%) included, unpaid; the settings' VAT rate is 15.
        Scalar("Insert into AllInvoices (InvoiceID,InvoiceCode,BranchID,FinancialID,FrmValue,AccID,DateGr,NetInv,TaxAmount,ProvInvNo) Values (@p0,@p0,1,1,12,'110292','2026/03/01',115,15,'77')", InvID)
        ' The VAT rate is a system-wide setting, changed only for this test.
        Scalar("Update SettingSystem set PerSalesTax=15")
        Try
            Answering(Sub()
                          Using Frm As New Accounting.FrmDiscountVouchers
                              Frm.Show()
                              Application.DoEvents()
                              Find(Of Button)(Frm, "BtnNew").PerformClick()
                              ' A purchase document: the invoices listed are the supplier's purchase invoices.
                              Find(Of ComboBox)(Frm, "CmbTypeDoc").SelectedIndex = 1
                              Find(Of Control)(Frm, "TxtAccountNo").Text = "110292"
                              ' Browse lists the supplier's invoices in DataGridView2.
                              Find(Of Button)(Frm, "BtnBrowse").PerformClick()
                              Dim Grid = Find(Of DataGridView)(Frm, "DataGridView2")
                              ' The current cell is put on the seeded invoice, found by InvoiceID.
                              Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow).First(Function(R) R.Cells("InvoiceID").Value.ToString = InvID).Cells("InvoiceID")
                              ' DataGridView has no public way to raise CellDoubleClick, so its
                              ' protected OnCellDoubleClick is called through reflection with the
                              ' current cell's column and row, running the screen's handler that
                              ' takes the invoice into the voucher.
                              GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, New Object() {New DataGridViewCellEventArgs(Grid.CurrentCell.ColumnIndex, Grid.CurrentCell.RowIndex)})
                              Find(Of Button)(Frm, "BtnSave").PerformClick()
                              Application.DoEvents()
                          End Using
                      End Sub)
        Finally
            ' Reset to 0 even when the screen throws, so other tests run with no VAT rate.
            Scalar("Update SettingSystem set PerSalesTax=0")
        End Try
        ' The detail line that names the invoice with TypeDoc 2 leads to the voucher just saved.
        Dim VoucherID = Scalar("Select VoucherID from AllVouchersDetails where InvoiceNo=@p0 and TypeDoc=2", InvID).ToString
        ' The voucher line takes over the invoice's tax of 15.
        Assert.Equal(15D, CDec(Scalar("Select TaxAmountExp from AllVouchersDetails where VoucherID=@p0", VoucherID)))
        ' RefDocNo carries the invoice's ProvInvNo.
        Assert.Equal("77", Scalar("Select RefDocNo from AllVouchers where VoucherID=@p0", VoucherID).ToString)
    End Sub

End Class
