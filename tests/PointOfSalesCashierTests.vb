Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The cashier screens of PointOfSales: the cashier sale and return screens, against the database the program is
''' connected to (Classes.SqlConstring, from scripts/start-services.sh), in branch 1, year 1, user 1 of the seed.
''' </summary>
Public Class PointOfSalesCashierTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' A Shared constructor runs once, before the first test of the class. It signs in and zeroes
    ''' the POS warehouse and cost-centre IDs. These are shared fields, so each test sees the same
    ''' values unless a test changes them.
    ''' </summary>
    Shared Sub New()
        SignIn()
        PointOfSales.WarehousePosID = "0" : PointOfSales.CostCenterPosID = "0"
        SilentSound()
    End Sub

    ''' <summary>An empty folder under the temporary folder, set as the one the report stand-in prints into.</summary>
    Private Shared Function PrintsTo(Name As String) As String
        ' The folder sits under the system temporary path, so each test's name gives it a separate
        ' place to check.
        Dim Prints = IO.Path.Combine(IO.Path.GetTempPath(), Name)
        ' An earlier run may have left prints here. Deleting the folder means the Assert.Single
        ' checks on its files count only this test's output. The folder is not re-created at this
        ' point.
        If IO.Directory.Exists(Prints) Then IO.Directory.Delete(Prints, True)
        ' The environment variable is process-wide. Each call moves later prints to the new
        ' folder, so a test must call this before the save or print it checks.
        Environment.SetEnvironmentVariable("CRYSTAL_PRINT_DIR", Prints)
        Return Prints
    End Function

    ''' <summary>A refused entry plays POS1.wav from beside the program (Mono stops the process on a missing
    ''' one): a silent one stands there for the run.</summary>
    Private Shared Sub SilentSound()
        ' The sound file must sit next to the program, in Application.StartupPath. The test run
        ' writes it there once.
        Dim Wav = IO.Path.Combine(Application.StartupPath, "POS1.wav")
        ' A file already in place, real or written by an earlier run, is left untouched.
        If IO.File.Exists(Wav) Then Exit Sub
        Using W As New IO.BinaryWriter(IO.File.Create(Wav))
            ' This writes a standard RIFF/WAVE header. The size field 36 + 16 = 52 counts the
            ' 4-byte WAVE tag, the 24-byte fmt chunk and the 8-byte data header (36 in all), plus
            ' the 16 data bytes.
            W.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : W.Write(36 + 16) : W.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            ' The fmt chunk is 16 bytes long and describes 1-channel PCM at 8000 samples per
            ' second. The byte rate 16000 equals 8000 samples × 2 bytes each, with 2-byte blocks
            ' of 16 bits.
            W.Write(16) : W.Write(CShort(1)) : W.Write(CShort(1)) : W.Write(8000) : W.Write(16000) : W.Write(CShort(2)) : W.Write(CShort(16))
            ' The data chunk holds 16 zero bytes, which is 8 silent 16-bit samples. That is enough
            ' for the file to play.
            W.Write(Text.Encoding.ASCII.GetBytes("data")) : W.Write(16) : W.Write(New Byte(15) {})
        End Using
    End Sub

    ''' <summary>
    ''' Each test builds its own window inside a Using block, so the window is disposed even when an
    ''' assertion fails halfway.
    ''' </summary>
    <Fact>
    Public Sub ReturnCashierOpensANewReturnWithTheNextNumber()
        ' The expected number is read before the window opens, as the highest return number
        ' (FrmValue 10) in branch 1, year 1, plus one. On an empty table isnull gives 0, so the
        ' first return is 1.
        Dim Expected = CInt(Scalar("Select isnull(max(InvoiceID),0)+1 from AllInvoices where FrmValue=10 and BranchID=@p0 and FinancialID=@p1", 1, 1))
        Using Frm As New PointOfSales.FrmReturnSalesInvoicesCashier
            ' Show runs inside AnswerDialogs, so any message box raised while the window loads is
            ' answered instead of blocking. DoEvents lets the load's queued messages run before
            ' the controls are read.
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            ' The number is compared as text because the screen shows it in a TextBox.
            Assert.Equal(Expected.ToString, Find(Of TextBox)(Frm, "TxtInvoiceNo").Text)
            ' Nothing to save yet: the save button waits for a line.
            Assert.False(Find(Of Button)(Frm, "BtnSave").Enabled)
            Frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReturnCashierRefusesALineWithoutItemOrQuantity()
        ' The item exists so that the second half of the test fails on the quantity alone, not on
        ' an unknown code.
        MakeItem("RET-0", 5D, 0)
        Using Frm As New PointOfSales.FrmReturnSalesInvoicesCashier
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            Dim Add = Find(Of Button)(Frm, "BtnAddItem")
            ' No item.
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = ""
            ' Assert.Equal against a one-element array requires exactly one message, the
            ' empty-item message, from the click.
            Assert.Equal({New Classes.ClsClasses().GetMsg("CmbItemNameNotN")}, AnswerDialogs(Sub() Add.PerformClick()))
            ' An item with a quantity of 0.
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "RET-0"
            Find(Of TextBox)(Frm, "TxtQty").Text = "0"
            ' Assert.Contains is looser than the check above it: other messages may appear
            ' alongside the quantity one.
            Assert.Contains(New Classes.ClsClasses().GetMsg("EnterQunatityN"), AnswerDialogs(Sub() Add.PerformClick()))
            ' Neither refused click may leave a row in the invoice grid.
            Assert.Equal(0, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
            Frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReturnCashierReturnsASaleToStockAndPrintsIt()
        MakeItem("RET-1", 10D, 0) : MakeItem("RET-2", 20D, 0)
        ' The cash sale being returned: 2 of RET-1 at 10 and 1 of RET-2 at 20, already out of stock.
        Dim Code = CInt(Scalar("Select isnull(max(InvoiceCode),0)+1 from AllInvoices"))
        ' The next sale number is taken within FrmValue 9, branch 1, year 1. This is the number
        ' the return screen is later given to find the sale.
        Dim No = CInt(Scalar("Select isnull(max(InvoiceID),0)+1 from AllInvoices where FrmValue=9 and BranchID=1 and FinancialID=1"))
        ' The header totals match its lines: 2 × 10 + 1 × 20 = 40, with no discount, so the net is
        ' also 40. Today's date is written as yyyy/MM/dd.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,FrmValue,BranchID,FinancialID,DateGr,TimeIN,PayType,TotalInv,DiscountInv,NetInv,UserID,PrCuID,SalesManCode) values (@p0,@p1,9,1,1,@p2,'10:00',0,40,0,40,1,0,0)", Code, No, Format(Now, "yyyy/MM/dd"))
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,CostPrice,OfferItem,ProductItem,BatchNo) values (@p0,'RET-1',1,2,2,1,10,20,20,1,'0','0','')", Code)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,CostPrice,OfferItem,ProductItem,BatchNo) values (@p0,'RET-2',1,2,1,1,20,20,20,1,'0','0','')", Code)
        ' Stock is written directly, not through a sale. RET-1 starts at 98, so the 2 units
        ' returned must bring it to exactly 100.
        Scalar("Update Quantity set QuantityAv=98 where ItemID='RET-1'")
        Dim Prints = PrintsTo("CashierReturnPrints")
        ' The print setting is read before the test changes it, so the Finally block can put the
        ' old value back.
        Dim Printed = Scalar("Select ChSelectPrint from SettingSystem")
        Scalar("Update SettingSystem set ChSelectPrint='True'")
        ' The original invoice's lines are offered for return: all are taken.
        Dim Pick As New Timer With {.Interval = 50}
        AddHandler Pick.Tick, Sub()
                                  ' OpenForms is copied with ToList because the clicks can close a
                                  ' form. Closing a form while enumerating the live collection
                                  ' would change it mid-loop.
                                  For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                      ' This handler has no record of forms it already answered.
                                      ' It clicks select-all and add on every tick while the
                                      ' window stays visible.
                                      If TypeOf f Is PointOfSales.FrmShowOragnalInvoice AndAlso f.Visible Then
                                          Find(Of Button)(f, "BtnSelectAll").PerformClick()
                                          Find(Of Button)(f, "BtnAdd").PerformClick()
                                      End If
                                  Next
                              End Sub
        Pick.Start()
        Try
            Using Frm As New PointOfSales.FrmReturnSalesInvoicesCashier
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                ' The first fund is chosen before the sale number is entered. Without it the save
                ' has no cash box to use.
                Find(Of ComboBox)(Frm, "CmbFund").SelectedIndex = 0
                Find(Of TextBox)(Frm, "TxtInvoiceSalesNo").Text = No.ToString
                ' Setting Text does not fire Leave, so the handler is called by name. That is the
                ' step that loads the sale's two lines for return.
                AnswerDialogs(Sub() Invoke(Frm, "TxtInvoiceSalesNo_Leave"))
                Assert.Equal(2, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
                ' The save is answered Yes to its confirmation. The returned texts are kept only
                ' to explain a failure in the next assertion.
                Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
                ' An empty grid after saving is the sign the screen accepted and cleared the
                ' return. The joined messages show why it did not.
                Assert.True(Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count = 0, String.Join(" | ", Saved))
            End Using
        Finally
            ' Stopping the timer in Finally keeps it from acting on windows opened by later tests,
            ' even when an assertion above throws.
            Pick.Stop()
            ' Restores the print setting read before the test, whatever the outcome.
            Scalar("Update SettingSystem set ChSelectPrint=@p0", Printed)
        End Try
        ' The highest FrmValue 10 code in branch 1 is taken as the return just saved.
        Dim ReturnCode = Scalar("Select max(InvoiceCode) from AllInvoices where FrmValue=10 and BranchID=1")
        ' The return holds all three units: 2 of RET-1 and 1 of RET-2.
        Assert.Equal(3D, CDec(Scalar("Select sum(Quantity) from AllInvoicesDetails where InvoiceCode=@p0", ReturnCode)))
        ' 98 + 2 returned = 100 for RET-1.
        Assert.Equal(100D, CDec(Scalar("Select sum(QuantityAv) from Quantity where ItemID='RET-1'")))
        ' Exactly one cash-return print must land in this test's folder. The folder was emptied by
        ' PrintsTo.
        Assert.Single(IO.Directory.GetFiles(Prints, "SalesInvoicesReturnCash*"))
    End Sub
    ''' <summary>The cashier screen's payment dialog, answered as the cashier would: the whole net in cash,
    ''' or on the card through the terminal (the dialog's terminal button).</summary>
    Private Shared Function PayWith(Card As Boolean) As Timer
        ' Done.Add returns False for a form already handled. So each payment dialog is filled and
        ' confirmed once, even while it stays visible across several ticks.
        Dim Done As New HashSet(Of Form)
        ' Ticks every 50 ms. Like the other timers here it runs only while the UI thread pumps
        ' messages, which is while the payment dialog is shown modally.
        Dim Pay As New Timer With {.Interval = 50}
        AddHandler Pay.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     If TypeOf f Is PointOfSales.FrmPaymentInvoice AndAlso f.Visible AndAlso Done.Add(f) Then
                                         ' The amount typed comes from the dialog's own net, so
                                         ' the payment always equals the invoice total whatever
                                         ' the items cost.
                                         Dim Net = CType(f, PointOfSales.FrmPaymentInvoice).NetInvP
                                         If Card Then
                                             ' Cash is cleared first, so the whole net goes on the
                                             ' card and nothing is split between the two.
                                             Find(Of TextBox)(f, "TxtAmountCash").Text = "0"
                                             Find(Of TextBox)(f, "TxtAmoutBank").Text = Net
                                             ' The terminal button is pressed instead of OK, so
                                             ' the card route handles the payment.
                                             Find(Of Button)(f, "BtnVis").PerformClick()
                                         Else
                                             Find(Of TextBox)(f, "TxtAmountCash").Text = Net
                                             Find(Of Button)(f, "BtnOk").PerformClick()
                                         End If
                                     End If
                                 Next
                             End Sub
        Pay.Start()
        ' The caller owns the returned timer and must stop it, as each test does in its Finally
        ' block.
        Return Pay
    End Function

    Private Shared Sub RingUp(Frm As Form, ItemID As String, Qty As String)
        ' Typing the code alone does not look the item up. The Leave handler, called next, fills
        ' the line from the code.
        Find(Of ComboBox)(Frm, "CmbItemNo").Text = ItemID
        ' Wrapped in AnswerDialogs so that a message raised by the lookup does not block the test.
        AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
        Find(Of TextBox)(Frm, "TxtQty").Text = Qty
        ' Yes answers any confirmation the add raises. A repeated item or a low stock warning
        ' would otherwise stop the test.
        AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub CashierSellsSeveralItemsForCashWithStockJournalAndPrint()
        MakeItem("CSH-1", 10D, 0) : MakeItem("CSH-2", 20D, 0)
        ' Both settings are read before the test, so they can be put back in the Finally block.
        Dim Shown = Scalar("Select ShowPaymentPos from SettingSystem"), Printed = Scalar("Select ChSelectPrint from SettingSystem")
        ' The payment dialog is turned on so the sale goes through PayWith. Printing is turned on
        ' so the print-folder check has a file to find.
        Scalar("Update SettingSystem set ShowPaymentPos='True', ChSelectPrint='True'")
        ' Automatic posting is needed for the journal-entry count checked at the end.
        PostingOn()
        Dim Prints = PrintsTo("CashierSalePrints")
        ' The journal entries are counted before the sale, so the final check can expect exactly
        ' one more.
        Dim Entries = CInt(Scalar("Select count(*) from MoveGaid"))
        Dim Pay = PayWith(False)
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesCashier
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                ' The first fund gives the sale a cash box before any line is rung up.
                Find(Of ComboBox)(Frm, "CmbFund").SelectedIndex = 0
                ' The screen's own number is kept, so the saved invoice is found by it and not by
                ' guessing the next one.
                Dim No = Find(Of TextBox)(Frm, "TxtInvoiceNo").Text
                RingUp(Frm, "CSH-1", "2")
                RingUp(Frm, "CSH-2", "1")
                ' 2 × 10 + 1 × 20 = 40.
                Assert.Equal(40D, CDec(Find(Of TextBox)(Frm, "TxtNet").Text))
                Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
                Assert.True(Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count = 0, String.Join(" | ", Saved))
                ' The invoice is found by the number shown on screen within FrmValue 9, branch 1,
                ' year 1.
                Dim Code = Scalar("Select InvoiceCode from AllInvoices where FrmValue=9 and BranchID=1 and FinancialID=1 and InvoiceID=@p0", No)
                Assert.Equal(3D, CDec(Scalar("Select sum(Quantity) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
                ' The cash amount recorded equals the whole net, as typed by PayWith.
                Assert.Equal(40D, CDec(Scalar("Select AmountCash from AllInvoicesDetailsPayment where InvoiceCode=@p0", Code)))
            End Using
        Finally
            Pay.Stop()
            ' Only the sales posting flag (MDDCode 9) is turned back off. PostingOn also switched
            ' on MDDCode 10.
            Scalar("Update MainDataDefault set PostAuto='False' where MDDCode=9")
            ' The company account set by PostingOn is cleared here.
            Scalar("Update MainAccCompany set AccountID='0'")
            Scalar("Update SettingSystem set ShowPaymentPos=@p0, ChSelectPrint=@p1", Shown, Printed)
        End Try
        ' Selling 2 units leaves 98, so the assertion holds only if CSH-1 starts at 100 in stock.
        Assert.Equal(98D, CDec(Scalar("Select sum(QuantityAv) from Quantity where ItemID='CSH-1'")))
        ' A cash sale with posting on adds one journal entry.
        Assert.Equal(Entries + 1, CInt(Scalar("Select count(*) from MoveGaid")))
        Assert.Single(IO.Directory.GetFiles(Prints, "SalesInvoicesCash_*"))
    End Sub

    <Fact>
    Public Sub CashierTakesTheCardPaymentFromTheTerminal()
        MakeItem("CSH-3", 20D, 0)
        Dim Shown = Scalar("Select ShowPaymentPos from SettingSystem")
        ' This test turns the payment dialog on but leaves the print setting as it is.
        Scalar("Update SettingSystem set ShowPaymentPos='True'")
        ' The card network account of the branch (card type 1, method 1) and the terminal on COM1.
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='0' and MNotes='1' and MBranchID=1")) = 0 Then Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,MNotes,MAccID) values (2,N'شبكة',N'Card network','0',1,'1',0)")
        ' TypeSpan 1 and PortSpan COM1 are per-user settings. They are cleared in Finally so the
        ' terminal does not stay on for later tests.
        Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "TypeSpan", "1")
        Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "PortSpan", "COM1")
        Dim Pay = PayWith(True)
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesCashier
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                Find(Of ComboBox)(Frm, "CmbFund").SelectedIndex = 0
                Dim No = Find(Of TextBox)(Frm, "TxtInvoiceNo").Text
                RingUp(Frm, "CSH-3", "1")
                Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
                ' The third argument is the same empty-grid condition asserted after, passed to
                ' AnswerDialogs with the save.
                Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes, Function() Grid.Rows.Count = 0)
                Assert.True(Grid.Rows.Count = 0, String.Join(" | ", Saved))
                Dim Code = Scalar("Select InvoiceCode from AllInvoices where FrmValue=9 and BranchID=1 and FinancialID=1 and InvoiceID=@p0", No)
                ' The card amount equals the single line's price, 20.
                Assert.Equal(20D, CDec(Scalar("Select AmountVBank from AllInvoicesDetailsPayment where InvoiceCode=@p0", Code)))
            End Using
        Finally
            Pay.Stop()
            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "TypeSpan", "0")
            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "PortSpan", "")
            ' Only the payment-dialog setting was changed, so only it is restored.
            Scalar("Update SettingSystem set ShowPaymentPos=@p0", Shown)
        End Try
    End Sub

    <Fact>
    Public Sub CashierRefusesAQuantityOfZero()
        MakeItem("CSH-4", 5D, 0)
        Using Frm As New PointOfSales.FrmSalesInvoicesCashier
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "CSH-4"
            ' The lookup runs first, so the zero quantity is the only reason left for refusal.
            AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
            Find(Of TextBox)(Frm, "TxtQty").Text = "0"
            ' Exactly one message, the quantity one, is expected.
            Assert.Equal({New Classes.ClsClasses().GetMsg("EnterQunatityN")}, AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick()))
            Assert.Equal(0, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
            ' No item: nothing is added.
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = ""
            ' No message is asserted for the empty item, only that the grid stays empty.
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick())
            Assert.Equal(0, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
            Frm.Close()
        End Using
    End Sub

    ''' <summary>Posting of sales invoices and returns on, with the cash box (account 11) and the sales account (41).</summary>
    Private Shared Sub PostingOn()
        ' Both accounts are created only if missing, so running this before several tests adds no
        ' duplicates.
        For Each a In {"11", "41"}
            If CInt(Scalar("Select count(*) from TreeAccount where AccID=@p0", a)) = 0 Then
                ' The main account is the first digit of the ID: "1" for 11 and "4" for 41.
                ' MainFinalAccount is 2 for 11 and 1 for 41. The name columns all get the ID
                ' itself.
                Scalar("Insert into TreeAccount (AccID,AccName,AccNameEng,MainAccountNo,LevelAccount,MainOrSub,MainFinalAccount) values (@p0,@p0,@p0,@p1,2,1,@p2)", a, a.Substring(0, 1), If(a = "11", 2, 1))
                ' A zero opening and running balance for branch 1, year 1 goes with each new
                ' account.
                Scalar("Insert into AccountBalance (AccID,MainAccountNo,BranchID,FinancialID,StartDebit,StartCredit,BalanceDebit,BalanceCredit) values (@p0,@p1,1,1,0,0,0,0)", a, a.Substring(0, 1))
            End If
        Next
        ' Posting is turned on for both sales (9) and returns (10). Return tests rely on the 10.
        Scalar("Update MainDataDefault set PostAuto='True' where MDDCode in (9,10)")
        Scalar("Update MainAccCompany set AccountID='41'")
        ' The branch's fund with MNotes 2 is pointed at account 11.
        Scalar("Update MainData set MAccID=11 where MFrmValue='0' and MNotes='2' and MBranchID=1")
    End Sub

    ''' <summary>Clicks the group button, then each item's button on the POS screen's item panel.</summary>
    Private Shared Sub QuickPick(Frm As Form, ParamArray Items() As String)
        ' The group button is the one named "7" in PanelGroup. Its click fills PanelItem with the
        ' group's item buttons.
        AnswerDialogs(Sub() CType(Find(Of Panel)(Frm, "PanelGroup").Controls("7"), Button).PerformClick())
        For Each it In Items
            ' Item buttons are named by item code, so a code given twice clicks the same button
            ' twice.
            AnswerDialogs(Sub() CType(Find(Of Panel)(Frm, "PanelItem").Controls(it), Button).PerformClick(), DialogResult.Yes)
        Next
    End Sub

    ''' <summary>The POS screens' save, worked as the cashier would: the first table on the map, 2 persons on
    ''' the keypad, the payment dialog accepted with the whole net in cash
    ''' (or on the card through the terminal, the dialog's terminal button),
    ''' and on the invoice search the invoice InvoiceNo.</summary>
    Private Shared Function PosDialogs(Optional InvoiceNo As String = "", Optional Card As Boolean = False) As Timer
        ' A per-form tick counter is kept instead of a set of handled forms. This way a form is
        ' answered on its first tick and can still be cancelled later.
        Dim Ticks As New Dictionary(Of Form, Integer)
        Dim Pay As New Timer With {.Interval = 50}
        AddHandler Pay.Tick, Sub()
                                 ' OpenForms is copied because the clicks below can close forms
                                 ' during the loop.
                                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     If Not f.Visible Then Continue For
                                     ' Each visible form's count rises by one per 50 ms tick.
                                     Ticks(f) = If(Ticks.ContainsKey(f), Ticks(f), 0) + 1
                                     ' A dialog still open 5 s after its answer refused it: cancelled, so the test fails instead of waiting.
                                     If Ticks(f) = 100 AndAlso f.Modal Then
                                         Dim Undo = f.Controls.Find("BtnUndo", True)
                                         ' A single-line If: BtnUndo is clicked when the form has
                                         ' one, otherwise the form is closed.
                                         If Undo.Length > 0 Then CType(Undo(0), Button).PerformClick() Else f.Close()
                                     End If
                                     ' Only a form's first visible tick gets an answer. Ticks 2 to
                                     ' 99 do nothing, so a dialog is not answered twice.
                                     If Ticks(f) > 1 Then Continue For
                                     ' The first button in PanelTables is taken as the table.
                                     If TypeOf f Is PointOfSales.FrmRoomsMap Then CType(f.Controls("PanelTables").Controls(0), Button).PerformClick()
                                     ' In a single-line If both statements after Then belong to
                                     ' the condition. So 2 and then the confirm key are pressed
                                     ' only on the keypad.
                                     If TypeOf f Is PointOfSales.FrmNumbersAll Then Find(Of Button)(f, "C2").PerformClick() : Find(Of Button)(f, "CP").PerformClick()
                                     If TypeOf f Is PointOfSales.FrmPaymentInvoicePosSub AndAlso Card Then
                                         ' On the card route the whole net is typed into the bank
                                         ' amount before the terminal button is pressed.
                                         Find(Of TextBox)(f, "TxtAmoutBank").Text = Find(Of TextBox)(f, "TxtNet").Text
                                         Find(Of Button)(f, "BtnVis").PerformClick()
                                     ElseIf TypeOf f Is PointOfSales.FrmPaymentInvoicePosSub Then
                                         Find(Of Button)(f, "BtnOk").PerformClick()
                                     End If
                                     ' The first printer button answers the order-confirmation
                                     ' window.
                                     If TypeOf f Is PointOfSales.FrmPOSOk Then Find(Of Button)(f, "BtnPrinter1").PerformClick()
                                     If TypeOf f Is PointOfSales.FrmReportOfSalesInvoicesPOS Then
                                         ' The search screen is given the invoice number passed
                                         ' in. With the default empty number it shows nothing.
                                         Find(Of TextBox)(f, "TxtInvoiceNo").Text = InvoiceNo
                                         Find(Of Button)(f, "BtnShowInvoice").PerformClick()
                                         Find(Of Button)(f, "BtnAddInvoice").PerformClick()
                                     End If
                                 Next
                             End Sub
        Pay.Start()
        Return Pay
    End Function

    <Fact>
    Public Sub PosSellsQuickPickItemsForCashWithStockJournalAndPrint()
        ' Two items are created with their group's buttons, at prices 10 and 20.
        MakeGroupItems("POS-1", 10D, "POS-2", 20D)
        PostingOn()
        ' These settings are changed but not put back at the end of this test.
        Scalar("Update SettingSystem set ChSelectPrint='True', CloseOrderPos='True'")
        Dim Prints = PrintsTo("PosSalePrints")
        Dim Entries = CInt(Scalar("Select count(*) from MoveGaid"))
        Dim Pay = PosDialogs()
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesPos
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                Dim No = Find(Of TextBox)(Frm, "TxtInvoiceNo").Text
                ' POS-1 is picked twice. The assertion of two rows shows the second pick adds to
                ' the first line instead of making a new one.
                QuickPick(Frm, "POS-1", "POS-1", "POS-2")
                Assert.Equal(2, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
                ' 2 × 10 + 20 = 40.
                Assert.Equal(40D, CDec(Find(Of TextBox)(Frm, "TxtNet").Text))
                Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
                Assert.True(Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count = 0, String.Join(" | ", Saved))
                Dim Code = Scalar("Select InvoiceCode from AllInvoices where FrmValue=9 and BranchID=1 and FinancialID=1 and InvoiceID=@p0", No)
                Assert.Equal(3D, CDec(Scalar("Select sum(Quantity) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
                Assert.Equal(40D, CDec(Scalar("Select AmountCash from AllInvoicesDetailsPayment where InvoiceCode=@p0", Code)))
            End Using
        Finally
            Pay.Stop()
        End Try
        ' Two POS-1 units sold leave 98.
        Assert.Equal(98D, CDec(Scalar("Select sum(QuantityAv) from Quantity where ItemID='POS-1'")))
        Assert.Equal(Entries + 1, CInt(Scalar("Select count(*) from MoveGaid")))
        Assert.Single(IO.Directory.GetFiles(Prints, "SalesInvoicesCash_*"))
    End Sub

    <Fact>
    Public Sub LocalPosTakesATableOrderThatThePosThenSellsForCash()
        MakeGroupItems("LOC-1", 12D, "LOC-2", 8D)
        PostingOn()
        Scalar("Update SettingSystem set ChSelectPrint='True', CloseOrderPos='True'")
        ' Only these four settings are set here. The kitchen printer takes the first slip and the
        ' others are off.
        For Each k In {"printcashier1", "CUPE1", "CUPE2", "Sales"}
            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, k, If(k = "printcashier1", "Kitchen", "False"))
        Next
        Dim Prints = PrintsTo("LocalPosPrints")
        ' The same timer serves both screens. It picks the table and 2 persons for the order, then
        ' answers the payment for the sale.
        Dim Pay = PosDialogs()
        Try
            ' The waiter's order for table 5: two items, confirmed on the first printer; the screen closes.
            Dim Frm As New PointOfSales.FrmSalesInvoicesLocalPos
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            QuickPick(Frm, "LOC-1", "LOC-2")
            Assert.Equal(20D, CDec(Find(Of TextBox)(Frm, "TxtNet").Text))
            Dim Ordered = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
            Assert.True(Frm.IsDisposed, String.Join(" | ", Ordered))
            ' The queries look for table 5. That is where the order lands when the timer presses
            ' the first table on the map.
            Assert.Equal(20D, CDec(Scalar("Select NetInv from AllInvoices where FrmValue=29 and TablePosNo=5 and BookMark='True'")))
            ' The 2 typed on the keypad is stored in BonusPercent.
            Assert.Equal(2D, CDec(Scalar("Select BonusPercent from AllInvoices where FrmValue=29 and TablePosNo=5 and BookMark='True'")))
            ' The order slip goes to its own file name, SalesInvoicesCash1_.
            Assert.Single(IO.Directory.GetFiles(Prints, "SalesInvoicesCash1_*"))
            ' The POS opened on table 5 brings the order in and sells it for cash; the table's order is closed.
            Using Pos As New PointOfSales.FrmSalesInvoicesPos With {.SitNo = "5", .PerNo = "2"}
                AnswerDialogs(Sub()
                                  Pos.Show()
                                  Application.DoEvents()
                              End Sub)
                ' 12 + 8 = 20, brought in from the order, not picked again.
                Assert.Equal(20D, CDec(Find(Of TextBox)(Pos, "TxtNet").Text))
                Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Pos, "BtnSave").PerformClick(), DialogResult.Yes)
                Assert.True(Find(Of DataGridView)(Pos, "DGVINVOICE").Rows.Count = 0, String.Join(" | ", Saved))
            End Using
        Finally
            Pay.Stop()
            For Each k In {"printcashier1", "CUPE1", "CUPE2", "Sales"}
                Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, k, "")
            Next
        End Try
        ' The newest invoice overall must be the cash sale of 20.
        Assert.Equal(20D, CDec(Scalar("Select NetInv from AllInvoices where FrmValue=9 and InvoiceCode=(Select max(InvoiceCode) from AllInvoices)")))
        ' No open order (FrmValue 29 with BookMark) remains on any table.
        Assert.Equal(0, CInt(Scalar("Select count(*) from AllInvoices where FrmValue=29 and BookMark='True'")))
    End Sub

    <Fact>
    Public Sub ReturnPosReturnsAPosSaleToStockWithJournalAndPrint()
        MakeGroupItems("RTP-1", 10D, "RTP-2", 20D)
        PostingOn()
        Scalar("Update SettingSystem set ChSelectPrint='True', CloseOrderPos='True'")
        ' Only printcashier is set to Front for this test, and it is cleared in Finally.
        Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "printcashier", "Front")
        ' The POS sale of table 5 being returned: 2 of RTP-1 at 10 and 1 of RTP-2 at 20, already out of stock.
        Dim Code = CInt(Scalar("Select isnull(max(InvoiceCode),0)+1 from AllInvoices"))
        Dim No = CInt(Scalar("Select isnull(max(InvoiceID),0)+1 from AllInvoices where FrmValue=9 and BranchID=1 and FinancialID=1"))
        ' The sale carries table 5, BonusPercent 2 and TypeOrderPos 1, as a POS sale would.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,FrmValue,BranchID,FinancialID,DateGr,TimeIN,PayType,TotalInv,DiscountInv,NetInv,UserID,PrCuID,SalesManCode,TablePosNo,BonusPercent,TypeOrderPos) values (@p0,@p1,9,1,1,@p2,'10:00',0,40,0,40,1,0,0,5,2,1)", Code, No, Format(Now, "yyyy/MM/dd"))
        ' Each line carries tax 0 with code 'S'.
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,CostPrice,OfferItem,ProductItem,BatchNo,TaxPerItem,TaxCode) values (@p0,'RTP-1',1,2,2,1,10,20,20,1,'0','0','',0,'S')", Code)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,CostPrice,OfferItem,ProductItem,BatchNo,TaxPerItem,TaxCode) values (@p0,'RTP-2',1,2,1,1,20,20,20,1,'0','0','',0,'S')", Code)
        ' As in the cashier return test, RTP-1 starts 2 below 100.
        Scalar("Update Quantity set QuantityAv=98 where ItemID='RTP-1'")
        Dim Prints = PrintsTo("ReturnPosPrints")
        Dim Entries = CInt(Scalar("Select count(*) from MoveGaid"))
        ' The sale's number is passed so the search screen finds and adds this sale.
        Dim Pick = PosDialogs(No.ToString)
        Try
            ' The sale is found on the invoice search and brought in whole; the screen closes after the save.
            Dim Frm As New PointOfSales.FrmSalesInvoicesReturnPos
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            ' The browse button opens the invoice search. PosDialogs fills it and brings the
            ' sale's lines in.
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnBrowseOrder").PerformClick())
            Assert.Equal(2, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
            Assert.Equal(40D, CDec(Find(Of TextBox)(Frm, "TxtNet").Text))
            Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
            Assert.True(Frm.IsDisposed, String.Join(" | ", Saved))
            ' The same sale a second time: refused, with the number of its return.
            Using Again As New PointOfSales.FrmSalesInvoicesReturnPos
                AnswerDialogs(Sub()
                                  Again.Show()
                                  Application.DoEvents()
                              End Sub)
                ' The return is linked to the sale through ReturnInvoiceID = the sale's number.
                ' Its own number is part of the expected refusal text.
                Dim Returned = Scalar("Select InvoiceID from AllInvoices where FrmValue=10 and ReturnInvoiceID=@p0", No).ToString
                ' Exactly one message, the refusal text followed directly by the return's number.
                Assert.Equal({New Classes.ClsClasses().GetMsg("ReturnSalesFoundN") & Returned}, AnswerDialogs(Sub() Find(Of Button)(Again, "BtnBrowseOrder").PerformClick()))
                Assert.Equal(0, Find(Of DataGridView)(Again, "DGVINVOICE").Rows.Count)
                ' Close is answered Yes in case the screen asks to confirm leaving.
                AnswerDialogs(Sub() Again.Close(), DialogResult.Yes)
            End Using
        Finally
            Pick.Stop()
            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "printcashier", "")
        End Try
        ' The return found by its link to the sale holds all three units.
        Assert.Equal(3D, CDec(Scalar("Select sum(Quantity) from AllInvoicesDetails where InvoiceCode=(Select InvoiceCode from AllInvoices where FrmValue=10 and ReturnInvoiceID=@p0)", No)))
        ' 98 + 2 returned = 100.
        Assert.Equal(100D, CDec(Scalar("Select sum(QuantityAv) from Quantity where ItemID='RTP-1'")))
        Assert.Equal(Entries + 1, CInt(Scalar("Select count(*) from MoveGaid")))
        ' One return print in this test's folder.
        Assert.Single(IO.Directory.GetFiles(Prints, "SalesInvoicesReturnCash_*"))
    End Sub

    <Fact>
    Public Sub PosRefusesADiscountOverTheCashiersLimit()
        MakeGroupItems("POS-3", 10D)
        ' The cashier's cash discount limit is set to 1 %.
        Scalar("Update UsersData set DiscountCash=1 where UserID=1")
        ' Sales are counted before the test. A refused save must leave the count unchanged.
        Dim Sales = CInt(Scalar("Select count(*) from AllInvoices where FrmValue=9"))
        Dim Pay = PosDialogs()
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesPos
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                QuickPick(Frm, "POS-3")
                ' 2 % typed on the discount keypad, over the cashier's 1 %: the save is refused.
                AnswerDialogs(Sub() Invoke(Frm, "TxtDiscountPer_Click"))
                ' 2 % of one POS-3 at 10 is 0.2.
                Assert.Equal(0.2D, CDec(Find(Of TextBox)(Frm, "TxtDiscountAmount").Text))
                Dim Said = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick())
                ' The refusal text ends with the limit, 1.
                Assert.Equal({New Classes.ClsClasses().GetMsg("DiscountNoN") & " = % 1 "}, Said)
                ' The refused save leaves the line on screen.
                Assert.Equal(1, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            Pay.Stop()
            ' Puts the limit back to 0 for later tests.
            Scalar("Update UsersData set DiscountCash=0 where UserID=1")
        End Try
        Assert.Equal(Sales, CInt(Scalar("Select count(*) from AllInvoices where FrmValue=9")))
    End Sub

    <Fact>
    Public Sub LocalPosRefusesAnUnknownItemAndAQuantityOfZero()
        MakeGroupItems("LOC-3", 5D)
        Using Frm As New PointOfSales.FrmSalesInvoicesLocalPos
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            Dim Add = Find(Of Button)(Frm, "BtnAddItems")
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "NO-SUCH"
            ' The unknown code is refused on Leave, before any add.
            Assert.Equal({New Classes.ClsClasses().GetMsg("CmbItemNameNotN")}, AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave")))
            ' A click after the refused lookup; only the zero quantity is asserted next.
            AnswerDialogs(Sub() Add.PerformClick())
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "LOC-3"
            ' The known item is looked up first, so the zero quantity is the only fault left.
            AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
            Find(Of TextBox)(Frm, "TxtQty").Text = "0"
            Assert.Equal({New Classes.ClsClasses().GetMsg("EnterQunatityN")}, AnswerDialogs(Sub() Add.PerformClick()))
            Assert.Equal(0, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
    End Sub

    <Fact>
    Public Sub PosTakesTheCardPaymentFromTheTerminal()
        MakeGroupItems("POS-5", 15D)
        ' Posting is on for this card sale, unlike the cashier card test.
        PostingOn()
        ' The card network account of the branch (card type 1, method 1) and the terminal on COM1.
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='0' and MNotes='1' and MBranchID=1")) = 0 Then Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,MNotes,MAccID) values (2,N'شبكة',N'Card network','0',1,'1',0)")
        Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "TypeSpan", "1")
        Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "PortSpan", "COM1")
        ' The named argument leaves InvoiceNo at its default.
        Dim Pay = PosDialogs(Card:=True)
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesPos
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                Dim No = Find(Of TextBox)(Frm, "TxtInvoiceNo").Text
                QuickPick(Frm, "POS-5")
                Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
                Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes, Function() Grid.Rows.Count = 0)
                Assert.True(Grid.Rows.Count = 0, String.Join(" | ", Saved))
                Dim Code = Scalar("Select InvoiceCode from AllInvoices where FrmValue=9 and BranchID=1 and FinancialID=1 and InvoiceID=@p0", No)
                ' The card amount equals the single item's price, 15.
                Assert.Equal(15D, CDec(Scalar("Select AmountVBank from AllInvoicesDetailsPayment where InvoiceCode=@p0", Code)))
            End Using
        Finally
            Pay.Stop()
            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "TypeSpan", "0")
            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "PortSpan", "")
        End Try
    End Sub

    ''' <summary>Answers each window of type T once, as it opens (a keypad, a screen opened with ShowDialog).</summary>
    Private Shared Function OnOpen(Of T As Form)(Act As Action(Of T)) As Timer
        ' The set of forms already answered lives inside the closure. Each call of OnOpen gets its
        ' own set, so two of these timers never share answers.
        Dim Done As New HashSet(Of Form)
        Dim Tick As New Timer With {.Interval = 50}
        AddHandler Tick.Tick, Sub()
                                  For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                      ' Done.Add returns False for a form already answered, so Act
                                      ' runs once per window.
                                      If TypeOf f Is T AndAlso f.Visible AndAlso Done.Add(f) Then Act(CType(f, T))
                                  Next
                              End Sub
        Tick.Start()
        ' The caller must stop the timer. Each caller here does so in a Finally block, so later
        ' windows of type T are not answered by accident.
        Return Tick
    End Function

    Private Shared Sub Keypad(f As Form, Digits As String)
        For Each c In Digits
            ' Each character picks the button named C plus that digit. "71" presses C7 and then
            ' C1.
            Find(Of Button)(f, "C" & c).PerformClick()
        Next
        ' CP confirms what was typed.
        Find(Of Button)(f, "CP").PerformClick()
    End Sub

    ''' <summary>The local POS printers: order slips on the first printer (not split by group), bills on the cashier's.</summary>
    Private Shared Sub WaiterPrinters(Optional Clear As Boolean = False)
        ' Clear resets all six to empty. Otherwise printcashier1 gets Kitchen, printcashier gets
        ' Front, and the other four get "False".
        For Each k In {"printcashier1", "printcashier", "CUPE1", "CUPE2", "Sales", "Return"}
            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, k, If(Clear, "", If(k = "printcashier1", "Kitchen", If(k = "printcashier", "Front", "False"))))
        Next
    End Sub

    ''' <summary>The waiter's order for table 5 on the local POS screen, for 2 persons, confirmed on the first printer.</summary>
    Private Shared Sub OrderTable5(ParamArray Items() As String)
        ' The order screen gets its own dialog timer, stopped before returning. A later PosDialogs
        ' for the sale starts with fresh counts.
        Dim Pay = PosDialogs()
        Try
            ' There is no Using: the save closes and disposes the screen, and the assertion checks
            ' that.
            Dim Frm As New PointOfSales.FrmSalesInvoicesLocalPos
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            ' The item codes are handed on to QuickPick as its array of items.
            QuickPick(Frm, Items)
            Dim Ordered = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
            Assert.True(Frm.IsDisposed, String.Join(" | ", Ordered))
        Finally
            Pay.Stop()
        End Try
    End Sub

    ''' <summary>Every line of table 5's order taken back on the local POS, and the table closed.</summary>
    Private Shared Sub ReturnAllOfTable5()
        ' The returned screen is left open for the return button below.
        Dim Frm = OpenTable("5")
        ' The return screen is answered when it opens, by taking every line and saving.
        Dim Back = OnOpen(Of PointOfSales.FrmReturnSalesInvoicesLocalPos)(
            Sub(f)
                Find(Of Button)(f, "BtnSelectAll").PerformClick()
                Find(Of Button)(f, "BtnSave").PerformClick()
            End Sub)
        Try
            ' The return screen opens from this click, so the handler must already be running.
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnReturnItems").PerformClick())
        Finally
            ' Stopped right after the click, before the table screen closes.
            Back.Stop()
        End Try
        AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
    End Sub

    ''' <summary>The local POS screen on a table chosen on its keypad: the table's open order comes in.</summary>
    Private Shared Function OpenTable(Table As String) As PointOfSales.FrmSalesInvoicesLocalPos
        ' This screen is not disposed here. It is returned open, and the caller must close it.
        Dim Frm As New PointOfSales.FrmSalesInvoicesLocalPos
        AnswerDialogs(Sub()
                          Frm.Show()
                          Application.DoEvents()
                      End Sub)
        ' The keypad is answered with the table number, once per keypad window.
        Dim Keys = OnOpen(Of PointOfSales.FrmNumbersAll)(Sub(f) Keypad(f, Table))
        Try
            ' The browse button opens the keypad. The table's open order comes in once the number
            ' is confirmed.
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnBrowseTable").PerformClick())
        Finally
            Keys.Stop()
        End Try
        Return Frm
    End Function

    ''' <summary>The POS opened on a table sells its open order (cash, or card through the terminal); gives the invoice's code.</summary>
    Private Shared Function SellTable(Table As String, Optional Card As Boolean = False) As Object
        ' The timer answers the sale's dialogs, paying in cash or by card as asked.
        Dim Pay = PosDialogs(Card:=Card)
        Try
            ' SitNo is set before Show, so the screen loads that table's open order for 2 persons.
            Using Pos As New PointOfSales.FrmSalesInvoicesPos With {.SitNo = Table, .PerNo = "2"}
                AnswerDialogs(Sub()
                                  Pos.Show()
                                  Application.DoEvents()
                              End Sub)
                Dim No = Find(Of TextBox)(Pos, "TxtInvoiceNo").Text
                Dim Grid = Find(Of DataGridView)(Pos, "DGVINVOICE")
                ' The empty-grid condition is the same one asserted next.
                Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Pos, "BtnSave").PerformClick(), DialogResult.Yes, Function() Grid.Rows.Count = 0)
                Assert.True(Grid.Rows.Count = 0, String.Join(" | ", Saved))
                ' The code is read before the Using block disposes the screen and before Finally
                ' stops the timer. Both run before the caller gets the value.
                Return Scalar("Select InvoiceCode from AllInvoices where FrmValue=9 and BranchID=1 and FinancialID=1 and InvoiceID=@p0", No)
            End Using
        Finally
            Pay.Stop()
        End Try
    End Function

    ''' <summary>The card network account of the branch and the terminal on COM1 (Clear: terminal off).</summary>
    Private Shared Sub CardTerminal(Optional Clear As Boolean = False)
        ' The card network row is added only when branch 1 has none.
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='0' and MNotes='1' and MBranchID=1")) = 0 Then Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,MNotes,MAccID) values (2,N'شبكة',N'Card network','0',1,'1',0)")
        Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "TypeSpan", If(Clear, "0", "1"))
        ' Clear turns the terminal off (TypeSpan 0) and empties the port. The MainData row stays.
        Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, "PortSpan", If(Clear, "", "COM1"))
    End Sub

    <Fact>
    Public Sub LocalPosTableOrderIsPaidByCardAtThePos()
        MakeGroupItems("LCD-1", 12D, "LCD-2", 8D)
        PostingOn()
        Scalar("Update SettingSystem set CloseOrderPos='True'")
        ' Both helpers change shared settings, and the Finally block undoes both.
        WaiterPrinters() : CardTerminal()
        Try
            OrderTable5("LCD-1", "LCD-2")
            ' Paid by card, so the check is on the bank amount.
            Dim Code = SellTable("5", Card:=True)
            ' 12 + 8 = 20 on the card.
            Assert.Equal(20D, CDec(Scalar("Select AmountVBank from AllInvoicesDetailsPayment where InvoiceCode=@p0", Code)))
        Finally
            WaiterPrinters(True) : CardTerminal(True)
        End Try
        ' One LCD-1 sold leaves 99.
        Assert.Equal(99D, CDec(Scalar("Select sum(QuantityAv) from Quantity where ItemID='LCD-1'")))
        ' Selling closed the order, so no open order is left.
        Assert.Equal(0, CInt(Scalar("Select count(*) from AllInvoices where FrmValue=29 and BookMark='True'")))
    End Sub

    <Fact>
    Public Sub LocalPosReturnTakesALineBackFromTheTableOrder()
        MakeGroupItems("LRT-1", 12D, "LRT-2", 8D)
        PostingOn()
        Scalar("Update SettingSystem set ChSelectPrint='True', CloseOrderPos='True'")
        WaiterPrinters()
        Dim Prints = PrintsTo("LocalReturnPrints")
        Try
            OrderTable5("LRT-1", "LRT-2")
            ' Table 5 on the local POS; its return screen takes LRT-2 back from the order and prints the return slip.
            Dim Frm = OpenTable("5")
            ' Both ordered lines come in with the table.
            Assert.Equal(2, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
            Dim Back = OnOpen(Of PointOfSales.FrmReturnSalesInvoicesLocalPos)(
                Sub(f)
                    ' The Delete cell is set True on the LRT-2 row and False on every other row,
                    ' so only LRT-2 is taken back.
                    For Each r As DataGridViewRow In Find(Of DataGridView)(f, "DGVINVOICE").Rows
                        r.Cells("Delete").Value = (r.Cells("ItemID").Value.ToString = "LRT-2")
                    Next
                    Find(Of Button)(f, "BtnSave").PerformClick()
                End Sub)
            Try
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnReturnItems").PerformClick())
            Finally
                Back.Stop()
            End Try
            ' The return leaves LRT-1 alone in the order.
            Assert.Equal(1, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            ' The return slip gets its own file name.
            Assert.Single(IO.Directory.GetFiles(Prints, "SalesInvoicesReturnCashSubLocal_*"))
            ' The POS sells what is left: LRT-2 stays in stock.
            Dim Code = SellTable("5")
            ' Only LRT-1 at 12 is sold.
            Assert.Equal(12D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Code)))
        Finally
            WaiterPrinters(True)
        End Try
        ' LRT-1 is sold, leaving 99. LRT-2 was taken back before the sale and stays at 100.
        Assert.Equal(99D, CDec(Scalar("Select sum(QuantityAv) from Quantity where ItemID='LRT-1'")))
        Assert.Equal(100D, CDec(Scalar("Select sum(QuantityAv) from Quantity where ItemID='LRT-2'")))
    End Sub

    <Fact>
    Public Sub LocalPosGivesAnItemOfTheTableOrderFree()
        MakeGroupItems("LFR-1", 12D, "LFR-2", 8D)
        PostingOn()
        Scalar("Update SettingSystem set CloseOrderPos='True'")
        WaiterPrinters()
        Try
            OrderTable5("LFR-1", "LFR-2")
            Dim Frm = OpenTable("5")
            Dim Free = OnOpen(Of PointOfSales.FrmFreeSalesInvoicesLocalPos)(
                Sub(f)
                    For Each r As DataGridViewRow In Find(Of DataGridView)(f, "DGVINVOICE").Rows
                        ' Only LFR-2's Free cell is ticked.
                        If r.Cells("ItemID").Value.ToString = "LFR-2" Then r.Cells("Free").Value = True
                    Next
                    Find(Of Button)(f, "BtnSave").PerformClick()
                End Sub)
            Try
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnFreeItems").PerformClick())
            Finally
                Free.Stop()
            End Try
            ' With LFR-2 free, the order's net is LFR-1's 12.
            Assert.Equal(12D, CDec(Find(Of TextBox)(Frm, "TxtNet").Text))
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            ' The POS sells both, the free one at 0: both leave the stock.
            Dim Code = SellTable("5")
            Assert.Equal(12D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Code)))
            ' The free line is sold at price 0.
            Assert.Equal(0D, CDec(Scalar("Select Price from AllInvoicesDetails where InvoiceCode=@p0 and ItemID='LFR-2'", Code)))
        Finally
            WaiterPrinters(True)
        End Try
        ' LFR-2 still leaves stock although it was free: 99.
        Assert.Equal(99D, CDec(Scalar("Select sum(QuantityAv) from Quantity where ItemID='LFR-2'")))
    End Sub

    <Fact>
    Public Sub LocalPosSplitsTheTableOrderByGuestAndPrintsIt()
        MakeGroupItems("LGU-1", 12D, "LGU-2", 8D)
        PostingOn()
        Scalar("Update SettingSystem set CloseOrderPos='True'")
        WaiterPrinters()
        Dim Prints = PrintsTo("LocalGuestPrints")
        Try
            OrderTable5("LGU-1", "LGU-2")
            Dim Frm = OpenTable("5")
            ' Each line gets its guest's number on the touch keyboard; saved, then the guests' bill is printed.
            Dim Guest = 0
            ' The closure captures Guest, so each keyboard window sees the latest count.
            Dim Keys = OnOpen(Of PointOfSales.FrmKeyBored)(Sub(f)
                                                               Guest += 1
                                                               Find(Of Button)(f, "C" & Guest).PerformClick()
                                                               Find(Of Button)(f, "BtnOk").PerformClick()
                                                           End Sub)
            Dim Guests = OnOpen(Of PointOfSales.FrmGuestsSalesInvoicesLocalPos)(
                Sub(f)
                    Dim G = Find(Of DataGridView)(f, "DGVINVOICE")
                    ' Each line's guest cell is made current, and the grid's click handler is
                    ' called through reflection. Each click opens the keyboard answered by Keys.
                    For i = 0 To G.Rows.Count - 1
                        G.CurrentCell = G.Rows(i).Cells("SerialNo")
                        ' The cell event names the SerialNo column and the row's index, matching
                        ' the current cell set above.
                        f.GetType().GetMethod("DGVINVOICE_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {G, New DataGridViewCellEventArgs(G.Columns("SerialNo").Index, i)})
                    Next
                    ' Save stores the guest numbers, then print writes the guests' bill. The
                    ' window is closed by hand afterwards.
                    Find(Of Button)(f, "BtnSave").PerformClick()
                    Find(Of Button)(f, "BtnPrint").PerformClick()
                    f.Close()
                End Sub)
            Try
                ' The guests screen opens from this button. Keys must already be running too,
                ' because the keyboard opens from clicks made inside Guests' handler.
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnInvoiceDetials").PerformClick())
            Finally
                ' Both timers are stopped, whatever happened inside.
                Guests.Stop() : Keys.Stop()
            End Try
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            ' The guest numbers are read from the open order of any table.
            Dim Serial = "Select SerialNo from AllInvoicesDetails where ItemID=@p0 and InvoiceCode in (Select InvoiceCode from AllInvoices where FrmValue=29 and BookMark='True')"
            ' LGU-1 was clicked first, so it got guest 1. LGU-2 got guest 2.
            Assert.Equal("1", Scalar(Serial, "LGU-1").ToString)
            Assert.Equal("2", Scalar(Serial, "LGU-2").ToString)
            Assert.Single(IO.Directory.GetFiles(Prints, "SalesInvoicesCashDetialsTemp_*"))
            ' Selling the table clears its open order, so later tests that use table 5 start with
            ' none.
            SellTable("5")
        Finally
            WaiterPrinters(True)
        End Try
    End Sub

    ''' <summary>An open order (code Code) of table Table made straight into the tables, a line at 10 for each item, with
    ''' neither note nor guest number (NULL); Job runs on the screen T opened on that table, then the order is removed,
    ''' so the other tests' open orders stay as they are.</summary>
    Private Shared Sub OnTableOrder(Of T As {Form, New})(Code As Integer, Table As String, Items() As String, Job As Action(Of T))
        ' Code is used both as the invoice code and as its number. The fixed date and table mark
        ' it as an open table order (FrmValue 29, BookMark).
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,TotalInv,NetInv,FrmValue,PayType,BookMark,TablePosNo) Values (@p0,@p0,1,1,1,'2026/03/01','10:00',20,20,29,0,'True',@p1)", Code, Table)
        For Each Item In Items
            ' Each item is created at 10, matching the line's price.
            MakeItem(Item, 10D)
            ' NotesItem and SerialNo are written as NULL, the case these screens are tested on.
            Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,DiscountDetails,TaxDetails,BatchNo,BranchID,FinancialID,ProductItem,NotesItem,SerialNo) Values (@p0,@p1,1,2,1,1,10,10,10,0,0,'',1,1,'0',NULL,NULL)", Code, Item)
        Next
        Try
            Using F As New T
                ' The table number is set before Show, so the screen loads this table's order.
                Find(Of Label)(F, "LblSiteNo").Text = Table
                AnswerDialogs(Sub()
                                  F.Show()
                                  Application.DoEvents()
                              End Sub)
                ' Job runs while the screen is still open, before the Using block disposes it.
                Job(F)
            End Using
        Finally
            ' The order's header and lines are removed even when Job fails, so the table is left
            ' empty for the other tests.
            Scalar("Delete from AllInvoices where InvoiceCode=@p0", Code)
            Scalar("Delete from AllInvoicesDetails where InvoiceCode=@p0", Code)
        End Try
    End Sub

    ''' <summary>A line of the table's order that has no note is given free: it is saved at price 0 with the default
    ''' free note.</summary>
    <Fact>
    Public Sub FreeItemWithoutANoteIsSavedFree()
        ' Prices are read from the database after the save, not from the grid.
        Dim Price = Function(Item As String) CDec(Scalar("Select Price from AllInvoicesDetails where InvoiceCode=88001 and ItemID=@p0", Item))
        OnTableOrder(Of PointOfSales.FrmFreeSalesInvoicesLocalPos)(88001, "11", {"LFN-1", "LFN-2"},
            Sub(f)
                For Each r As DataGridViewRow In Find(Of DataGridView)(f, "DGVINVOICE").Rows
                    ' Skips the grid's new-row placeholder, whose cells are empty.
                    If Not r.IsNewRow AndAlso r.Cells("ItemID").Value.ToString = "LFN-2" Then r.Cells("Free").Value = True
                Next
                AnswerDialogs(Sub() Find(Of Button)(f, "BtnSave").PerformClick())
                Assert.Equal(0D, Price("LFN-2"))
                ' The stored note must equal the default free note text exactly.
                Assert.Equal("Free مجاني", CStr(Scalar("Select NotesItem from AllInvoicesDetails where InvoiceCode=88001 and ItemID='LFN-2'")))
                ' The line not ticked keeps its price of 10.
                Assert.Equal(10D, Price("LFN-1"))
            End Sub)
    End Sub

    ''' <summary>The guests screen opens on a table whose lines have no guest number yet: they are listed, and a guest
    ''' number saved on one line is kept and makes its group.</summary>
    <Fact>
    Public Sub GuestsScreenListsLinesWithoutAGuestNumber()
        Dim Thrown As New List(Of String)
        ' Collects the messages of exceptions reported through Application.ThreadException while
        ' the screen works.
        Dim OnError As Threading.ThreadExceptionEventHandler = Sub(s, e) Thrown.Add(e.Exception.Message)
        ' A NULL SerialNo comes back as DBNull, whose ToString is empty. That is why an unset line
        ' compares equal to "".
        Dim Serial = Function(Item As String) Scalar("Select SerialNo from AllInvoicesDetails where InvoiceCode=88002 and ItemID=@p0", Item).ToString
        AddHandler Application.ThreadException, OnError
        Try
            OnTableOrder(Of PointOfSales.FrmGuestsSalesInvoicesLocalPos)(88002, "12", {"LGN-1", "LGN-2"},
                Sub(f)
                    Dim G = Find(Of DataGridView)(f, "DGVINVOICE")
                    ' The screen must have loaded the NULL guest numbers without raising an
                    ' exception.
                    Assert.True(Thrown.Count = 0, String.Join(" | ", Thrown))
                    Dim Line = Function(Item As String) G.Rows.Cast(Of DataGridViewRow).First(Function(r) Not r.IsNewRow AndAlso r.Cells("ItemID").Value.ToString = Item)
                    ' Both lines are listed; the new-row placeholder is not counted.
                    Assert.Equal(2, G.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                    Line("LGN-2").Cells("SerialNo").Value = "2"
                    AnswerDialogs(Sub() Find(Of Button)(f, "BtnSave").PerformClick())
                    ' LGN-2, the only line with a guest number, forms group G:1.
                    Assert.Equal("G:1", Line("LGN-2").Cells("GNo").Value.ToString)
                    Assert.Equal("2", Serial("LGN-2"))
                    Assert.Equal("", Serial("LGN-1"))
                End Sub)
        Finally
            ' The handler is removed even on failure, so it does not collect errors from later
            ' tests.
            RemoveHandler Application.ThreadException, OnError
        End Try
        ' Checked again after the screen closed, to catch exceptions raised during the save or the
        ' close.
        Assert.True(Thrown.Count = 0, String.Join(" | ", Thrown))
    End Sub

    <Fact>
    Public Sub TransferSiteMovesATableOrderToAnotherTable()
        MakeGroupItems("LTR-1", 12D)
        PostingOn()
        Scalar("Update SettingSystem set CloseOrderPos='True'")
        WaiterPrinters()
        Dim Prints = PrintsTo("TransferPrints")
        Try
            OrderTable5("LTR-1")
            ' Table 6 is added as a site (MFrmValue 8). The Finally block removes it by the same
            ' name.
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) values (10,'6','6','8',1)")
            Using Frm As New PointOfSales.FrmTransferSiteLocalPos
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                Dim Table = "5"
                ' The closure reads Table each time a keypad opens, so changing Table changes what
                ' the next keypad types.
                Dim Keys = OnOpen(Of PointOfSales.FrmNumbersAll)(Sub(f) Keypad(f, Table))
                Try
                    AnswerDialogs(Sub() Invoke(Frm, "TxtTableNo_Click"))
                    ' Table 5's order brings its one line in.
                    Assert.Equal(1, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
                    ' The first destination is also 5.
                    AnswerDialogs(Sub() Invoke(Frm, "TxtTableToNo_Click"))
                    ' To the same table: refused.
                    Find(Of Button)(Frm, "BtnSelectAll").PerformClick()
                    ' A transfer to the same table is refused with exactly that one message.
                    Assert.Equal({New Classes.ClsClasses().GetMsg("DontTransferSameSite")}, AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick()))
                    Table = "6"
                    ' Table now holds "6", so this keypad types 6.
                    AnswerDialogs(Sub() Invoke(Frm, "TxtTableToNo_Click"))
                Finally
                    Keys.Stop()
                End Try
                Dim Moved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
                ' An accepted transfer closes the screen.
                Assert.True(Frm.IsDisposed, String.Join(" | ", Moved))
            End Using
            ' Exactly one open order is now on table 6.
            Assert.Equal(1, CInt(Scalar("Select count(*) from AllInvoices where FrmValue=29 and BookMark='True' and TablePosNo=6")))
            ' The move is recorded from 5 to 6.
            Assert.Equal(1, CInt(Scalar("Select count(*) from TransferSites where TablePoFromNo=5 and TablePoToNo=6")))
            Assert.Single(IO.Directory.GetFiles(Prints, "TransferOrderSite_*"))
            Dim Code = SellTable("6")
            ' Selling table 6 also clears the moved order.
            Assert.Equal(12D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Code)))
        Finally
            WaiterPrinters(True)
            Scalar("Delete from MainData where MFrmValue='8' and MName='6'")
        End Try
    End Sub

    <Fact>
    Public Sub PosSellsOnCreditToTheCustomerChosenInTheCreditDialog()
        MakeGroupItems("PCR-1", 10D)
        ' A salesman row with code 0 is added only if missing.
        If CInt(Scalar("Select count(*) from SalesManInfo where SalesManCode=0")) = 0 Then Scalar("Insert into SalesManInfo (SalesManCode,SalName,SalNameEng,BranchID) values (0,'','',1)")
        ' The credit dialog: the customer found under the salesman (the seed's customer 1), accepted.
        Dim Pick = OnOpen(Of PointOfSales.FrmPaymentInvoicePosCredit)(Sub(f) Find(Of Button)(f, "BtnOk").PerformClick())
        Dim Pay = PosDialogs()
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesPos
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                Dim No = Find(Of TextBox)(Frm, "TxtInvoiceNo").Text
                QuickPick(Frm, "PCR-1")
                ' Credit is chosen before saving, so the save opens the credit dialog.
                Find(Of RadioButton)(Frm, "RBCredit").Checked = True
                Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
                Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes, Function() Grid.Rows.Count = 0)
                Assert.True(Grid.Rows.Count = 0, String.Join(" | ", Saved))
                ' The credit sale (PayType 1) is booked to customer 1.
                Assert.Equal(1, CInt(Scalar("Select PrCuID from AllInvoices where FrmValue=9 and BranchID=1 and FinancialID=1 and InvoiceID=@p0 and PayType=1", No)))
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            Pick.Stop() : Pay.Stop()
            ' CustomerID is shared state set through the credit dialog. It is reset so later sales
            ' do not carry the customer.
            PointOfSales.CustomerID = "0"
        End Try
        ' One PCR-1 sold leaves 99.
        Assert.Equal(99D, CDec(Scalar("Select sum(QuantityAv) from Quantity where ItemID='PCR-1'")))
    End Sub

    <Fact>
    Public Sub OrderScreensShowTheOpenOrdersAndInvoices()
        MakeGroupItems("MON-1", 7D)
        ' An open POS invoice with its order number 77.
        Dim Code = CInt(Scalar("Select isnull(max(InvoiceCode),0)+1 from AllInvoices"))
        Dim No = CInt(Scalar("Select isnull(max(InvoiceID),0)+1 from AllInvoices where FrmValue=9 and BranchID=1 and FinancialID=1"))
        ' The invoice is still open (BookMark True, close flag 0) and stamped with the current
        ' time.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,FrmValue,BranchID,FinancialID,DateGr,TimeIN,PayType,TotalInv,DiscountInv,NetInv,UserID,PrCuID,SalesManCode,OrderPosNo,BookMark,TypeOrderPos,TypeCloseOrderPos) values (@p0,@p1,9,1,1,@p2,@p3,0,14,0,14,1,0,0,77,'True',1,0)", Code, No, Format(Now, "yyyy/MM/dd"), Format(Now, "HH:mm"))
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,CostPrice,OfferItem,ProductItem,BatchNo) values (@p0,'MON-1',1,2,2,1,7,14,14,1,'0','0','')", Code)
        ' The requested-orders screen lists the order and its line.
        Using Req As New PointOfSales.FrmRequstedScreen
            AnswerDialogs(Sub()
                              Req.Show()
                              Application.DoEvents()
                          End Sub)
            Dim Rows = Find(Of DataGridView)(Req, "DGVINVOICE").Rows.Cast(Of DataGridViewRow)().ToList()
            ' The order number appears on some row.
            Assert.Contains(Rows, Function(r) r.Cells("OrderPurchase").Value.ToString = "77")
            ' The line's item name starts with its code.
            Assert.Contains(Rows, Function(r) r.Cells("ItemName").Value.ToString.StartsWith("MON-1"))
            AnswerDialogs(Sub() Req.Close(), DialogResult.Yes)
        End Using
        ' The orders monitor shows the order's card; its close button closes the order.
        Using Mon As New PointOfSales.FrmRestaurantOrdersMonitor
            AnswerDialogs(Sub()
                              Mon.Show()
                              Application.DoEvents()
                          End Sub)
            Dim Close As Button = Nothing
            ' The monitor's cards may appear only after a later refresh, so the loop polls for up
            ' to 20 s.
            Dim Until = Now.AddSeconds(20)
            While Close Is Nothing AndAlso Now < Until
                ' DoEvents lets the monitor's timers and layout run between checks.
                Application.DoEvents()
                Threading.Thread.Sleep(50)
                ' The card's close button is found by its Tag, which holds the invoice code. It is
                ' searched across all nested controls.
                Close = AllControls(Mon).OfType(Of Button)().FirstOrDefault(Function(b) b.Tag IsNot Nothing AndAlso b.Tag.ToString = Code.ToString)
            End While
            Assert.NotNull(Close)
            Close.PerformClick()
            ' The close button sets the order's close flag to 1.
            Assert.Equal(1, CInt(Scalar("Select TypeCloseOrderPos from AllInvoices where InvoiceCode=@p0", Code)))
            AnswerDialogs(Sub() Mon.Close(), DialogResult.Yes)
        End Using
        ' The cashier display screen opens on the next invoice number, empty.
        Dim NextNo = CInt(Scalar("Select isnull(max(InvoiceID),0)+1 from AllInvoices where FrmValue=9 and BranchID=1 and FinancialID=1"))
        Using Dis As New PointOfSales.FrmSalesInvoicesCashierDisplay
            AnswerDialogs(Sub()
                              Dis.Show()
                              Application.DoEvents()
                          End Sub)
            ' On this screen the number is a Label, not a TextBox.
            Assert.Equal(NextNo.ToString, Find(Of Label)(Dis, "TxtInvoiceNo").Text)
            Assert.Equal(0, Find(Of DataGridView)(Dis, "DGVINVOICE").Rows.Count)
            AnswerDialogs(Sub() Dis.Close(), DialogResult.Yes)
        End Using
    End Sub

    <Fact>
    Public Sub CashierDisplaySellsSeveralItemsForCashWithStockJournalAndPrint()
        MakeItem("DSP-1", 10D, 0) : MakeItem("DSP-2", 20D, 0)
        PostingOn()
        Dim Shown = Scalar("Select ShowPaymentPos from SettingSystem"), Printed = Scalar("Select ChSelectPrint from SettingSystem")
        Scalar("Update SettingSystem set ShowPaymentPos='True', ChSelectPrint='True'")
        Dim Prints = PrintsTo("CashierDisplayPrints")
        Dim Entries = CInt(Scalar("Select count(*) from MoveGaid"))
        Dim Pay = PayWith(False)
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesCashierDisplay
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                Find(Of ComboBox)(Frm, "CmbFund").SelectedIndex = 0
                ' The number is read from the Label.
                Dim No = Find(Of Label)(Frm, "TxtInvoiceNo").Text
                ' Each item: its code, then the quantity, added as Enter on the line does.
                For Each Line In {({"DSP-1", "2"}), ({"DSP-2", "1"})}
                    Find(Of ComboBox)(Frm, "CmbItemNo").Text = Line(0)
                    AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
                    Find(Of TextBox)(Frm, "TxtQty").Text = Line(1)
                    ' BtnAddItems is called as a method, with Yes answering any confirmation.
                    AnswerDialogs(Sub() Frm.BtnAddItems(), DialogResult.Yes)
                Next
                ' 2 × 10 + 1 × 20 = 40.
                Assert.Equal(40D, CDec(Find(Of TextBox)(Frm, "TxtNet").Text))
                Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
                Assert.True(Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count = 0, String.Join(" | ", Saved))
                Dim Code = Scalar("Select InvoiceCode from AllInvoices where FrmValue=9 and BranchID=1 and FinancialID=1 and InvoiceID=@p0", No)
                Assert.Equal(3D, CDec(Scalar("Select sum(Quantity) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
                Assert.Equal(40D, CDec(Scalar("Select AmountCash from AllInvoicesDetailsPayment where InvoiceCode=@p0", Code)))
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            Pay.Stop()
            Scalar("Update SettingSystem set ShowPaymentPos=@p0, ChSelectPrint=@p1", Shown, Printed)
        End Try
        ' Two DSP-1 sold leave 98.
        Assert.Equal(98D, CDec(Scalar("Select sum(QuantityAv) from Quantity where ItemID='DSP-1'")))
        Assert.Equal(Entries + 1, CInt(Scalar("Select count(*) from MoveGaid")))
        Assert.Single(IO.Directory.GetFiles(Prints, "SalesInvoicesCash_*"))
    End Sub

    Private Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        ' Recursive: each child comes before its own descendants, depth first. The control passed
        ' in is not in the result.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>A click on the requested-orders screen's column headings closes no order, though an order's row is the
    ''' current one.</summary>
    <Fact>
    Public Sub RequestedScreenHeadingClickClosesNoOrder()
        Dim Code = CInt(Scalar("Select isnull(max(InvoiceCode),0)+1 from AllInvoices"))
        ' Order 78 is open, with code and number both set to Code.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,FrmValue,BranchID,FinancialID,DateGr,TimeIN,NetInv,OrderPosNo,BookMark,TypeOrderPos) values (@p0,@p0,9,1,1,@p1,'10:00',14,78,'True',1)", Code, Format(Now, "yyyy/MM/dd"))
        Using Req As New PointOfSales.FrmRequstedScreen
            ' Shown without DoEvents; the grid is read straight after.
            AnswerDialogs(Sub() Req.Show())
            Dim Grid = Find(Of DataGridView)(Req, "DGVINVOICE")
            ' The order's row is made current by its code.
            Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("InvoiceCode").Value.ToString = Code.ToString).Cells("OrderPurchase")
            ' Row index -1 is the column heading. Only the column index, 0, names a real column.
            Req.GetType().GetMethod("DGVINVOICE_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Req, New Object() {Grid, New DataGridViewCellEventArgs(0, -1)})
            AnswerDialogs(Sub() Req.Close())
        End Using
        ' BookMark still true: the order is still open.
        Assert.True(CBool(Scalar("Select BookMark from AllInvoices where InvoiceCode=@p0", Code)))
    End Sub

    ' Every line of a table order taken back on the local POS: the return slip lists them (printed before the order closes).
    <Fact>
    Public Sub LocalPosReturnOfTheWholeOrderPrintsItsSlip()
        MakeGroupItems("LRA-1", 12D)
        Scalar("Update SettingSystem set ChSelectPrint='True', CloseOrderPos='True'")
        WaiterPrinters()
        Dim Prints = PrintsTo("LocalReturnAllPrints")
        Try
            OrderTable5("LRA-1")
            ReturnAllOfTable5()
            ' Assert.Single also returns the one file's path. Its text must name the returned
            ' item.
            Assert.Contains("LRA-1", IO.File.ReadAllText(Assert.Single(IO.Directory.GetFiles(Prints, "SalesInvoicesReturnCashSubLocal_*"))))
        Finally
            WaiterPrinters(True)
        End Try
    End Sub

    ' A valid tax number typed with a trailing space passes the start-and-end check.
    <Fact>
    Public Sub CashierTakesATaxNumberTypedWithATrailingSpace()
        Using Frm As New PointOfSales.FrmSalesInvoicesCashier
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            Find(Of ComboBox)(Frm, "CmbFund").SelectedIndex = 0
            ' Fifteen digits followed by one space.
            Find(Of TextBox)(Frm, "TxtTaxNo").Text = "300000000000003 "
            ' The start-and-end message must not be among those raised by the validation.
            Assert.DoesNotContain(New Classes.ClsClasses().GetMsg("TaxNoStartEnd"), AnswerDialogs(Sub() Frm.Validations()))
            Frm.Close()
        End Using
    End Sub

    ' Without permission 346, a click on a line's quantity asks for no delete approval; only the delete column does.
    <Fact>
    Public Sub PosAsksNoDeleteApprovalForAClickOnTheQuantity()
        MakeGroupItems("PDL-1", 10D)
        ' SetPermission gives back the earlier permission string, so Finally can write it back.
        Dim Before = SetPermission(346, "0"c)
        Dim Asked = 0
        ' Counts the delete-approval windows opened, and closes each.
        Dim Approve = WhenShown(Of PointOfSales.FrmDeleteItemCashier)(Sub(f)
                                                                          Asked += 1
                                                                          f.Close()
                                                                      End Sub)
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesPos
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                QuickPick(Frm, "PDL-1")
                Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
                ' The click is on the Quantity cell of the first row.
                Frm.GetType().GetMethod("DGVINVOICE_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Frm, New Object() {Grid, New DataGridViewCellEventArgs(Grid.Columns("Quantity").Index, 0)})
                ' No approval window opened.
                Assert.Equal(0, Asked)
                ' The line is still there.
                Assert.Equal(1, Grid.Rows.Count)
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            Approve.Stop()
            Scalar("Update UserDataPermission set PermssisonString=@p0 where UserID=1 and BranchID=1", Before)
        End Try
    End Sub

    ' A credit sale after a card payment with commission tax (left in ObIn by the payment dialog) stores no commission tax.
    <Fact>
    Public Sub PosCreditSaleStoresNoCommissionTaxOfAnEarlierPayment()
        MakeGroupItems("PCT-1", 10D)
        If CInt(Scalar("Select count(*) from SalesManInfo where SalesManCode=0")) = 0 Then Scalar("Insert into SalesManInfo (SalesManCode,SalName,SalNameEng,BranchID) values (0,'','',1)")
        ' Commission values are placed in ObIn before the sale, as an earlier card payment would
        ' leave them.
        PointOfSales.ObIn(21) = 15 : PointOfSales.ObIn(22) = 1.5
        Dim Pick = OnOpen(Of PointOfSales.FrmPaymentInvoicePosCredit)(Sub(f) Find(Of Button)(f, "BtnOk").PerformClick())
        Dim Pay = PosDialogs()
        ' Declared outside Try so the check after it can read the number.
        Dim No = ""
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesPos
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                No = Find(Of TextBox)(Frm, "TxtInvoiceNo").Text
                QuickPick(Frm, "PCT-1")
                Find(Of RadioButton)(Frm, "RBCredit").Checked = True
                Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes, Function() Grid.Rows.Count = 0)
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            Pick.Stop() : Pay.Stop()
            PointOfSales.CustomerID = "0"
        End Try
        ' The sale is found through its header. Its payment row must show 0 commission tax.
        Assert.Equal(0D, CDec(Scalar("Select p.ComissTax from AllInvoicesDetailsPayment p join AllInvoices a on a.InvoiceCode=p.InvoiceCode where a.FrmValue=9 and a.BranchID=1 and a.FinancialID=1 and a.InvoiceID=@p0", No)))
    End Sub

    ''' <summary>One line of table 71's order moved to table 72: it becomes a new order there with an order number,
    ''' and leaves the old order.</summary>
    <Fact>
    Public Sub TransferSiteMovesOneLineAsANewNumberedOrder()
        ' Both tables are added in one statement with two value rows.
        Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) values (71,'71','71','8',1),(72,'72','72','8',1)")
        ' Order 88101 is open on table 71.
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,TotalInv,NetInv,FrmValue,PayType,BookMark,TablePosNo) Values (88101,88101,1,1,1,'2026/03/01','10:00',20,20,29,0,'True',71)")
        For Each Item In {"LTP-1", "LTP-2"}
            MakeItem(Item, 10D)
            ' Two lines at 10 each, matching the header's 20.
            Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,DiscountDetails,TaxDetails,BatchNo,BranchID,FinancialID,ProductItem,TaxCode) Values (88101,@p0,1,2,1,1,10,10,10,0,0,'',1,1,'0','S')", Item)
        Next
        Try
            Using Frm As New PointOfSales.FrmTransferSiteLocalPos
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                Dim Table = "71"
                Dim Keys = OnOpen(Of PointOfSales.FrmNumbersAll)(Sub(f) Keypad(f, Table))
                Try
                    AnswerDialogs(Sub() Invoke(Frm, "TxtTableNo_Click"))
                    ' The closure reads Table at each keypad, so the destination keypad types 72.
                    Table = "72"
                    AnswerDialogs(Sub() Invoke(Frm, "TxtTableToNo_Click"))
                Finally
                    Keys.Stop()
                End Try
                ' Only the first line's Free cell is ticked, which picks the one line that moves.
                Find(Of DataGridView)(Frm, "DGVINVOICE").Rows(0).Cells("Free").Value = True
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
            End Using
            ' The new order on 72 has a number other than 0.
            Assert.NotEqual(0, CInt(Scalar("Select OrderPosNo from AllInvoices where FrmValue=29 and BookMark='True' and TablePosNo=72")))
            ' One of the two lines stays on 88101.
            Assert.Equal(1, CInt(Scalar("Select count(*) from AllInvoicesDetails where InvoiceCode=88101")))
        Finally
            ' Lines are deleted before headers, because the subquery finds codes through the
            ' headers.
            Scalar("Delete from AllInvoicesDetails where InvoiceCode in (Select InvoiceCode from AllInvoices where FrmValue=29 and TablePosNo in (71,72))")
            Scalar("Delete from AllInvoices where FrmValue=29 and TablePosNo in (71,72)")
            Scalar("Delete from MainData where MFrmValue='8' and MName in ('71','72')")
        End Try
    End Sub

    ''' <summary>On the return screen an arrow key in the unit box adds no line; Enter adds the item.</summary>
    <Fact>
    Public Sub ReturnPosUnitBoxAddsTheItemOnEnterOnly()
        MakeItem("RKU-1", 10D)
        Using Frm As New PointOfSales.FrmSalesInvoicesReturnPos
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "RKU-1"
            AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
            ' OnKeyUp is a protected Control method. It is found through reflection so a key can
            ' be raised on the unit box without a real keystroke.
            Dim KeyUp = GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Dim Rows = Function(k As Keys)
                           ' Each call raises one key on the unit box and returns the row count
                           ' after it.
                           AnswerDialogs(Sub() KeyUp.Invoke(Find(Of ComboBox)(Frm, "CmbUnitName"), {New KeyEventArgs(k)}), DialogResult.Yes)
                           Return Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count
                       End Function
            ' Down adds nothing.
            Assert.Equal(0, Rows(Keys.Down))
            ' Enter adds the line.
            Assert.Equal(1, Rows(Keys.Enter))
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
    End Sub

    ''' <summary>Without permission 591 the cashier display screen's return button (and so F9) is locked, as on the cashier.</summary>
    <Fact>
    Public Sub CashierDisplayLocksTheReturnButtonWithoutItsPermission()
        ' Permission 591 is turned off, and the earlier string is kept for Finally.
        Dim Before = SetPermission(591, "0"c)
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesCashierDisplay
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                Assert.False(Find(Of Button)(Frm, "BtnReturnInvoice").Enabled)
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            ' Writes the earlier permission string back.
            Scalar("Update UserDataPermission set PermssisonString=@p0 where UserID=1 and BranchID=1", Before)
        End Try
    End Sub

    ''' <summary>With a flag position set, the cashier reads the item number after the scale label's flag.</summary>
    <Fact>
    Public Sub CashierFindsTheItemOfAScaleLabelWithAFlag()
        MakeItem("54321", 10D, 0)
        ' Name/value pairs, read two at a time by the loop below.
        Dim Cuts = {"PostFlag", "2", "PosCode", "7", "Price", "12", "CheckDigit", "13"}
        ' i takes 0, 2, 4, 6, writing four settings: each name with the value after it.
        For i = 0 To 6 Step 2
            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, Cuts(i), Cuts(i + 1))
        Next
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesCashier
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                ' The expected 54321 is this label's characters 3 to 7, just after its first two.
                Find(Of ComboBox)(Frm, "CmbItemNo").Text = "2054321010007"
                AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
                ' Leave replaces the label with the item number.
                Assert.Equal("54321", Find(Of ComboBox)(Frm, "CmbItemNo").Text)
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            For i = 0 To 6 Step 2
                ' The same four settings are cleared.
                Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, Cuts(i), "")
            Next
        End Try
    End Sub


    ' With both the item printers' slips (CUPE1) and the kitchen slips of each sale on, a table order prints its slip once.
    <Fact>
    Public Sub LocalPosPrintsTheKitchenSlipOnceWithBothSlipSettings()
        MakeGroupItems("LKS-1", 12D)
        Scalar("Update SettingSystem set ChSelectPrint='True', CloseOrderPos='True'")
        ' The first printer entry is pointed at Kitchen. It is blanked again in Finally.
        Scalar("Update MainData set PrintName='Kitchen' where MFrmValue='1' and MDCode=1")
        WaiterPrinters()
        ' Set after WaiterPrinters, which writes "False" to both. Reversed, the order would leave
        ' them off.
        For Each k In {"CUPE1", "Sales"}
            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, k, "True")
        Next
        Dim Prints = PrintsTo("LocalKitchenPrints")
        Try
            OrderTable5("LKS-1")
            ' One kitchen slip, not two.
            Assert.Single(IO.Directory.GetFiles(Prints, "SalesInvoicesCashSubLocal_*"))
        Finally
            WaiterPrinters(True)
            Scalar("Update MainData set PrintName='' where MFrmValue='1' and MDCode=1")
            ' The order is deleted rather than sold, lines before header, leaving table 5 empty.
            Scalar("Delete from AllInvoicesDetails where InvoiceCode in (Select InvoiceCode from AllInvoices where FrmValue=29 and TablePosNo=5 and BookMark='True')")
            Scalar("Delete from AllInvoices where FrmValue=29 and TablePosNo=5 and BookMark='True'")
        End Try
    End Sub

    ' An item with a discount offer and a quantity offer of 3, taken 2 at a time: the line is cut to 1 and carries one
    ' unit's discount.
    <Fact>
    Public Sub PosTakesTheOfferDiscountOnTheRoundedQuantity()
        MakeGroupItems("POD-1", 10D)
        ' One offer for each pay type 0 and 2.
        For Each PayType In {0, 2}
            Dim Code = CInt(Scalar("Select isnull(max(InvoiceCode),0)+1 from AllInvoices"))
            ' An offer (FrmValue 21) valid today from 00:00 to 23:59.
            Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,FrmValue,BranchID,FinancialID,DateGr,TimeIN,DateEnd,TimeDelivery,PayType,UpdatePrice) values (@p0,@p0,21,1,1,@p1,'00:00',@p1,'23:59',@p2,0)", Code, Format(Now, "yyyy/MM/dd"), PayType)
            ' Quantity 3 at 10, discount 1.
            Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,Price,DiscountDetails,BranchID,FinancialID,ProductItem,BatchNo) values (@p0,'POD-1',1,2,3,10,1,1,1,'0','')", Code)
        Next
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesPos
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                ' With no items, only the group button is clicked.
                QuickPick(Frm)
                ' The quantity 2 is set before the item is picked.
                Find(Of TextBox)(Frm, "TxtQtyNo").Text = "2"
                AnswerDialogs(Sub() CType(Find(Of Panel)(Frm, "PanelItem").Controls("POD-1"), Button).PerformClick(), DialogResult.Yes)
                Dim Row = Find(Of DataGridView)(Frm, "DGVINVOICE").Rows(0)
                ' Quantity and discount are both 1.
                Assert.Equal({1D, 1D}, {CDec(Row.Cells("Quantity").Value), CDec(Row.Cells("DiscountDetails").Value)})
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            ' Headers are deleted before lines, because the subquery finds the codes through the
            ' lines.
            Scalar("Delete from AllInvoices where FrmValue=21 and InvoiceCode in (Select InvoiceCode from AllInvoicesDetails where ItemID='POD-1')")
            Scalar("Delete from AllInvoicesDetails where ItemID='POD-1'")
        End Try
    End Sub


    ' With both the item printers' slips (CUPE1) and the kitchen slips of each return on, a local POS return prints
    ' its slip once.
    <Fact>
    Public Sub LocalPosReturnPrintsTheKitchenSlipOnceWithBothSlipSettings()
        MakeGroupItems("LRK-1", 12D)
        Scalar("Update SettingSystem set ChSelectPrint='True', CloseOrderPos='True'")
        Scalar("Update MainData set PrintName='Kitchen' where MFrmValue='1' and MDCode=1")
        WaiterPrinters()
        Dim Prints = PrintsTo("LocalReturnKitchenPrints")
        Try
            OrderTable5("LRK-1")
            ' Switched on only after the order, so only the return sees both settings.
            For Each k In {"CUPE1", "Return"}
                Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, k, "True")
            Next
            ReturnAllOfTable5()
            ' One return slip, not two.
            Assert.Single(IO.Directory.GetFiles(Prints, "SalesInvoicesReturnCashSubLocal_*"))
        Finally
            WaiterPrinters(True)
            Scalar("Update MainData set PrintName='' where MFrmValue='1' and MDCode=1")
        End Try
    End Sub
End Class
