Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The PointOfSales part's sales reports, the cashier's closing and the screens their menu items open, each opened as
''' the program opens it (MainMDI's menu item or the caller), on the documents the setup makes in branch 1 on
''' 2026/03/10: a cash sale by salesman 61 to customer 8801 of item SR-1 (group 801, company 802, class 803,
''' warehouse 2): 2 at 50 with 15 tax (net 115, cost 20 each), its return of 1 (net 57.5, tax 7.5), an expense of
''' 30 on the sale, and the customer's journal lines (debit 115, credit 57.5).
''' </summary>
Public Class PointOfSalesSalesReportsTests
    Implements IClassFixture(Of FreshDatabase)

    Const Day As String = "2026/03/10"
    Shared Made As Boolean = False
    Shared SaleNo As Integer

    Shared Sub New()
        SignIn()
        PointOfSales.SalesmanPosID = "0" : PointOfSales.CostCenterPosID = "0"
    End Sub

    Public Sub New()
        If Made Then Exit Sub
        Made = True
        MakeItem("SR-1", 50D)
        Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) values (801,N'Group A',N'Group A','2',1),(802,N'Company A',N'Company A','6',1),(803,N'Class A',N'Class A','17',1)")
        Scalar("Update Items set MDCodeGroup=801,MDCodeGroup1=802,MDCodeGroup2=803 where ItemID='SR-1'")
        Scalar("Insert into ProviderCustomers (ProviderCustomerID,BranchID,PCName,FrmValueCust,AccID) Values (8801,1,N'Customer SR',0,'8801')")
        Scalar("Insert into SalesManInfo (SalesManCode,SalName,SalNameEng,BranchID,SalType) Values (61,N'Salesman SR',N'Salesman SR',1,0)")
        ' A commission of 5% of the net on SR-1 for salesman 61.
        Scalar("Insert into SalesmanCommItems (BranchID,SalesmanID,ItemID,Amount,TypeCom) Values (1,61,'SR-1',5,0)")
        SaleNo = Document(9, 0, 2, 115D, 15D)
        Document(10, SaleNo, 1, 57.5D, 7.5D)
        Dim SaleCode = Scalar("Select InvoiceCode from AllInvoices where FrmValue=9 and InvoiceID=@p0", SaleNo)
        Scalar("Insert Into ExpensesPurchase_Sales (AccIDExp,Amount,InvoiceID,BranchID,UserID,TypeExp,TypeFrm,AccID,Notes,FinancialID,DateGr,TaxAmountExp) Values ('5',30,@p0,1,1,0,9,'11',N'Delivery',1,@p1,4.5)", SaleCode, Day)
        Scalar("Insert into MoveGaid (MoveID,MoveCode,BranchID,DateGr,DebitGaid,CreditGaid,FinancialID,Done,TimeGa,MoveGaidType,UserID) Values (8801,8801,1,@p0,172.5,172.5,1,1,'10:00',2,1)", Day)
        Scalar("Insert into MoveGaidDetails (MovementID,AccID,DocNo,DateGr,DebitLocal,CreditLocal,GaneralType) Values (8801,'8801',@p1,@p0,115,0,9),(8801,'8801',@p1,@p0,0,57.5,10)", Day, SaleNo)
        ' The salesman's vouchers: a receipt (15) of 40 and a discount (17) of 5.
        Scalar("Insert into AllVouchers (VoucherID,VoucherCode,BranchID,UserID,FrmValueVoucher,DateGr,FinancialID,VoucherTotal,SalesManCode) Values (8811,8811,1,1,15,@p0,1,40,61),(8812,8812,1,1,17,@p0,1,5,61)", Day)
    End Sub

    ''' <summary>A cash document (FrmValue 9 a sale, 10 its return of ReturnOf) of salesman 61 to customer 8801 on the
    ''' day, one line of SR-1 out of warehouse 2 at 50 (cost 20); returns its number.</summary>
    Private Shared Function Document(FrmValue As Integer, ReturnOf As Integer, Qty As Integer, Net As Decimal, Tax As Decimal) As Integer
        Dim Code = CInt(Scalar("Select isnull(max(InvoiceCode),0)+1 from AllInvoices"))
        Dim No = CInt(Scalar("Select isnull(max(InvoiceID),0)+1 from AllInvoices where FrmValue=@p0 and BranchID=1", FrmValue))
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,FrmValue,BranchID,FinancialID,DateGr,TimeIN,PayType,TotalInv,DiscountInv,TaxAmount,NetInv,UserID,PrCuID,CustomerName,SalesManCode,ReturnInvoiceID,TypeReturn,UpdatePrice) " &
               "values (@p0,@p1,@p2,1,1,@p3,'10:00',0,@p4,0,@p5,@p6,1,8801,N'Customer SR',61,@p7,0,0)", Code, No, FrmValue, Day, Qty * 50D, Tax, Net, ReturnOf)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,TaxDetails,NetDetails,CostPrice,BranchID,FinancialID,ProductItem) " &
               "values (@p0,'SR-1',1,2,@p1,@p1,50,@p2,@p3,@p4,20,1,1,'0')", Code, Qty, Qty * 50D, Tax, Net)
        Return No
    End Function

    ''' <summary>Shows the report for the day and returns the row whose Column is Value.</summary>
    Private Shared Function Show(Report As Classes.FrmReportBase, Column As String, Value As String) As DataRow
        Report.DTFrom.Value = CDate(Day) : Report.DTTo.Value = CDate(Day)
        Dim Seen = AnswerDialogs(Sub() Report.BtnShow.PerformClick())
        Assert.True(Seen.Count = 0, Report.Name & ": " & String.Join(" | ", Seen))
        Return CType(Report.DGV.DataSource, DataTable).Rows.Cast(Of DataRow).Single(Function(R) R(Column).ToString = Value)
    End Function

    ''' <summary>The values of those columns of the row, as decimals.</summary>
    Private Shared Function Values(R As DataRow, ParamArray Columns() As String) As Decimal()
        Return Columns.Select(Function(C) CDec(R(C))).ToArray()
    End Function

    <Fact>
    Public Sub SalesTotalsByEachKindShowTheSaleLessItsReturn()
        For Each Kind In {("TSSalesTypeClass_Click", "MDCodeGroup2", "803"), ("TSSalesTypeGroups_Click", "MDCodeGroup", "801"),
                          ("TSSalesTypeCompanis_Click", "MDCodeGroup1", "802"), ("TSSalesTypeItems_Click", "ItemID", "SR-1"),
                          ("TSSalesTypeWarehous_Click", "WarehouseID", "2")}
            Dim R = Show(OpenFromMenu(Of Classes.FrmReportBase)(Kind.Item1), Kind.Item2, Kind.Item3)
            Assert.Equal({1D, 115D, 57.5D, 57.5D}, Values(R, "Qty", "Sales", "Returns", "Net"))
        Next
        Assert.Equal({1D, 115D, 57.5D, 57.5D}, Values(Show(OpenFromMenu(Of PointOfSales.TSSalesTypePeriod)("TSSalesTypePeriod_Click"), "DateGr", Day), "Invoices", "Sales", "Returns", "Net"))
        Assert.Equal({115D, 57.5D, 57.5D}, Values(Show(OpenFromMenu(Of PointOfSales.TSSalesTypeCustomers)("TSSalesTypeCustomers_Click"), "PrCuID", "8801"), "Sales", "Returns", "Net"))
    End Sub

    <Fact>
    Public Sub IncomingQuantitiesAndReturnsListTheItemsAndTheReturn()
        Assert.Equal({2D, 1D, 1D, 57.5D}, Values(Show(OpenFromMenu(Of PointOfSales.FrmIncomingSalesQty)("FrmIncomingSalesQty_Click"), "ItemID", "SR-1"), "QtySold", "QtyReturned", "NetQty", "NetAmount"))
        Dim Returns = OpenFromMenu(Of PointOfSales.FrmReportReturnSalesInvoice)("FrmReportReturnSalesInvoice_Click")
        Assert.Equal({SaleNo, 57.5D}, Values(Show(Returns, "PrCuID", "8801"), "ReturnInvoiceID", "NetInv"))
        Assert.Equal("Rows: 1   TotalInv: 50   DiscountInv: 0   TaxAmount: 7.5   NetInv: 57.5", Returns.LblTotals.Text)
    End Sub

    ''' <summary>The sale's profit is (115 - 15) - 2 x 20 = 60, the return's (57.5 - 7.5) - 20 = 30 against it.</summary>
    <Fact>
    Public Sub ProfitReportsShowTheInvoicesAndTheMonthsProfit()
        Dim Report = OpenFromMenu(Of PointOfSales.FrmReportOfSalesInvoiceProfit)("FrmReportOfSalesInvoiceProfit_Click")
        Assert.Equal({100D, 40D, 60D}, Values(Show(Report, "FrmValue", "9"), "NetSales", "Cost", "Profit"))
        Assert.Equal("Rows: 2   NetSales: 50   Cost: 20   Profit: 30", Report.LblTotals.Text)
        Assert.Equal({50D, 20D, 30D}, Values(Show(OpenFromMenu(Of PointOfSales.FrmMovementsSalesInvoiceProfit)("FrmProfitItemsMontly_Click"), "MonthNo", "2026/03"), "NetSales", "Cost", "Profit"))
    End Sub

    <Fact>
    Public Sub SalesExpensesAndCustomersBalanceShowTheirLines()
        Assert.Equal({30D, 4.5D}, Values(Show(OpenFromMenu(Of PointOfSales.FrmExSalesDetails)("FrmExSalesDetails_Click"), "InvoiceID", SaleNo.ToString), "Amount", "TaxAmountExp"))
        Assert.Equal({1D, 30D}, Values(Show(OpenFromMenu(Of PointOfSales.FrmExSalesTotal)("FrmExSalesTotal_Click"), "AccIDExp", "5"), "Lines", "Amount"))
        Assert.Equal({0D, 115D, 57.5D, 57.5D}, Values(Show(OpenFromMenu(Of PointOfSales.FrmCustomersBalance)("FrmCustomersBalance_Click"), "ProviderCustomerID", "8801"), "Opening", "Debit", "Credit", "Balance"))
    End Sub

    ''' <summary>The commissions report's salesman, double-clicked, opens his items' commissions for its dates: 5% of
    ''' the sale's net 115 less 5% of the return's 57.5.</summary>
    <Fact>
    Public Sub CommissionDetailsOpenForTheSalesmanDoubleClicked()
        Dim Summary As New PointOfSales.FrmCommissaryItemSales
        AnswerDialogs(Sub() Summary.Show())
        Find(Of Control)(Summary, "DTFrom").Text = Day : Find(Of Control)(Summary, "DTTo").Text = Day
        AnswerDialogs(Sub() Find(Of Button)(Summary, "BtnShow").PerformClick())
        Dim Grid = Find(Of DataGridView)(Summary, "DGVINVOICE")
        Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow).First(Function(G) If(G.Cells("SalesManCode").Value, "").ToString = "61").Cells("SalName")
        Dim Raise = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        AnswerDialogs(Sub() Raise.Invoke(Grid, New Object() {New DataGridViewCellEventArgs(0, Grid.CurrentRow.Index)}))
        Application.DoEvents()
        Dim Details = Application.OpenForms.OfType(Of PointOfSales.FrmCommissaryItemSalesDetails)().Single()
        Dim R = CType(Details.DGV.DataSource, DataTable).Rows.Cast(Of DataRow).Single()
        Assert.Equal({1D, 57.5D, 2.875D}, Values(R, "Qty", "TotalSales", "ComTotalSales"))
        Details.Close() : Summary.Close()
    End Sub

    ''' <summary>The cashier's closing of the day for user 1: the net cash is the sale less its return (57.5); 50
    ''' counted leaves 7.5 short. Saved, the same period cannot be closed again, and the closings report opens it.</summary>
    <Fact>
    Public Sub CashierClosingIsSavedOnceAndOpensFromTheClosingsReport()
        Dim Close = OpenFromMenu(Of PointOfSales.FrmInventoryCashClose)("FrmInventoryCashier_Click")
        Close.DTFrom.Value = CDate(Day) : Close.DTTo.Value = CDate(Day)
        Close.BtnCalc.PerformClick()
        Close.TxtTotalCashClose.Text = "50"
        Assert.Equal({"57.5", "-7.5"}, {Close.TxtTotalCash.Text, Close.TxtTotalCashDiff.Text})
        AnswerDialogs(Sub() Close.BtnSave.PerformClick())
        Assert.Equal(-7.5D, CDec(Scalar("Select TotalCashDiff from CloseCashSales where FromDate=@p0 and UserID=1", Day)))
        Close.BtnNew.PerformClick()
        Close.DTFrom.Value = CDate(Day) : Close.DTTo.Value = CDate(Day)
        Dim Seen = AnswerDialogs(Sub() Close.BtnSave.PerformClick())
        Assert.Equal({Classes.ClsClasses.GetMsg("CloseCashier")}, Seen.ToArray())
        Assert.Equal(1, CInt(Scalar("Select count(*) from CloseCashSales where FromDate=@p0", Day)))

        Dim Report As New PointOfSales.FrmReportOfInventoryCashClose
        AnswerDialogs(Sub() Report.Show())
        Find(Of Control)(Report, "DTFrom").Text = Day : Find(Of Control)(Report, "DTTo").Text = Day
        Find(Of Control)(Report, "FromTime").Text = "00:00" : Find(Of Control)(Report, "ToTime").Text = "23:59"
        Find(Of Control)(Report, "CmbBranch").Text = "1"
        AnswerDialogs(Sub() Find(Of Button)(Report, "BtnShow").PerformClick())
        Dim Grid = Find(Of DataGridView)(Report, "DGVINVOICE")
        Grid.CurrentCell = Grid.Rows(0).Cells("InvNo")
        Dim Raise = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        AnswerDialogs(Sub() Raise.Invoke(Grid, New Object() {New DataGridViewCellEventArgs(0, 0)}))
        Application.DoEvents()
        Dim Shown = Application.OpenForms.OfType(Of PointOfSales.FrmInventoryCashClose)().Last()
        Assert.NotSame(Close, Shown)
        Assert.Equal({"50", "-7.5", "False"}, {Shown.TxtTotalCashClose.Text, Shown.TxtTotalCashDiff.Text, Shown.BtnSave.Enabled.ToString})
        Shown.Close() : Report.Close()
    End Sub

    ''' <summary>Close Orders opens the orders monitor, and Search Barcode No the barcode screen, which finds the item.</summary>
    <Fact>
    Public Sub CloseOrdersAndSearchBarcodeOpenTheirScreens()
        OpenFromMenu(Of PointOfSales.FrmRestaurantOrdersMonitor)("FrmCloseOrders_Click")
        Dim Barcode = OpenFromMenu(Of PointOfSales.FrmShowItemBarCode)("FrmSearchBarcodeNo_Click")
        Find(Of TextBox)(Barcode, "TxtBarcodeNo").Text = "SR-1"
        Barcode.ShowItems()
        Assert.Equal("SR-1", Find(Of Control)(Barcode, "ItemName").Text)
    End Sub

    ''' <summary>Each kind of document that the salesman's statement offers lists the salesman's documents of that kind.</summary>
    <Fact>
    Public Sub SalesmanStatementListsEachKindOfDocumentOffered()
        For Each Kind In {(1, 9), (2, 10), (3, 15), (4, 17)}
            Using Frm As New PointOfSales.FrmReportOfSalesmanDetails
                AnswerDialogs(Sub() Frm.Show())
                Find(Of Control)(Frm, "DTFrom").Text = Day : Find(Of Control)(Frm, "DTTo").Text = Day
                Find(Of ComboBox)(Frm, "CmbNameSalesman").SelectedValue = 61
                Find(Of ComboBox)(Frm, "CmbTypeDocmnet").SelectedIndex = Kind.Item1
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnShow").PerformClick())
                Dim Kinds = Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Cast(Of DataGridViewRow).Select(Function(R) If(R.Cells("FrmValue").Value, "").ToString).Where(Function(V) V <> "").Distinct().ToArray()
                Assert.Equal({Kind.Item2.ToString}, Kinds)
                AnswerDialogs(Sub() Frm.Close())
            End Using
        Next
    End Sub

    ''' <summary>A scale label cut after its flag (20), item number (54321), price and check digit finds its item on the
    ''' barcode screen.</summary>
    <Fact>
    Public Sub SearchBarcodeFindsTheItemOfAScaleLabelWithAFlag()
        MakeItem("54321", 10D)
        Dim Cuts = {"PostFlag", "2", "PosCode", "7", "Price", "12", "CheckDigit", "13"}
        For i = 0 To 6 Step 2
            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, Cuts(i), Cuts(i + 1))
        Next
        Try
            Dim Barcode = OpenFromMenu(Of PointOfSales.FrmShowItemBarCode)("FrmSearchBarcodeNo_Click")
            Find(Of TextBox)(Barcode, "TxtBarcodeNo").Text = "2054321010007"
            Barcode.ShowItems()
            Assert.Equal("54321", Find(Of Control)(Barcode, "ItemName").Text)
        Finally
            For i = 0 To 6 Step 2
                Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, Cuts(i), "")
            Next
        End Try
    End Sub
End Class
