Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Purchases part: the screens other parts open from it (provider search, purchase
''' prices, expenses of an invoice, purchase returns and orders, the contract text). They run
''' against the SQL Server replacement (SQL_PORT, default 1433) in branch 1, year 1, user 1.
''' </summary>
Public Class PurchasesTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' The sign-in runs once per class, before any test's screen is opened.
    ''' </summary>
    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>A number no earlier run used, for the keys of the rows a test writes.</summary>
    Private Shared Function NewNo() As Integer
        ' The result is one above the larger of (highest InvoiceCode + 1000) and the highest
        ' MDCode. For example, codes up to 9105 and MDCode 83 give 10106. The same number is used
        ' as both a MainData code and an invoice code, so it must clear both maxima. The 1000 gap
        ' leaves room for the Tag + 500 order code used later. isnull turns the NULL of two empty
        ' tables into 0, giving 1.
        Return CInt(Val(Scalar("Select isnull(Max(v),0) from (Select Max(InvoiceCode)+1000 v from AllInvoices union all Select Max(MDCode) from MainData) t"))) + 1
    End Function

    ''' <summary>A control of a screen by its field name (the screens keep their controls Friend).</summary>
    Private Shared Function Ctl(Of T)(Frm As Object, Name As String) As T
        ' Designer controls declared Friend WithEvents are exposed by VB as properties, hence
        ' GetProperty. A wrong name leaves P as Nothing and fails on GetValue, and a wrong T fails
        ' in CType.
        Dim P = Frm.GetType().GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        Return CType(P.GetValue(Frm), T)
    End Function

    ''' <summary>
    ''' Unlike the reports fixture, the line goes to warehouse 1, at a fixed date, with PrCuID
    ''' defaulting to 0. NetInv is Qty * Price, e.g. 3 x 7 = 21 for the return test.
    ''' </summary>
    Private Shared Sub AddDocument(Code As Integer, No As Integer, FrmValue As Integer, ItemID As String, Qty As Double, Price As Double, Optional PrCuID As Integer = 0)
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,PrCuID,DateGr,Note,NetInv) values (@p0,@p1,1,1,@p2,@p3,'2026/12/14','test',@p4)",
               Code, No, FrmValue, PrCuID, Qty * Price)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,BranchID,FinancialID) values (@p0,@p1,1,1,@p2,1,@p3,@p4,@p4,1,1)",
               Code, ItemID, Qty, Price, Qty * Price)
    End Sub

    Private Shared Sub Run(Frm As Object, Name As String)
        ' The handler is called directly with the form as sender and EventArgs.Empty, so only
        ' handlers taking (Object, EventArgs) can be run this way. An unknown name throws.
        Frm.GetType().GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(Frm, New Object() {Frm, EventArgs.Empty})
    End Sub

    ''' <summary>Two items (A and B + Tag) with a unit, and a fund (account 1), all numbered Tag.</summary>
    Private Shared Sub AddItems(Tag As Integer)
        ' Both rows share MDCode Tag and differ by MFrmValue: 1 for the unit, 0 for the fund,
        ' whose MAccID is 1. This lets one number select the unit in UnitsItems and the fund in
        ' CmbFund.
        Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,MAccID) values (@p0,N'حبة','Piece','1',1,'0'),(@p0,N'صندوق','Fund','0',1,'1')", Tag)
        Scalar("Insert into Items (ItemID,ItemName,ItemNameEng,MDCodeUnit) values (@p0,N'صنف أ','Item A',@p2),(@p1,N'صنف ب','Item B',@p2)", "A" & Tag, "B" & Tag, Tag)
        ' Each item has the one unit, at a factor of 1, marked as its default.
        Scalar("Insert into UnitsItems (ItemID,UnitID,BranchID,Qty,UnitDefaut) values (@p0,@p2,1,1,1),(@p1,@p2,1,1,1)", "A" & Tag, "B" & Tag, Tag)
    End Sub

    ''' <summary>Types one item line on the invoice screen (item, warehouse 2, quantity, price) and adds it.</summary>
    Private Shared Sub AddLine(Frm As Purchases.FrmPurchaseInvoices, ItemID As String, Qty As String, Price As String)
        ' Setting Text in code does not raise Leave, so CmbItemNo_Leave is invoked by hand. It
        ' runs before the warehouse, quantity and price are set, so it sees only the item.
        AnswerDialogs(Sub()
                          Ctl(Of ComboBox)(Frm, "CmbItemNo").Text = ItemID
                          Run(Frm, "CmbItemNo_Leave")
                          Ctl(Of ComboBox)(Frm, "CmbWarehoseName").SelectedValue = 2
                          Ctl(Of TextBox)(Frm, "TxtQty").Text = Qty
                          Ctl(Of TextBox)(Frm, "TxtPrice").Text = Price
                          Ctl(Of Button)(Frm, "BtnAddItem").PerformClick()
                      End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>A cash purchase invoice of 3 x A at 10 and 3 x B at 10, entered and saved on the screen; returns the screen.</summary>
    Private Shared Function SaveInvoice(Tag As Integer, Optional OrderNo As String = "") As Purchases.FrmPurchaseInvoices
        ' The items must exist before the lines name them. The fund is picked by SelectedValue
        ' Tag, the fund code AddItems wrote. The two lines total 3 x 10 + 3 x 10 = 60. The screen
        ' is returned still open, and each caller closes it.
        AddItems(Tag)
        Dim Frm As New Purchases.FrmPurchaseInvoices
        AnswerDialogs(Sub() Frm.Show(), DialogResult.Yes)
        AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnNew").PerformClick(), DialogResult.Yes)
        Ctl(Of ComboBox)(Frm, "CmbFund").SelectedValue = Tag
        Ctl(Of TextBox)(Frm, "TxtOrderNo").Text = OrderNo
        AddLine(Frm, "A" & Tag, "3", "10")
        AddLine(Frm, "B" & Tag, "3", "10")
        AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
        Return Frm
    End Function

    <Fact>
    Public Sub PurchaseInvoiceWithSeveralItemsIsSavedAndReopened()
        Dim Frm = SaveInvoice(NewNo())
        ' TxtID holds the InvoiceCode that keys the detail rows, and TxtInvoiceNo holds the
        ' document number used to reopen it.
        Dim Code As String = Ctl(Of TextBox)(Frm, "TxtID").Text, No As String = Ctl(Of TextBox)(Frm, "TxtInvoiceNo").Text
        AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        Assert.Equal(2, CInt(Scalar("select count(*) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
        ' The saved purchase invoice carries FrmValue 12, and its net is 30 + 30 = 60.
        Assert.Equal(60.0, CDbl(Scalar("select NetInv from AllInvoices where InvoiceCode=@p0 and FrmValue=12", Code)))
        Dim Reopened As New Purchases.FrmPurchaseInvoices
        ' The invoice number is handed over before Show, so the screen opens on the saved document
        ' rather than a new one.
        Reopened.GetTypeAddj("", No)
        AnswerDialogs(Sub() Reopened.Show(), DialogResult.Yes)
        Assert.Equal(Code, Ctl(Of TextBox)(Reopened, "TxtID").Text)
        ' One grid row is expected per saved line.
        Assert.Equal(2, Ctl(Of DataGridView)(Reopened, "DGVINVOICE").Rows.Count)
        AnswerDialogs(Sub() Reopened.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub PurchaseInvoiceSaveWritesItsJournalEntry()
        Dim Tag As Integer = NewNo()
        ' Posting of purchase invoices on: cash purchases (setting 2) to account 5, the fund's account 1.
        Scalar("Update MainAccCompany set AccountID='5' where AccountValue=2")
        Scalar("Update MainDataDefault set PostAuto='True' where MDDCode=12")
        Try
            Dim Frm = SaveInvoice(Tag)
            Dim No As String = Ctl(Of TextBox)(Frm, "TxtInvoiceNo").Text
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            ' The entry is found through its detail lines, by document type 12 and the invoice
            ' number as DocNo, and its MovementID links to the MoveGaid header.
            Dim MoveID = Scalar("select MovementID from MoveGaidDetails where GaneralType=12 and DocNo=@p0", No)
            Assert.NotNull(MoveID)
            Assert.Equal(60D, CDec(Scalar("select DebitGaid from MoveGaid where MoveID=@p0", MoveID)))
            Assert.Equal(1, CInt(Scalar("select UserID from MoveGaid where MoveID=@p0", MoveID)))
            ' The entry balances: 60 is debited to purchases account 5 and 60 credited to account
            ' 1, the fund's MAccID from AddItems.
            Assert.Equal(60D, CDec(Scalar("select sum(DebitLocal) from MoveGaidDetails where MovementID=@p0 and AccID='5'", MoveID)))
            Assert.Equal(60D, CDec(Scalar("select sum(CreditLocal) from MoveGaidDetails where MovementID=@p0 and AccID='1'", MoveID)))
        Finally
            Scalar("Update MainDataDefault set PostAuto='False' where MDDCode=12")
            Scalar("Update MainAccCompany set AccountID='0' where AccountValue=2")
        End Try
    End Sub

    ''' <summary>Post Doc over a period of today lists the purchase saved today (not posted at Save) when its time boxes
    ''' are empty, as they open, and posts it; a "from" time after the purchase's time leaves it out.</summary>
    <Fact>
    Public Sub PostDocListsAndPostsAPurchaseOfToday()
        ' Only the account is set. PostAuto stays off, so the save writes no entry and the invoice
        ' waits for Post Doc.
        Scalar("Update MainAccCompany set AccountID='5' where AccountValue=2")
        Try
            Dim Frm = SaveInvoice(NewNo())
            Dim No As String = Ctl(Of TextBox)(Frm, "TxtInvoiceNo").Text
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            Dim Post = OpenFromMenu(Of Accounting.FrmPostDocumnets)("FrmPostDoc_Click")
            Find(Of Control)(Post, "DTFrom").Text = Format(Today, "yyyy/MM/dd")
            Find(Of Control)(Post, "DTTo").Text = Format(Today, "yyyy/MM/dd")
            ' Each call clicks Show again and looks for a grid row of type 12 with this invoice's
            ' number, skipping the new-row placeholder. Val tolerates a text or numeric FrmValue
            ' cell.
            Dim Listed = Function()
                             AnswerDialogs(Sub() Find(Of Button)(Post, "BtnShow").PerformClick())
                             Return Find(Of DataGridView)(Post, "DGVINVOICE").Rows.Cast(Of DataGridViewRow).Any(Function(R) Not R.IsNewRow AndAlso Val(R.Cells("FrmValue").Value) = 12 AndAlso R.Cells("DocNo").Value.ToString = No)
                         End Function
            ' The 23:59 check runs first and the empty box second, so the last listing before
            ' posting is the one that contains the purchase.
            Find(Of Control)(Post, "FromTime").Text = "23:59"
            Assert.False(Listed())
            Find(Of Control)(Post, "FromTime").Text = ""
            Assert.True(Listed())
            ' BtnPost is clicked with Yes answers, and AnswerDialogs also receives a condition
            ' that reads BtnShow.Enabled.
            AnswerDialogs(Sub() Find(Of Button)(Post, "BtnPost").PerformClick(), DialogResult.Yes, Function() Find(Of Button)(Post, "BtnShow").Enabled)
            Dim MoveID = Scalar("select MovementID from MoveGaidDetails where GaneralType=12 and DocNo=@p0", No)
            ' Posting from this screen writes the same debit to account 5 and credit to account 1
            ' as an automatic post at save would.
            Assert.Equal(60D, CDec(Scalar("select sum(DebitLocal) from MoveGaidDetails where MovementID=@p0 and AccID='5'", MoveID)))
            Assert.Equal(60D, CDec(Scalar("select sum(CreditLocal) from MoveGaidDetails where MovementID=@p0 and AccID='1'", MoveID)))
        Finally
            Scalar("Update MainAccCompany set AccountID='0' where AccountValue=2")
        End Try
    End Sub

    <Fact>
    Public Sub SalesInvoiceSaveWritesItsJournalEntry()
        Dim Tag As Integer = NewNo()
        AddItems(Tag)
        ' Each item gets a sales price of 20 and 50 in stock in warehouse 2, so 2 of each can be
        ' sold: 2 x 20 + 2 x 20 = 80.
        Scalar("Update UnitsItems set UnitSalesPrice=20 where ItemID in (@p0,@p1)", "A" & Tag, "B" & Tag)
        Scalar("Insert into Quantity (WareHouseID,ItemID,BranchID,QuantityAv,BatchNo) values (2,@p0,1,50,''),(2,@p1,1,50,'')", "A" & Tag, "B" & Tag)
        ' Posting of sales invoices on: cash sales (setting 0) to account 4, the fund's account 1.
        Scalar("Update MainAccCompany set AccountID='4' where AccountValue=0")
        Scalar("Update MainDataDefault set PostAuto='True' where MDDCode=9")
        Dim No As String
        Try
            Using Frm As New PointOfSales.FrmSalesInvoices
                AnswerDialogs(Sub() Frm.Show(), DialogResult.Yes)
                AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnNew").PerformClick(), DialogResult.Yes)
                Ctl(Of ComboBox)(Frm, "CmbTypeInvoice").SelectedIndex = 0
                Ctl(Of ComboBox)(Frm, "CmbFund").SelectedValue = Tag
                For Each It In {"A" & Tag, "B" & Tag}
                    Ctl(Of ComboBox)(Frm, "CmbItemNo").Text = It
                    AnswerDialogs(Sub() Run(Frm, "CmbItemNo_Leave"), DialogResult.Yes)
                    Ctl(Of TextBox)(Frm, "TxtQty").Text = "2"
                    AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnAddItem").PerformClick(), DialogResult.Yes)
                Next
                ' The number is read from the box before Save and then used to find the saved row
                ' and its entry.
                No = Ctl(Of TextBox)(Frm, "TxtInvoiceNo").Text
                Dim Saved = AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
                ' Whatever AnswerDialogs collected during the save is joined into the failure
                ' message, and it is shown only when the count is not 1.
                Assert.True(CInt(Scalar("select count(*) from AllInvoices where FrmValue=9 and InvoiceID=@p0", No)) = 1, String.Join(" | ", Saved))
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            Scalar("Update MainDataDefault set PostAuto='False' where MDDCode=9")
            Scalar("Update MainAccCompany set AccountID='0' where AccountValue=0")
        End Try
        ' The journal asserts come after Finally, so the settings are already restored when they
        ' run.
        Dim MoveID = Scalar("select MovementID from MoveGaidDetails where GaneralType=9 and DocNo=@p0", No)
        Assert.NotNull(MoveID)
        ' The sale reverses the purchase's sides: 80 is debited to fund account 1 and 80 credited
        ' to sales account 4.
        Assert.Equal(80D, CDec(Scalar("select DebitGaid from MoveGaid where MoveID=@p0", MoveID)))
        Assert.Equal(80D, CDec(Scalar("select sum(DebitLocal) from MoveGaidDetails where MovementID=@p0 and AccID='1'", MoveID)))
        Assert.Equal(80D, CDec(Scalar("select sum(CreditLocal) from MoveGaidDetails where MovementID=@p0 and AccID='4'", MoveID)))
    End Sub

    <Fact>
    Public Sub PurchaseInvoiceIsEditedAfterReopening()
        Dim Tag As Integer = NewNo()
        Dim Saved = SaveInvoice(Tag)
        Dim Code As String = Ctl(Of TextBox)(Saved, "TxtID").Text, No As String = Ctl(Of TextBox)(Saved, "TxtInvoiceNo").Text
        AnswerDialogs(Sub() Saved.Close(), DialogResult.Yes)
        Dim Frm As New Purchases.FrmPurchaseInvoices
        Frm.GetTypeAddj("", No)
        AnswerDialogs(Sub() Frm.Show(), DialogResult.Yes)
        ' Reopening by number and clicking BtnEdit puts the saved invoice back into editing before
        ' a line is added.
        AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnEdit").PerformClick(), DialogResult.Yes)
        AddLine(Frm, "A" & Tag, "5", "4")
        AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
        AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        ' The extra 5 x A is stored as a third detail row rather than merged into the existing A
        ' line.
        Assert.Equal(3, CInt(Scalar("select count(*) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
        ' The net becomes 60 + 5 x 4 = 80.
        Assert.Equal(80.0, CDbl(Scalar("select NetInv from AllInvoices where InvoiceCode=@p0 and FrmValue=12", Code)))
        ' CashierID holds Tag, the code the fund combo was set to in SaveInvoice.
        Assert.Equal(Tag, CInt(Scalar("select CashierID from AllInvoices where InvoiceCode=@p0", Code)))
    End Sub

    <Fact>
    Public Sub SerialDialogOfALineHandsItsNoteBackToTheInvoice()
        Dim Frm = SaveInvoice(NewNo())
        Dim Code As String = Ctl(Of TextBox)(Frm, "TxtID").Text
        ' The invoice is still open after the save, so BtnEdit makes its lines editable again.
        AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnEdit").PerformClick(), DialogResult.Yes)
        Dim Grid = Ctl(Of DataGridView)(Frm, "DGVINVOICE")
        ' The row chosen is the A line, the one whose NotesItem is checked at the end.
        Dim Row = Grid.Rows.Cast(Of DataGridViewRow).First(Function(R) Convert.ToString(R.Cells("ItemID").Value).StartsWith("A"))
        Grid.CurrentCell = Row.Cells("BrSer")
        ' The line's serial dialog (PointOfSales.FrmInvoiceSerialNo) is modal: a timer types the note and saves.
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               Dim Dlg = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(F) TypeOf F Is PointOfSales.FrmInvoiceSerialNo)
                               If Dlg Is Nothing Then Return
                               T.Stop()
                               Ctl(Of TextBox)(Dlg, "TxtNote").Text = "note " & Code
                               Ctl(Of Button)(Dlg, "BtnSave").PerformClick()
                           End Sub
        T.Start()
        ' The click handler is invoked with the BrSer column and the A row, as a real click on
        ' that cell would be. The call returns only after the timer's save closes the dialog.
        AnswerDialogs(Sub() Frm.GetType().GetMethod("DGVINVOICE_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Frm, New Object() {Grid, New DataGridViewCellEventArgs(Grid.Columns("BrSer").Index, Row.Index)}), DialogResult.Yes)
        T.Dispose()
        AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
        AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        ' The note typed in the dialog must reach the A line's NotesItem through the grid and the
        ' second save.
        Assert.Equal("note " & Code, Convert.ToString(Scalar("select NotesItem from AllInvoicesDetails where InvoiceCode=@p0 and ItemID like 'A%'", Code)))
    End Sub

    ''' <summary>Measures of operation 5 (first less second, times third) whose second is the item's weight: the weight
    ''' comes in, the first and third are typed, and the total handed back is worked out.</summary>
    <Fact>
    Public Sub SerialDialogWorksOutTheTotalWithTheItemsWeight()
        Dim Tag = NewNo()
        MakeItem("W" & Tag, 10D)
        ' The item's weight of 2.5 is what the dialog fills into the weight measure.
        Scalar("Update Items Set IteWeight=2.5 Where ItemID=@p0", "W" & Tag)
        ' The dialog lists every measure (MainData kind 16): these four, removed afterwards.
        Scalar("Insert Into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,OprType,WeightAdd,ChAddQty) Values (@p0,N'Length',N'Length',16,1,5,1,'True'),(@p0+1,N'Weight',N'Weight',16,1,0,0,'True'),(@p0+2,N'Count',N'Count',16,1,0,0,'True'),(@p0+3,N'Total',N'Total',16,1,0,0,'True')", Tag)
        ' These two shared PointOfSales fields are emptied before the dialog opens, so the test
        ' starts from empty values whatever an earlier dialog left in them.
        PointOfSales.SerialNoR = "" : PointOfSales.NotesItemR = ""
        Try
            Using Dlg As New PointOfSales.FrmInvoiceSerialNo With {.IID = "W" & Tag}
                AnswerDialogs(Sub()
                                  Dlg.Show()
                                  Application.DoEvents()
                              End Sub)
                Dim Grid = Ctl(Of DataGridView)(Dlg, "DGVINVOICE")
                ' Each entry is "row:text": 10 is typed into row 0 (length) and 4 into row 2
                ' (count).
                For Each Typed In {"0:10", "2:4"}
                    Dim Row = CInt(Typed.Split(":"c)(0))
                    Grid.CurrentCell = Grid.Rows(Row).Cells("SerialNo")
                    ' Edit mode is entered only if selecting the cell did not already start it.
                    ' The assert names the row and column when typing is impossible.
                    If Not Grid.IsCurrentCellInEditMode Then Grid.BeginEdit(True)
                    Assert.True(Grid.IsCurrentCellInEditMode, "row " & Row & " can't be typed in, column " & Grid.CurrentCell.ColumnIndex)
                    ' Typing through the editing control and then calling EndEdit commits the
                    ' value as a user's keystrokes would, which triggers the dialog's
                    ' recalculation.
                    Grid.EditingControl.Text = Typed.Split(":"c)(1)
                    Grid.EndEdit()
                Next
                Assert.Equal(2.5, Val(Grid.Rows(1).Cells("SerialNo").Value))
                ' The total is (10 - 2.5) x 4 = 30.
                Assert.Equal(30.0, Val(Grid.Rows(3).Cells("SerialNo").Value))
                AnswerDialogs(Sub() Ctl(Of Button)(Dlg, "BtnSave").PerformClick())
                ' After the save, the dialog exposes the same 30 in TotalQty.
                Assert.Equal(30.0, Val(Dlg.TotalQty))
            End Using
        Finally
            Scalar("Delete from MainData Where MFrmValue=16")
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseInvoiceIsPrinted()
        Dim Tag As Integer = NewNo()
        Dim Frm = SaveInvoice(Tag)
        ' Prints are looked for in the CRYSTAL_PRINT_DIR folder when it is set, otherwise in
        ' CrystalPrints under the temp folder.
        Dim Dir As String = If(Environment.GetEnvironmentVariable("CRYSTAL_PRINT_DIR"), IO.Path.Combine(IO.Path.GetTempPath(), "CrystalPrints"))
        ' The cut-off is one second before the click, so files written by this print qualify and
        ' files from earlier prints do not. Assert.Single then demands exactly one.
        Dim Since As DateTime = DateTime.Now.AddSeconds(-1)
        AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnPrint").PerformClick(), DialogResult.Yes)
        AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        Dim Printed = IO.Directory.GetFiles(Dir, "PurchasesInvoices*").Where(Function(F) IO.File.GetLastWriteTime(F) >= Since).ToList()
        Assert.Single(Printed)
        ' The printed file must name item A of this test's Tag.
        Assert.Contains("A" & Tag, IO.File.ReadAllText(Printed(0)))
    End Sub

    <Fact>
    Public Sub PurchaseInvoiceIsDeleted()
        Dim Frm = SaveInvoice(NewNo())
        Dim Code As String = Ctl(Of TextBox)(Frm, "TxtID").Text
        AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnDelete").PerformClick(), DialogResult.Yes)
        AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        ' BtnDelete must remove both the header and its detail lines.
        Assert.Equal(0, CInt(Scalar("select count(*) from AllInvoices where InvoiceCode=@p0", Code)))
        Assert.Equal(0, CInt(Scalar("select count(*) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
    End Sub

    <Fact>
    Public Sub PurchaseCycleReportsListTheOrderAndItsInvoice()
        Dim Tag As Integer = NewNo()
        ' The order takes the next order number (FrmValue 11) in branch 1, year 1, so it cannot
        ' clash with existing orders.
        Dim OrderNo As Integer = CInt(Val(Scalar("select isnull(max(InvoiceID),0)+1 from AllInvoices where FrmValue=11 and BranchID=1 and FinancialID=1")))
        ' The order's InvoiceCode is Tag + 500, which falls inside the 1000 gap NewNo leaves above
        ' existing codes.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,DateGr) values (@p0,@p1,1,1,11,'2026/12/14')", Tag + 500, OrderNo)
        ' The order asks for 10 of item A in unit Tag. The item itself is only created inside
        ' SaveInvoice.
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,BranchID,FinancialID) values (@p0,@p1,@p2,2,10,1,1)", Tag + 500, "A" & Tag, Tag)
        ' The invoice is tied to the order through TxtOrderNo.
        Dim Inv = SaveInvoice(Tag, OrderNo.ToString)
        AnswerDialogs(Sub() Inv.Close(), DialogResult.Yes)
        Using Frm As New Purchases.FrmReportOfPurchaseCycleTrackingDetails
            ' The details screen is loaded with the order number before it is shown.
            Frm.LoadDetails(OrderNo, "")
            Frm.Show()
            Application.DoEvents()
            Dim Row = Ctl(Of DataGridView)(Frm, "DGVINVOICE").Rows.Cast(Of DataGridViewRow).First(Function(R) Convert.ToString(R.Cells("ItemID").Value) = "A" & Tag)
            Assert.Equal(10D, CDec(Row.Cells("RequestedQuantity").Value))
            ' Requested 10 comes from the order line, and invoiced 3 comes from the invoice's A
            ' line.
            Assert.Equal(3D, CDec(Row.Cells("InvoicedQuantity").Value))
        End Using
        Using Frm As New Purchases.FrmReportOfPurchaseCycleTracking
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            ' The order's totals: 10 of A requested, 3 of A and 3 of B invoiced.
            Dim Row = Ctl(Of DataGridView)(Frm, "DGVINVOICE").Rows.Cast(Of DataGridViewRow).First(Function(R) Val(Convert.ToString(R.Cells("InvoiceID").Value)) = OrderNo)
            Assert.Equal(10D, CDec(Row.Cells("RequestedQuantity").Value))
            Assert.Equal(6D, CDec(Row.Cells("InvoicedQuantity").Value))
        End Using
    End Sub

    <Fact>
    Public Sub ProviderSearchHandsBackTheChosenProvider()
        Dim Id As Integer = NewNo()
        Scalar("Insert into ProviderCustomers (ProviderCustomerID,ProviderCustomerCode,BranchID,PCName,PCNameEng,Mobile,TaxNo,FrmValueCust) values (@p0,@p0,1,@p1,@p1,'0500',N'300',1)", Id, "Provider " & Id)
        Using Frm As New Purchases.FrmSearchProviderAll
            ' TypeCus is set before Show, so the screen loads with it already in place.
            Frm.TypeCus = 1
            Frm.Show()
            Application.DoEvents()
            Ctl(Of TextBox)(Frm, "TxtSearch").Text = "Provider " & Id
            Dim Grid = Frm.DGVINVOICE
            ' Typing the unique provider name must narrow the grid to this one provider.
            Assert.Equal(1, Grid.Rows.Count)
            Grid.Rows(0).Selected = True
            ' With the row selected, GetDataSelected copies its number and name into CustSearchNo
            ' and CustSearchName.
            Frm.GetDataSelected()
            Assert.Equal(Id.ToString, Frm.CustSearchNo)
            Assert.Equal("Provider " & Id, Frm.CustSearchName)
            Assert.Equal("300", Grid.SelectedRows(0).Cells("TaxNo").Value.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseReturnOpensOnTheDocumentGiven()
        Dim Code As Integer = NewNo()
        ' A return (FrmValue 13) of 3 at 7 gives a total of 21. The item code is unique per run,
        ' so the grid can only show this document.
        AddDocument(Code, Code, 13, "RET-" & Code, 3, 7)
        Using Frm As New Purchases.FrmReturnPurchasesInvoices
            ' The item code and the document number are given before Show, so the screen opens on
            ' that return.
            Frm.GetTypeAddj("RET-" & Code, Code.ToString)
            Frm.Show()
            Application.DoEvents()
            Dim Grid = Ctl(Of DataGridView)(Frm, "DGVINVOICE")
            Assert.Equal(1, Grid.Rows.Count)
            Assert.Equal("RET-" & Code, Grid.Rows(0).Cells("ItemID").Value.ToString)
            Assert.Equal("21", Ctl(Of TextBox)(Frm, "TxtTotal").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ProductionPlanBecomesAPurchaseOrder()
        Dim Plan As Integer = NewNo()
        ' A production plan (FrmValue 27) of 4 x 2.5 is the source of the order.
        AddDocument(Plan, Plan, 27, "PLN-" & Plan, 4, 2.5)
        Using Frm As New Purchases.FrmOrderPurchase
            ' The plan number is passed in before Show, and BtnSave then writes the order from it.
            Frm.GetPlan(Plan.ToString)
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnSave").PerformClick()
            Application.DoEvents()
        End Using
        ' After saving, the plan's OrderPurchase holds the new order's number. A number other than
        ' 0 shows the link was written.
        Dim OrderNo = Scalar("Select OrderPurchase from AllInvoices where InvoiceCode=@p0 and FrmValue=27", Plan)
        Assert.NotEqual(0, CInt(OrderNo))
        Dim Code = Scalar("Select InvoiceCode from AllInvoices where FrmValue=11 and BranchID=1 and InvoiceID=@p0", OrderNo)
        ' The order line keeps the plan's quantity of 4 for the same item.
        Assert.Equal(4.0, CDbl(Scalar("Select Quantity from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "PLN-" & Plan)))
    End Sub

    <Fact>
    Public Sub PurchasePricesOfAnItemAreListed()
        Dim Code As Integer = NewNo()
        ' A purchase invoice (FrmValue 12) of 2 at 9.5 gives this item exactly one purchase price.
        AddDocument(Code, Code, 12, "PRC-" & Code, 2, 9.5)
        Using Frm As New Purchases.FrmPricePurchaseItems
            Frm.GetItem("PRC-" & Code)
            Frm.Show()
            Application.DoEvents()
            Dim Grid = Ctl(Of DataGridView)(Frm, "DGVINVOICE")
            Assert.Equal(1, Grid.Rows.Count)
            Assert.Equal(9.5, CDbl(Grid.Rows(0).Cells("Price").Value))
        End Using
    End Sub

    <Fact>
    Public Sub MismatchDialogListsTheItemsAndConfirms()
        Dim Items As New DataTable
        ' The columns are built as text, in the order the rows are added, and the dialog is fed
        ' the table as it stands.
        For Each C In {"SerialNo", "ItemID", "ItemName", "UnitName", "RequiredQuantity", "ReceivedQuantity", "RemainingQuantity"}
            Items.Columns.Add(C)
        Next
        Items.Rows.Add("1", "P-1", "Item 1", "Piece", "10", "6", "4")
        Using Frm As New Purchases.FrmGetInStockReceiptMismatchItems
            Frm.LoadMismatchItems(Items)
            Frm.Show()
            Application.DoEvents()
            ' The dialog shows the remaining 4 it was given (10 required less 6 received); it does
            ' not work it out.
            Assert.Equal("4", Ctl(Of DataGridView)(Frm, "DGVINVOICE").Rows(0).Cells("RemainingQuantity").Value.ToString)
            Ctl(Of Button)(Frm, "BtnYes").PerformClick()
            ' DialogResult is set even though the form was opened with Show rather than
            ' ShowDialog.
            Assert.Equal(DialogResult.Yes, Frm.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub ContractTextComesBackOnlyWhenEditing()
        ' With TypeSave False, closing the form leaves ContAll at its original text and discards
        ' the edit.
        Using Frm As New Purchases.FrmInvoiceContract With {.ContAll = "first", .TypeSave = False}
            Frm.Show()
            Ctl(Of TextBox)(Frm, "TxtContract").Text = "changed"
            Frm.Close()
            Assert.Equal("first", Frm.ContAll)
        End Using
        ' With TypeSave True, closing the form hands the edited text back in ContAll.
        Using Frm As New Purchases.FrmInvoiceContract With {.ContAll = "first", .TypeSave = True}
            Frm.Show()
            Ctl(Of TextBox)(Frm, "TxtContract").Text = "changed"
            Frm.Close()
            Assert.Equal("changed", Frm.ContAll)
        End Using
    End Sub

    ''' <summary>A user without the show permission (947) who opens the purchase cycle report gets no listing.</summary>
    <Fact>
    Public Sub PurchaseCycleReportListsNothingWithoutTheShowPermission()
        Dim Code As Integer = NewNo()
        Dim OrderNo As Integer = CInt(Val(Scalar("select isnull(max(InvoiceID),0)+1 from AllInvoices where FrmValue=11 and BranchID=1 and FinancialID=1")))
        ' The order is created before the report opens, so the only reason it is missing from the
        ' listing is the permission.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,DateGr) values (@p0,@p1,1,1,11,'2026/12/14')", Code, OrderNo)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,BranchID,FinancialID) values (@p0,'CYC-P',1,2,10,1,1)", Code)
        ' SetPermission returns the permission string in force before the change, and Finally
        ' writes it back for user 1 in branch 1, so later tests keep the show permission.
        Dim Before = SetPermission(947, "0"c)
        Try
            Using Frm As New Purchases.FrmReportOfPurchaseCycleTracking
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                Assert.DoesNotContain(Ctl(Of DataGridView)(Frm, "DGVINVOICE").Rows.Cast(Of DataGridViewRow), Function(R) Val(Convert.ToString(R.Cells("InvoiceID").Value)) = OrderNo)
            End Using
        Finally
            Scalar("Update UserDataPermission set PermssisonString=@p0 where UserID=1 and BranchID=1", Before)
        End Try
    End Sub

End Class
