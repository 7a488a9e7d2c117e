Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Inventory_Stocks part's stock reports, stock adjustment screens and item movement screens, each opened
''' from MainMDI's menu item, on the documents that the setup makes in branch 1, year 1, warehouse 2 (their lines
''' through Insert_AllInvoicesDetails, which moves the stock as the documents do): items STA and STB with 100 each
''' as opening stock, STA bought from a supplier (10 at 3), received from a branch (7), received from a salesman
''' (2), sold to a customer (4 at 5, cost 3) and returned (1); STB adjusted up 6 and down 2 and transferred (3);
''' item STJ made of 2 STA.
''' </summary>
Public Class InventoryStocksReportsTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so this shared flag lets the
    ''' constructor insert the items and documents only once per run; every test then reads the same
    ''' rows and none of them may change them.
    ''' </summary>
    Shared Made As Boolean = False

    ''' <summary>
    ''' Runs once, before the first instance is made, so the sign-in is in place before the
    ''' constructor inserts data and before any screen is opened.
    ''' </summary>
    Shared Sub New()
        SignIn()
    End Sub

    Public Sub New()
        If Made Then Exit Sub
        Made = True
        ' Each item gets 100 in QuantityIn as its opening stock, which every quantity asserted
        ' below starts from, e.g. STB's 101 = 100 + 6 - 2 - 3.
        For Each Item In {"STA", "STB", "STJ"}
            MakeItem(Item, 5D)
            Scalar("Update Quantity set QuantityIn=100 where ItemID=@p0", Item)
        Next
        ' STJ keeps its item rows but loses its stock rows, so it takes part only through the
        ' ItemsJoin row below.
        Scalar("Delete from Quantity where ItemID='STJ'")
        ' 7001 is the PrCuID the purchase points at and 7002 the one the sale and the return point
        ' at; ItemsProvider and ReportProCuItems filter on these numbers.
        Scalar("Insert into ProviderCustomers (ProviderCustomerID,BranchID,PCName,FrmValueCust) Values (7001,1,N'Supplier S',1),(7002,1,N'Customer C',0)")
        ' One row saying STJ (unit 1) is made of 2 of STA (unit 1); ReportItemsJoin reads this
        ' quantity back as 2.
        Scalar("Insert into ItemsJoin (ItemID,UnitID,Quantity,JoinItem,JoinUnitID) Values ('STA',1,2,'STJ',1)")
        ' The arguments are number, FrmValue, date, item, quantity, price, then cost and party: 12
        ' is the purchase, 1 and 2 the adjustments up and down, 5 the transfer, 6 the branch
        ' receipt, 3 the salesman receipt, 9 the sale and 10 the return. The dates rise with the
        ' numbers, and StockBalance splits its opening from its movements on the fifth.
        Doc(7101, 12, "2026/02/01", "STA", 10, 3, 3, 7001)
        Doc(7102, 1, "2026/02/03", "STB", 6, 1)
        Doc(7103, 2, "2026/02/04", "STB", 2, 1)
        Doc(7104, 5, "2026/02/05", "STB", 3, 1)
        Doc(7105, 6, "2026/02/06", "STA", 7, 1)
        Doc(7106, 3, "2026/02/08", "STA", 2, 1)
        Doc(7107, 9, "2026/02/10", "STA", 4, 5, 3, 7002)
        Doc(7108, 10, "2026/02/12", "STA", 1, 5, 3, 7002)
    End Sub

    ''' <summary>A document of kind FrmValue (number Code) with one line of the item in warehouse 2.</summary>
    Private Shared Sub Doc(Code As Integer, FrmValue As Integer, DateGr As String, ItemID As String, Qty As Double, Price As Double, Optional Cost As Double = 0, Optional PrCuID As Integer = 0)
        ' InvoiceCode and InvoiceID both take Code, so a screen that shows the number and a query
        ' on the code see the same value. NetInv is quantity times price, e.g. 10 x 3 = 30 for
        ' 7101.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,DateGr,Note,NetInv,UserID,PrCuID,PayType) values (@p0,@p0,1,1,@p1,@p2,N'test',@p3,1,@p4,1)", Code, FrmValue, DateGr, Qty * Price, PrCuID)
        ' Unlike AddDocument in InventoryStocksTests, which inserts the line rows directly, each
        ' line here goes through the stored procedure the application uses.
        Using Con As New SqlConnection(Classes.SqlConstring), Cmd As New SqlCommand("Insert_AllInvoicesDetails", Con) With {.CommandType = CommandType.StoredProcedure}
            ' Each pair is a parameter name and its value: unit 1, warehouse 2, QuantityFull 1,
            ' NetDetails = Qty x Price, and CostPrice defaulting to 0 for documents that carry
            ' none. Branch and year are passed as text.
            For Each P In {({"@InvoiceCode", Code}), ({"@ItemID", ItemID}), ({"@UnitID", 1}), ({"@WarehouseID", 2}), ({"@Quantity", Qty}), ({"@QuantityBouns", 0}),
                           ({"@QuantityFull", 1}), ({"@Price", Price}), ({"@NetDetails", Qty * Price}), ({"@CostPrice", Cost}), ({"@BatchNo", ""}), ({"@BranchID", "1"}), ({"@FinancialID", "1"})}
                ' AddWithValue takes the SQL type from the .NET value (Integer, Double or String),
                ' so the procedure converts the text branch and year itself.
                Cmd.Parameters.AddWithValue(CStr(P(0)), P(1))
            Next
            ' The connection is opened only after all parameters are added; the Using block closes
            ' it even when the procedure throws.
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Shows the report from MainMDI's menu handler for February 2026 (or from From), after Prepare sets its
    ''' filters; returns its rows. A message box fails the test.</summary>
    Private Shared Function Report(Handler As String, Optional From As String = "2026/02/01", Optional Prepare As Action(Of Classes.FrmReportBase) = Nothing) As DataTable
        ' The "To" date is fixed at the month's last day; only the start moves, as StockBalance
        ' does to split the opening from the movements.
        Dim Frm = OpenFromMenu(Of Classes.FrmReportBase)(Handler)
        Frm.DTFrom.Value = CDate(From) : Frm.DTTo.Value = #2026/02/28#
        ' Prepare runs after the dates are set and before Show, so filter combos chosen there
        ' apply to this one query.
        If Prepare IsNot Nothing Then Prepare(Frm)
        ' AnswerDialogs returns the texts of the message boxes raised while Show runs; any text at
        ' all, such as an error or a "no data" notice, fails the test.
        Assert.Empty(AnswerDialogs(Sub() Frm.BtnShow.PerformClick()))
        ' The grid must be bound to a DataTable; CType throws if it is bound to anything else.
        Return CType(Frm.DGV.DataSource, DataTable)
    End Function

    ''' <summary>
    ''' Match holds column/value pairs compared as text, e.g. ("ItemID","STJ","ComponentID","STA")
    ''' tests two columns. Single throws on zero or several matches, so a duplicated row also fails.
    ''' With an odd count, integer division drops the last element.
    ''' </summary>
    Private Shared Function Row(Tb As DataTable, ParamArray Match() As String) As DataRow
        Return Tb.Rows.Cast(Of DataRow).Single(Function(R) Enumerable.Range(0, Match.Length \ 2).All(Function(i) R(Match(2 * i)).ToString = Match(2 * i + 1)))
    End Function

    Private Shared Sub Choose(Frm As Classes.FrmReportBase, Filter As String, Value As Object)
        ' The filter combo is found by its name on the form, and setting SelectedValue picks the
        ' entry whose value matches.
        Find(Of ComboBox)(Frm, Filter).SelectedValue = Value
    End Sub

    <Fact>
    Public Sub EditAddQtyOpensTheAddingAdjustments()
        Dim Frm = OpenFromMenu(Of Inventory_Stocks.FrmEditAddQty)("FrmEditAddQty_Click")
        ' With no number handed over, the screen opens on the adding adjustment, 7102: STB up by
        ' 6.
        Assert.Equal("STB", Frm.DGVINVOICE.Rows(0).Cells("ItemID").Value.ToString)
        Assert.Equal(6.0, CDbl(Frm.DGVINVOICE.Rows(0).Cells("Quantity").Value))
    End Sub

    <Fact>
    Public Sub EditSubQtyOpensTheSubtractingAdjustments()
        Dim Frm = OpenFromMenu(Of Inventory_Stocks.FrmEditSubQty)("FrmEditSubQty_Click")
        ' The subtracting screen opens on 7103, the only FrmValue 2 document in the setup.
        Assert.Equal("7103", Frm.LisNo.Text)
        Assert.Equal(2.0, CDbl(Frm.DGVINVOICE.Rows(0).Cells("Quantity").Value))
    End Sub

    <Fact>
    Public Sub ReportEditStockListsBothKindsOrOneKind()
        ' With no kind chosen, both adjustments come back in document order: 7102's 6, then 7103's
        ' 2.
        Assert.Equal({6.0, 2.0}, Report("FrmReportEditStock_Click").Rows.Cast(Of DataRow).Select(Function(R) CDbl(R("Quantity"))).ToArray())
        ' Kind 2 restricts the report to the subtracting adjustments, so STB's only row is 7103.
        Dim Subtracted = Report("FrmReportEditStock_Click", Prepare:=Sub(F) Choose(F, "Kind", 2))
        Assert.Equal("7103", Row(Subtracted, "ItemID", "STB")("InvoiceID").ToString)
    End Sub

    <Fact>
    Public Sub ReportTransferQtyListsTheTransfers()
        Assert.Equal(3.0, CDbl(Row(Report("FrmReportTransferQty_Click"), "InvoiceID", "7104")("Quantity")))
    End Sub

    <Fact>
    Public Sub ReportReceiveQtyListsTheReceipts()
        Dim Tb = Report("FrmReportReceiveQty_Click")
        ' Only the branch receipt, 7105 with 7, is listed; the salesman receipt 7106 (FrmValue 3)
        ' belongs to the incoming-stock report below.
        Assert.Equal(1, Tb.Rows.Count)
        Assert.Equal(7.0, CDbl(Row(Tb, "ItemID", "STA")("Quantity")))
    End Sub

    <Fact>
    Public Sub ReportIncomQtyListsTheIncomingStock()
        Dim Frm = OpenFromMenu(Of Inventory_Stocks.FrmReportIncomQty)("FrmReportIncomQty_Click")
        ' This screen's date pickers are set through Text rather than Value, and its message boxes
        ' are answered without failing the test.
        Frm.DTFrom.Text = "2026/02/01" : Frm.DTTo.Text = "2026/02/28"
        AnswerDialogs(Sub() Frm.BtnShow.PerformClick())
        ' Rows with an empty InvoiceID, such as a totals row, are skipped, so only document rows
        ' are compared.
        Dim Ids = Frm.DGVINVOICE.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("InvoiceID").Value.ToString).Where(Function(V) V <> "").ToArray()
        Assert.Equal({"7106"}, Ids)
    End Sub

    <Fact>
    Public Sub ReportStockTotalSumsTheStockWithItsValue()
        Dim A = Row(Report("FrmReportStockTotal_Click"), "ItemID", "STA")
        ' 100 + 10 bought + 7 received + 2 from the salesman - 4 sold + 1 returned, at the average cost 1.
        Assert.Equal(116.0, CDbl(A("Quantity")))
        Assert.Equal(116.0, CDbl(A("StockValue")))
    End Sub

    <Fact>
    Public Sub ReportStockDetailsListsTheWarehousesStock()
        ' STB in warehouse 2 is 100 + 6 - 2 - 3 = 101.
        Dim Tb = Report("FrmReportStockDetails_Click", Prepare:=Sub(F) Choose(F, "Warehouse", 2))
        Assert.Equal(101.0, CDbl(Row(Tb, "ItemID", "STB")("Quantity")))
    End Sub

    <Fact>
    Public Sub PageStockListsTheBookQuantities()
        Dim Tb = Report("FrmPageStock_Click", Prepare:=Sub(F) Choose(F, "Warehouse", 2))
        Assert.Equal(101.0, CDbl(Row(Tb, "ItemID", "STB")("BookQuantity")))
        ' STA's book quantity is the same 116 the stock total gives: 100 + 10 + 7 + 2 - 4 + 1.
        Assert.Equal(116.0, CDbl(Row(Tb, "ItemID", "STA")("BookQuantity")))
    End Sub

    <Fact>
    Public Sub StockBalanceCountsOpeningInOutAndBalance()
        ' From the fifth: opening 110 = 100 + 10 bought on the first; in = 7 + 2 + 1 returned =
        ' 10; out = the 4 sold; balance 110 + 10 - 4 = 116.
        Dim A = Row(Report("FrmStockBalance_Click", "2026/02/05"), "ItemID", "STA")
        Assert.Equal({110.0, 10.0, 4.0, 116.0}, {"Opening", "QtyIn", "QtyOut", "Balance"}.Select(Function(C) CDbl(A(C))).ToArray())
    End Sub

    <Fact>
    Public Sub StagnantItemsListsTheUnsoldItems()
        Dim Ids = Report("FrmStagnantItems_Click").Rows.Cast(Of DataRow).Select(Function(R) R("ItemID").ToString).ToList()
        ' STB is never sold in the setup and STA is sold by 7107, so only STB may count as
        ' stagnant.
        Assert.Contains("STB", Ids)
        Assert.DoesNotContain("STA", Ids)
    End Sub

    <Fact>
    Public Sub ProfitItemsSumBranchesCountsSalesLessReturns()
        ' Net is 4 x 5 - 1 x 5 = 15 and cost 3 x 3 = 9, so profit is 15 - 9 = 6.
        Dim A = Row(Report("FrmProfitItemAnlysis_Click"), "ItemID", "STA")
        ' Sold 4 at 5 (cost 3), 1 returned: 3 for 15 at a cost of 9.
        Assert.Equal({3.0, 15.0, 9.0, 6.0}, {"Quantity", "Net", "Cost", "Profit"}.Select(Function(C) CDbl(A(C))).ToArray())
    End Sub

    <Fact>
    Public Sub ItemsProviderListsTheSuppliersItems()
        Dim A = Row(Report("FrmItemsProvider_Click", Prepare:=Sub(F) Choose(F, "Supplier", 7001)), "ItemID", "STA")
        Assert.Equal("Supplier S", A("Supplier").ToString)
        ' NetDetails is the purchase line's 10 x 3 = 30, written by Doc.
        Assert.Equal(30.0, CDbl(A("NetDetails")))
    End Sub

    <Fact>
    Public Sub ReportProCuItemsListsTheCustomersItems()
        Dim Tb = Report("FrmReportProCuItems_Click", Prepare:=Sub(F) Choose(F, "Customer", 7002))
        ' The customer has the sale (4) and the return (1); the quantities are sorted because the
        ' report's row order is not asserted.
        Assert.Equal({1.0, 4.0}, Tb.Rows.Cast(Of DataRow).Select(Function(R) CDbl(R("Quantity"))).OrderBy(Function(Q) Q).ToArray())
        Assert.All(Tb.Rows.Cast(Of DataRow), Sub(R) Assert.Equal("Customer C", R("Name").ToString))
    End Sub

    <Fact>
    Public Sub ReportItemsJoinListsTheComponents()
        ' Two column pairs pick the single STJ row whose component is STA.
        Assert.Equal(2.0, CDbl(Row(Report("FrmReportItemsJoin_Click"), "ItemID", "STJ", "ComponentID", "STA")("Quantity")))
    End Sub

    ''' <summary>From the menu no item is handed over; the item typed (Enter) lists its movement, an
    ''' unknown one lists nothing.</summary>
    <Fact>
    Public Sub MovementScreensListTheItemTyped()
        ' Both menu handlers open the same FrmItemMovement form, so the same checks run on each.
        For Each Handler In {"FrmStatementItems_Click", "FrmMovementItemsAnlysis_Click"}
            Dim Frm = OpenFromMenu(Of Inventory_Stocks.FrmItemMovement)(Handler)
            Dim Lines = Function(Item As String) As Integer
                            Frm.TxtItemNo.Text = Item
                            ' Control.OnKeyUp is protected, so it is invoked through reflection
                            ' with Enter, which runs the form's key-up handling without a real key
                            ' press or focus. A message box fails the test.
                            Assert.Empty(AnswerDialogs(Sub() GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Frm.TxtItemNo, {New KeyEventArgs(Keys.Enter)})))
                            Return Frm.DGVINVOICE.Rows.Count
                        End Function
            ' Opened from the menu with no item handed over, the grid starts empty.
            Assert.Equal(0, Frm.DGVINVOICE.Rows.Count)
            ' STA appears on five documents: 7101, 7105, 7106, 7107 and 7108.
            Assert.Equal(5, Lines("STA"))
            ' An unknown item clears the grid to zero lines and raises no message box.
            Assert.Equal(0, Lines("NO-SUCH-ITEM"))
        Next
    End Sub
End Class
