Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Purchases part's report screens, each opened from its MainMDI menu item and shown over the documents made
''' here: a purchase order of 10 x P1 (supplier 8801), a cash invoice on that order of 4 x P1 at 5, a credit invoice
''' of 2 x P2 at 10, a cash return of 5, a sale of 7 x P1; P1 has 4 in stock and a request point of 5, P2 none.
''' </summary>
Public Class PurchasesReportsTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' The shared constructor runs once, before the first test of the class, so every test reads
    ''' the same seeded rows. All five documents are dated today, so a report over any period that
    ''' holds today counts each of them.
    ''' </summary>
    Shared Sub New()
        SignIn()
        Dim Today As String = Date.Today.ToString("yyyy/MM/dd")
        ' The items' group, company and class columns below point at codes 81, 82 and 83, which
        ' are the keys the per-group, per-company and per-class reports group by.
        Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) values (81,N'G81','G81','2',1),(82,N'C82','C82','6',1),(83,N'S83','S83','17',1)")
        Scalar("Insert into Items (ItemID,ItemName,MDCodeGroup,MDCodeGroup1,MDCodeGroup2,RequestPoint,RequestQuantity) values ('P1',N'P1',81,82,83,5,20),('P2',N'P2',81,82,83,0,0)")
        ' P1 holds 4 against its request point of 5, so it is due for request. P2 holds 0 with a
        ' request point of 0.
        Scalar("Insert into Quantity (WareHouseID,ItemID,BranchID,QuantityAv,BatchNo) values (2,'P1',1,4,''),(2,'P2',1,0,'')")
        Scalar("Insert into ProviderCustomers (ProviderCustomerID,BranchID,PCName,FrmValueCust) values (8801,1,N'Supplier 8801',1)")
        AddDocument(9101, 71, 11, 0, 0, "P1", 10, 5, Today)
        AddDocument(9102, 72, 12, 0, 71, "P1", 4, 5, Today)
        AddDocument(9103, 73, 12, 1, 0, "P2", 2, 10, Today)
        AddDocument(9104, 74, 13, 0, 0, "P1", 1, 5, Today)
        AddDocument(9105, 75, 9, 0, 0, "P1", 7, 8, Today)
    End Sub

    ''' <summary>
    ''' Each document gets one header and one detail line in warehouse 2 for supplier 8801, branch
    ''' 1, year 1. NetInv and the line totals are Qty * Price, e.g. 4 x 5 = 20 for the cash invoice.
    ''' </summary>
    Private Shared Sub AddDocument(Code As Integer, No As Integer, FrmValue As Integer, PayType As Integer, OrderNo As Integer, ItemID As String, Qty As Double, Price As Double, Day As String)
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,PayType,OrderPurchase,PrCuID,DateGr,NetInv) values (@p0,@p1,1,1,@p2,@p3,@p4,8801,@p5,@p6)",
               Code, No, FrmValue, PayType, OrderNo, Day, Qty * Price)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,BranchID,FinancialID) values (@p0,@p1,1,2,@p2,1,@p3,@p4,@p4,1,1)",
               Code, ItemID, Qty, Price, Qty * Price)
    End Sub

    ''' <summary>Opens the report from its menu item, shows it and returns its rows.</summary>
    Private Shared Function Shown(Handler As String) As DataTable
        ' The rows are read inside the Try, before Finally closes the form, so the screen is
        ' closed even when the show click or the cast throws.
        Dim Frm As Classes.FrmReportBase = OpenFromMenu(Of Classes.FrmReportBase)(Handler)
        Try
            AnswerDialogs(Sub() Frm.BtnShow.PerformClick())
            Return CType(Frm.DGV.DataSource, DataTable)
        Finally
            Frm.Close()
        End Try
    End Function

    Private Shared Function RowOf(Tb As DataTable, Col As String, Value As Object) As DataRow
        ' Both sides are compared as text, so an Integer key such as 81 matches a numeric or a
        ' text column. First throws when nothing matches, so a missing row fails the test.
        Return Tb.Rows.Cast(Of DataRow).First(Function(R) R(Col).ToString = Value.ToString)
    End Function

    <Fact>
    Public Sub PurchasesByKeySumThePeriodsInvoiceLines()
        ' Both invoices' items are of group 81, company 82, class 83, warehouse 2 and supplier 8801: 6 pieces for 40.
        For Each Handler In {"TSPurchaseGroupPeriod_Click", "TSPurchaseCompanisPeriod_Click", "TSPurchaseClassPeriod_Click",
                             "TSPurchaseWarehousePeriod_Click", "TSPurchaseSupplierPeriod_Click"}
            ' The key is chosen by the handler's name: Group gives 81, Compan gives 82, Class
            ' gives 83, Ware gives warehouse 2, and anything else gives supplier 8801.
            Dim Row = RowOf(Shown(Handler), "Code", If(Handler.Contains("Group"), 81, If(Handler.Contains("Compan"), 82, If(Handler.Contains("Class"), 83, If(Handler.Contains("Ware"), 2, 8801)))))
            ' 6 is the cash invoice's 4 plus the credit invoice's 2, and 40 is 20 + 20. The order,
            ' the return and the sale add nothing to these rows.
            Assert.Equal(6D, CDec(Row("Quantity")))
            Assert.Equal(40D, CDec(Row("Amount")))
        Next
        ' P1 appears only on the cash invoice, at 4 x 5 = 20. P2's 20 belongs to its own row.
        Assert.Equal(20D, CDec(RowOf(Shown("TSPurchaseItemsPeriod_Click"), "Code", "P1")("Amount")))
        ' Row 1 is the credit invoice's PayType: 2 x 10 = 20.
        Assert.Equal(20D, CDec(RowOf(Shown("TSPurchaseTypePeriod_Click"), "Code", 1)("Amount")))
    End Sub

    <Fact>
    Public Sub ItemsAtTheirRequestPointAreListedWithTheQuantityToRequest()
        Dim Tb = Shown("FrmRqustedQtyPoint_Click")
        ' P1 (stock 4, no more than its point of 5) is listed with its Items RequestQuantity of
        ' 20. P2, with a point of 0, must not appear.
        Assert.Equal(20D, CDec(RowOf(Tb, "ItemID", "P1")("RequestQuantity")))
        Assert.DoesNotContain(Tb.Rows.Cast(Of DataRow), Function(R) R("ItemID").ToString = "P2")
    End Sub

    <Fact>
    Public Sub ItemsSoldBeyondTheirStockAreListedWithTheDifference()
        ' The sale of 7 against a stock of 4 leaves 7 - 4 = 3 required.
        Assert.Equal(3D, CDec(RowOf(Shown("FrmRqustedQtySales_Click"), "ItemID", "P1")("Required")))
    End Sub

    <Fact>
    Public Sub PurchaseOrdersListWhatTheirInvoicesHaveNotBroughtYet()
        ' Order 71 asked for 10, and the cash invoice whose OrderPurchase is 71 brought 4, so 10 -
        ' 4 = 6 remain.
        Assert.Equal(6D, CDec(RowOf(Shown("FrmLackQtyOrder_Click"), "OrderNo", 71)("Remaining")))
        ' The order's own net is 10 x 5 = 50.
        Assert.Equal(50D, CDec(RowOf(Shown("FrmReportOrderPur_Click"), "OrderNo", 71)("NetInv")))
    End Sub

    <Fact>
    Public Sub ItemsWithoutStockAreListed()
        Dim Tb = Shown("FrmOrderLackInventory_Click")
        ' RowOf serves as the assertion here: it throws when P2, with a quantity of 0, is absent.
        RowOf(Tb, "ItemID", "P2")
        Assert.DoesNotContain(Tb.Rows.Cast(Of DataRow), Function(R) R("ItemID").ToString = "P1")
    End Sub

    <Fact>
    Public Sub PurchasesByPaymentNetTheirReturns()
        Dim Tb = Shown("FrmReportPurchaseInvoicePaynent_Click")
        ' The cash row nets the cash invoice's 20 against the cash return's 5: 20 - 5 = 15.
        Assert.Equal(15D, CDec(RowOf(Tb, "Payment", "نقدي")("Net")))
        ' The credit row holds the credit invoice's 2 x 10 = 20.
        Assert.Equal(20D, CDec(RowOf(Tb, "Payment", "آجل")("Purchases")))
    End Sub
End Class
