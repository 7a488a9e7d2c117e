Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The PointOfSales part's lists of its documents: quotations, preparation orders, special offers, job orders and
''' their returns and quantities, production plans, orders and receipts, and assembly documents, opened as the program
''' opens them (MainMDI's menu item, or the document screen's Find) over documents of today inserted here, and the
''' document double-clicked opened in its screen; branch 1, year 1, user 1 of the seed.
''' </summary>
Public Class PointOfSalesProductionReportsTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' Runs once, before the first test of the class. It signs in, then sets the three PointOfSales
    ''' position IDs to "0" before any screen is created.
    ''' </summary>
    Shared Sub New()
        SignIn()
        PointOfSales.SalesmanPosID = "0" : PointOfSales.CostCenterPosID = "0" : PointOfSales.WarehousePosID = "0"
    End Sub

    ''' <summary>
    ''' In this format "/" is the current culture's date separator. The same text is stored as each
    ''' document's dates, typed into report date boxes, and compared with the DateEnd column.
    ''' </summary>
    Private Shared ReadOnly Day As String = Today.ToString("yyyy/MM/dd")

    ''' <summary>Saves a document of today of that type (FrmValue) and number, to customer 1, with its lines (item,
    ''' quantity, ProductItem: '0' for the document's own items, else the product a material belongs to); returns its
    ''' code.</summary>
    Private Shared Function Doc(FrmValue As Integer, No As Integer, Net As Decimal, Optional Note As String = "", Optional ReturnNo As Integer = 0,
                                Optional BookingNo As Integer = 0, Optional Lines As Object() = Nothing) As Integer
        ' Customer 1 is inserted only when missing, because every test of the class shares the
        ' FreshDatabase fixture and calls Doc many times.
        If CInt(Scalar("Select Count(*) from ProviderCustomers where ProviderCustomerID=1")) = 0 Then
            Scalar("Insert into ProviderCustomers (ProviderCustomerID,ProviderCustomerCode,BranchID,PCName,PCNameEng,AccID,FrmValueCust) values (1,1,1,@p0,@p0,'1',0)", "Customer 1")
        End If
        ' InvoiceCode is the table's key and comes out as 1 on an empty table, or 5 after codes 1
        ' to 4. It differs from No, the InvoiceID that screens and report rows show.
        Dim Code = CInt(Scalar("Select IsNull(Max(InvoiceCode),0)+1 from AllInvoices"))
        ' The arguments after the SQL fill @p0 to @p7 in order. Net goes into both TotalInv and
        ' NetInv, and Day into all three dates.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,PrCuID,DateGr,DateEnd,DateDelivery,TimeIN,TotalInv,NetInv,FrmValue,PayType,Note,ReturnInvoiceID,BookingID) values (@p0,@p1,1,1,1,1,@p2,@p2,@p2,'10:00',@p3,@p3,@p4,0,@p5,@p6,@p7)",
               Code, No, Day, Net, FrmValue, Note, ReturnNo, BookingNo)
        If Lines IsNot Nothing Then
            ' Lines is flat triples of item, quantity and ProductItem.
            ' {"PR-1",5,"0","RM-1",10,"1"} runs with i=0 and i=3 and writes two rows. A length
            ' that is not a multiple of three fails at Lines(i + 2).
            For i = 0 To Lines.Length - 1 Step 3
                ' Price is 1, so TotalDetails and NetDetails equal the quantity. Every line goes
                ' to unit 1 and warehouse 2.
                Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,OtherPrice,ProductItem,OfferItem,BranchID,FinancialID) values (@p0,@p1,1,2,@p2,1,1,@p2,@p2,0,@p3,0,1,1)",
                       Code, Lines(i), Lines(i + 1), Lines(i + 2))
            Next
        End If
        ' Callers find documents by No, not by this code, so the tests ignore the return.
        Return Code
    End Function

    ''' <summary>Asks the report shown for today's documents; returns its rows as column name to text.</summary>
    Private Shared Function Rows(Frm As Form) As List(Of Dictionary(Of String, String))
        ' Texts of the dialogs answered while showing are kept, so an empty report fails with what
        ' the program said.
        Dim Messages As New List(Of String)
        Dim Grid As DataGridView
        ' Screens built on FrmReportBase expose their date pickers, show button and grid as
        ' members. Other screens are reached by control name, and their dates are set as text.
        If TypeOf Frm Is Classes.FrmReportBase Then
            Dim Report = CType(Frm, Classes.FrmReportBase)
            ' Both bounds are today, so every document Doc inserted falls inside the range.
            Report.DTFrom.Value = Today : Report.DTTo.Value = Today
            Messages.AddRange(AnswerDialogs(Sub() Report.BtnShow.PerformClick()))
            Grid = Report.DGV
        Else
            Find(Of Control)(Frm, "DTFrom").Text = Day : Find(Of Control)(Frm, "DTTo").Text = Day
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnShow").PerformClick()))
            Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
        End If
        Dim Found As New List(Of Dictionary(Of String, String))
        ' The grid's placeholder row for adding is skipped, so it never counts as a found row.
        For Each R As DataGridViewRow In Grid.Rows
            ' Keys are column names, not headers, and Convert.ToString turns Nothing into "".
            If Not R.IsNewRow Then Found.Add(R.Cells.Cast(Of DataGridViewCell).ToDictionary(Function(C) Grid.Columns(C.ColumnIndex).Name, Function(C) Convert.ToString(C.Value)))
        Next
        ' An empty grid fails here, naming the screen and listing the dialog texts collected
        ' above.
        Assert.True(Found.Count > 0, Frm.Name & ": " & String.Join(" | ", Messages))
        Return Found
    End Function

    ''' <summary>Asserts that one of the rows has every value given (column, text, column, text …); numbers compare as
    ''' numbers (5 and 5.0000).</summary>
    Private Shared Sub AssertListed(Found As List(Of Dictionary(Of String, String)), ParamArray Values() As String)
        ' Two numeric texts compare by value, so "5" equals "5.0000". Anything else, such as
        ' "Weekend offer", compares as exact text.
        Dim Same = Function(A As String, B As String) If(IsNumeric(A) AndAlso IsNumeric(B), CDec(A) = CDec(B), A = B)
        ' Values pairs up as column then text. A row lacking a column simply does not match
        ' instead of throwing. On failure every row is dumped as key=value.
        Assert.True(Found.Any(Function(R) Enumerable.Range(0, Values.Length \ 2).All(Function(i) R.ContainsKey(Values(2 * i)) AndAlso Same(R(Values(2 * i)), Values(2 * i + 1)))),
                    String.Join(",", Values) & " not in: " & String.Join(" | ", Found.Select(Function(R) String.Join(";", R.Select(Function(C) C.Key & "=" & C.Value)))))
    End Sub

    ''' <summary>The screen that the document screen's Find opens in its place.</summary>
    Private Shared Function FromFind(Document As Form) As Form
        ' The document screen is shown first, so its Find button's click runs as on a visible
        ' form.
        AnswerDialogs(Sub() Document.Show())
        AnswerDialogs(Sub() Find(Of Button)(Document, "BtnFind").PerformClick())
        ' The most recently opened form is taken to be the one Find opened.
        Return Application.OpenForms.Cast(Of Form).Last()
    End Function

    ''' <summary>Double-clicks the report's row of document number No; returns the document screen that opens, which
    ''' must show that number.</summary>
    Private Shared Function Open(Report As Classes.FrmReportBase, No As Integer) As Form
        ' First throws when no row has that InvoiceID. This is why each test uses document numbers
        ' no other test in the shared database uses.
        Dim Row = Report.DGV.Rows.Cast(Of DataGridViewRow).First(Function(R) CInt(R.Cells("InvoiceID").Value) = No)
        ' OnCellDoubleClick is protected. Invoking it by reflection raises CellDoubleClick as a
        ' user's double-click on column 0 of that row would.
        Dim Raise = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        AnswerDialogs(Sub() Raise.Invoke(Report.DGV, New Object() {New DataGridViewCellEventArgs(0, Row.Index)}))
        Dim Document = Application.OpenForms.Cast(Of Form).Last()
        Assert.Equal(No.ToString, Find(Of TextBox)(Document, "TxtInvoiceNo").Text)
        ' Any dialog raised while closing the document is answered Yes. The closed form is still
        ' returned, so the caller can check its type.
        AnswerDialogs(Sub() Document.Close(), DialogResult.Yes)
        AnswerDialogs(Sub() Report.Close())
        Return Document
    End Function

    <Fact>
    Public Sub QuotationsOfTheMenuAreListedAndOpened()
        Doc(8, 801, 115)
        Dim Report = OpenFromMenu(Of Classes.FrmReportBase)("FrmReportQuotation_Click")
        ' The name is read back from the database because Doc keeps an existing customer 1 as it
        ' is.
        AssertListed(Rows(Report), "InvoiceID", "801", "PCName", Scalar("Select PCName from ProviderCustomers where ProviderCustomerID=1").ToString, "NetInv", "115")
        Assert.IsType(Of PointOfSales.FrmQuotations)(Open(Report, 801))
    End Sub

    <Fact>
    Public Sub PreparationOrdersOfTheMenuAreListedAndOpened()
        ' ProductItem "0" marks PR-1 as the document's own item.
        Doc(38, 3801, 20, Lines:={"PR-1", 2, "0"})
        Dim Report = OpenFromMenu(Of Classes.FrmReportBase)("FrmReportPreparationOrder_Click")
        AssertListed(Rows(Report), "InvoiceID", "3801", "PCName", Scalar("Select PCName from ProviderCustomers where ProviderCustomerID=1").ToString, "NetInv", "20")
        Assert.IsType(Of PointOfSales.FrmPreparationOrder)(Open(Report, 3801))
    End Sub

    <Fact>
    Public Sub SpecialOffersOfTheMenuAreListedAndOpened()
        Doc(21, 2101, 0, "Weekend offer")
        Dim Report = OpenFromMenu(Of Classes.FrmReportBase)("FrmReportSptiaclOffer_Click")
        ' DateEnd is not numeric, so it must match Day's text exactly.
        AssertListed(Rows(Report), "InvoiceID", "2101", "Note", "Weekend offer", "DateEnd", Day)
        Assert.IsType(Of PointOfSales.FrmSpecialOffers)(Open(Report, 2101))
    End Sub

    <Fact>
    Public Sub JobOrdersAndTheirReturnsOpenFromTheMenuInTheBookingsReports()
        Doc(30, 3001, 40, Lines:={"JB-1", 1, "0"})
        ' ReturnNo is the InvoiceID of the job order returned, 3001, stored as ReturnInvoiceID.
        Doc(31, 3101, 40, ReturnNo:=3001)
        Dim Orders = OpenFromMenu(Of PointOfSales.FrmReportOfBookingCustomer)("FrmReportJobOrder_Click")
        Assert.IsType(Of PointOfSales.FrmReportOfBookingCustomer)(Orders)
        ' The returned job order is listed under "all".
        Find(Of ComboBox)(Orders, "CmbStatsBooking").SelectedIndex = 0
        AssertListed(Rows(Orders), "InvoiceID", "3001")
        Dim Returns = OpenFromMenu(Of PointOfSales.FrmReportOfBookingReturnCustomer)("FrmReportReturnJobOrder_Click")
        Assert.IsType(Of PointOfSales.FrmReportOfBookingReturnCustomer)(Returns)
        AssertListed(Rows(Returns), "InvoiceID", "3101")
    End Sub

    <Fact>
    Public Sub JobOrderQuantitiesCountWhatTheSalesDelivered()
        ' The item is inserted so that the report can show its name next to the code.
        Scalar("Insert into Items (ItemID,ItemName,ItemNameEng,TypeItems,StatsItems) values ('JQ-1',N'Repair',N'Repair',0,0)")
        Doc(30, 3002, 50, Lines:={"JQ-1", 5, "0"})
        ' A sale tied to job order 3002 through BookingNo delivers 2 of JQ-1. The expected
        ' NetQuantity 3 is 5 ordered, less 0 returned, less 2 delivered.
        Doc(9, 9001, 20, BookingNo:=3002, Lines:={"JQ-1", 2, "0"})
        AssertListed(Rows(OpenFromMenu(Of Classes.FrmReportBase)("FrmReportJobOrderQty_Click")), "InvoiceID", "3002", "ItemID", "JQ-1", "ItemName", "Repair",
                     "Quantity", "5", "QuantityReturn", "0", "QuantityDelivered", "2", "NetQuantity", "3")
    End Sub

    <Fact>
    Public Sub ProductionPlansOfTheFindAreListedAndOpened()
        ' RM-1 is a material line with ProductItem "1", while the product line holds 5.
        Doc(27, 2701, 0, Lines:={"PR-1", 5, "0", "RM-1", 10, "1"})
        ' FromFind shows this new screen and clicks its Find.
        Dim Report = FromFind(New PointOfSales.FrmOrderProductionPlan)
        Assert.IsType(Of PointOfSales.FrmReportOfProductionPlan)(Report)
        ' The product's quantity, not its materials'.
        AssertListed(Rows(Report), "InvoiceID", "2701", "Quantity", "5")
        ' FromFind returns a plain Form, so it is cast before opening a row.
        Assert.IsType(Of PointOfSales.FrmOrderProductionPlan)(Open(CType(Report, Classes.FrmReportBase), 2701))
    End Sub

    <Fact>
    Public Sub ProductionOrdersOfTheFindAreListedAndOpened()
        ' Here the material names its product by item code, "PR-1".
        Doc(23, 2301, 35, Lines:={"PR-1", 5, "0", "RM-1", 10, "PR-1"})
        Dim Report = FromFind(New PointOfSales.FrmOrderProduction)
        Assert.IsType(Of PointOfSales.FrmReportOfOrderProduction)(Report)
        AssertListed(Rows(Report), "InvoiceID", "2301", "Quantity", "5", "NetInv", "35")
        Assert.IsType(Of PointOfSales.FrmOrderProduction)(Open(CType(Report, Classes.FrmReportBase), 2301))
    End Sub

    <Fact>
    Public Sub DeliveryReportOfAnOrderListsItsReceipts()
        ' There are two orders, each with one receipt that points back through ReturnNo: 2401 to
        ' 2302 and 2402 to 2303.
        Doc(23, 2302, 35, Lines:={"PR-1", 5, "0"})
        Doc(23, 2303, 35, Lines:={"PR-1", 5, "0"})
        Doc(24, 2401, 35, ReturnNo:=2302, Lines:={"PR-1", 5, "0"})
        Doc(24, 2402, 35, ReturnNo:=2303, Lines:={"PR-1", 5, "0"})
        Dim Order As New PointOfSales.FrmOrderProduction
        ' GetTypeAddj is called with the number of order 2302, the order whose receipts the report
        ' must then hold.
        Order.GetTypeAddj("", "2302")
        AnswerDialogs(Sub() Order.Show())
        ' The menu handler is called by name, just as its click would run it.
        AnswerDialogs(Sub() Invoke(Order, "TSDeliveryReport_Click"))
        ' OfType and Last pick the newest receipts report, whatever opened before it.
        Dim Report = Application.OpenForms.OfType(Of PointOfSales.FrmReportOfReciveProduction).Last()
        ' Only the order is closed. The report stays open to be read.
        AnswerDialogs(Sub() Order.Close(), DialogResult.Yes)
        Dim Found = Rows(Report)
        ' Only the receipts of the order the report was opened from.
        AssertListed(Found, "InvoiceID", "2401", "ProductionNo", "2302", "Quantity", "5", "NetInv", "35")
        ' Every row comes from one grid and has the same keys, so R("InvoiceID") cannot miss.
        Assert.DoesNotContain(Found, Function(R) R("InvoiceID") = "2402")
        Assert.IsType(Of PointOfSales.FrmReceiptProduction)(Open(Report, 2401))
    End Sub

    <Fact>
    Public Sub AssembliesAndTheirReturnsOfTheFindAreListedAndOpened()
        ' The assembly and its return are told apart only by the FrmValue column. Each shows its
        ' product line's quantity, 3 and 1.
        Doc(25, 2501, 0, Lines:={"CX-P", 3, "0", "CX-M", 6, "CX-P"})
        Doc(26, 2601, 0, Lines:={"CX-P", 1, "0", "CX-M", 2, "CX-P"})
        Dim Report = FromFind(New PointOfSales.FrmComplexOrder)
        Assert.IsType(Of PointOfSales.FrmReportComplexItem)(Report)
        Dim Found = Rows(Report)
        AssertListed(Found, "InvoiceID", "2501", "FrmValue", "25", "Quantity", "3")
        AssertListed(Found, "InvoiceID", "2601", "FrmValue", "26", "Quantity", "1")
        ' A return opens in the return screen.
        Assert.IsType(Of PointOfSales.FrmReturnOrderComplex)(Open(CType(Report, Classes.FrmReportBase), 2601))
    End Sub

    ''' <summary>Paging through the assembly returns keeps no database connection: with a pool of two, the return
    ''' paged back to still loads.</summary>
    <Fact>
    Public Sub ReturnOrderComplexPagingLeavesNoConnectionOpen()
        ' 2612 is inserted last, so it gets the higher InvoiceCode.
        Doc(26, 2611, 0) : Doc(26, 2612, 0)
        Dim Before = PointOfSales.SqlConstring
        ' A pool of two and a two-second timeout make a connection left open by the paging wait
        ' and fail within seconds.
        PointOfSales.SqlConstring = Before & "Max Pool Size=2;Connect Timeout=2;"
        ' The shared connection string is restored even when the assertion fails, because later
        ' tests read it.
        Try
            Using Frm As New PointOfSales.FrmReturnOrderComplex
                AnswerDialogs(Sub() Frm.Show())
                ' Each move loads a return. Landing back on 2612 after Previous and Next shows the
                ' earlier loads gave their connections back to the pool.
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnPrevious").PerformClick())
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNext").PerformClick())
                Assert.Equal("2612", Find(Of TextBox)(Frm, "TxtInvoiceNo").Text)
            End Using
        Finally
            PointOfSales.SqlConstring = Before
        End Try
    End Sub
End Class
