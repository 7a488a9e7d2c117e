Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Production in the PointOfSales part: a plan of a product, an order for it, its sorting, its preparation,
''' its receipt into stock with its costs, the production expenses, and the reports of them, through the screens
''' as a user runs them, in branch 1, year 1, user 1 of the seed. The product PR-1 is made of 2 of RM-1 and 3 of
''' RM-2 (100 of each in warehouse 2).
''' </summary>
Public Class PointOfSalesProductionTests
    Implements IClassFixture(Of FreshDatabase)

    Shared Sub New()
        SignIn()
        ' No salesman, cost centre or warehouse is tied to this point of sale.
        PointOfSales.SalesmanPosID = "0" : PointOfSales.CostCenterPosID = "0" : PointOfSales.WarehousePosID = "0"
    End Sub

    ''' <summary>The unit (piece) the items are kept in; MainData codes are unique across its lists, as the program
    ''' numbers them (the seed's cost centre is MDCode 1).</summary>
    Private Const Piece As Integer = 11

    ''' <summary>An item of unit Piece in branch 1 of the given type, costing Cost, with Stock in warehouse 2.</summary>
    Private Shared Sub MakeItem(ItemID As String, Type As Integer, Cost As Decimal, Stock As Double)
        Scalar("Delete from Items where ItemID=@p0", ItemID)
        Scalar("Delete from UnitsItems where ItemID=@p0", ItemID)
        Scalar("Insert into Items (ItemID,ItemName,ItemNameEng,TypeItems,StatsItems) values (@p0,@p0,@p0,@p1,0)", ItemID, Type)
        Scalar("Insert into UnitsItems (ItemID,UnitID,Qty,BranchID,UnitDefaut,UnitSalesPrice,UnitPriceAverage,UnitPriceCost) values (@p0,@p2,1,1,'True',@p1,@p1,@p1)", ItemID, Cost, Piece)
        Scalar("Delete from Quantity where ItemID=@p0", ItemID)
        Scalar("Insert into Quantity (WareHouseID,ItemID,BranchID,QuantityAv,BatchNo) values (2,@p0,1,@p1,'')", ItemID, Stock)
        If CInt(Scalar("Select Count(*) from MainData where MDCode=@p0", Piece)) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue) values (@p2,@p0,@p1,1)", "حبة", "Piece", Piece)
        End If
    End Sub

    ''' <summary>Automatic posting of production orders (23), receipts (24) and sorting orders (28): stock
    ''' (setting 11) against production under way (setting 28).</summary>
    Private Shared Sub PostingSetup()
        Scalar("Update MainAccCompany set AccountID='1' where AccountValue=11")
        Scalar("Update MainAccCompany set AccountID='5' where AccountValue=28")
        Scalar("Update MainDataDefault set PostAuto='True' where MDDFrmValue=4 and MDDCode in (23,24,28)")
    End Sub

    Private Shared Sub ProductSetup()
        PostingSetup()
        MakeItem("RM-1", 0, 2D, 100)
        MakeItem("RM-2", 0, 1D, 100)
        MakeItem("PR-1", 4, 0D, 0)
        Scalar("Delete from ItemsProduction where ProductItem=@p0", "PR-1")
        Scalar("Insert into ItemsProduction (ItemID,UnitID,Quantity,Price,Notes,ProductItem,BatchNo) values (@p0,@p2,2,2,'',@p1,'')", "RM-1", "PR-1", Piece)
        Scalar("Insert into ItemsProduction (ItemID,UnitID,Quantity,Price,Notes,ProductItem,BatchNo) values (@p0,@p2,3,1,'',@p1,'')", "RM-2", "PR-1", Piece)
    End Sub

    ''' <summary>The code of the last document of that type (FrmValue) in branch 1, 0 when there is none.</summary>
    Private Shared Function LastCode(FrmValue As Integer) As Integer
        Return CInt(Scalar("Select IsNull(Max(InvoiceCode),0) from AllInvoices where FrmValue=@p0 and BranchID=1", FrmValue))
    End Function

    ''' <summary>Enters Qty of the item on the open screen's line (item code, leave, quantity, add).</summary>
    Private Shared Function AddLine(Frm As Form, Item As String, Qty As Integer) As List(Of String)
        Dim Messages As New List(Of String)
        Find(Of ComboBox)(Frm, "CmbItemNo").Text = Item
        Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave")))
        Find(Of TextBox)(Frm, "TxtQty").Text = Qty.ToString
        Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick()))
        Return Messages
    End Function

    ''' <summary>Saves a plan of 5 of PR-1 on the plan screen; returns its document code.</summary>
    Private Shared Function SavePlan() As Integer
        ProductSetup()
        Dim Messages As New List(Of String)
        Dim Before = LastCode(27)
        Using Frm As New PointOfSales.FrmOrderProductionPlan
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
            Messages.AddRange(AddLine(Frm, "PR-1", 5))
            ' The materials come from the branch's warehouse.
            Find(Of ComboBox)(Frm, "CmbWarehouseFrom").SelectedIndex = 0
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
            Dim Code = LastCode(27)
            Assert.True(Code > Before, String.Join(" | ", Messages))
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            Return Code
        End Using
    End Function

    <Fact>
    Public Sub PlanIsSavedWithItsProductAndMaterials()
        Dim Code = SavePlan()
        Assert.Equal(5D, CDec(Scalar("Select Quantity from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1 and ProductItem='0'", Code, "PR-1")))
        Assert.Equal(10D, CDec(Scalar("Select Quantity from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "RM-1")))
        Assert.Equal(15D, CDec(Scalar("Select Quantity from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "RM-2")))
    End Sub

    ''' <summary>Saves a production order of 5 of PR-1 (the plan's product) on the order screen; returns its code.</summary>
    Private Shared Function SaveOrder() As Integer
        ProductSetup()
        Dim Messages As New List(Of String)
        Dim Before = LastCode(23)
        Using Frm As New PointOfSales.FrmOrderProduction
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
            Messages.AddRange(AddLine(Frm, "PR-1", 5))
            ' Production starts and ends today.
            Find(Of Control)(Frm, "DTStart").Text = Today.ToString("yyyy/MM/dd")
            Find(Of Control)(Frm, "DtEnd").Text = Today.ToString("yyyy/MM/dd")
            ' The order's cost centre (the seed's centre of branch 1), which its journal lines carry.
            Find(Of ComboBox)(Frm, "CmbCostCenter").SelectedIndex = 0
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
            Dim Code = LastCode(23)
            Assert.True(Code > Before, String.Join(" | ", Messages))
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            Return Code
        End Using
    End Function

    <Fact>
    Public Sub OrderIsSavedWithItsMaterials()
        Dim Code = SaveOrder()
        Assert.Equal(5D, CDec(Scalar("Select Quantity from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "PR-1")))
        Assert.Equal(10D, CDec(Scalar("Select Quantity from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "RM-1")))
        ' The product costs its materials at their average price: 10 x 2 + 15 x 1.
        Assert.Equal(35D, CDec(Scalar("Select TotalDetails from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "PR-1")))
        ' The materials leave the warehouse, and the journal moves their cost into production.
        Assert.Equal(90D, CDec(Scalar("Select QuantityAv from Quantity where ItemID=@p0 and WareHouseID=2", "RM-1")))
        Assert.Equal(85D, CDec(Scalar("Select QuantityAv from Quantity where ItemID=@p0 and WareHouseID=2", "RM-2")))
        Dim No = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", Code)
        Assert.Equal(35D, CDec(Scalar("Select DebitLocal from MoveGaidDetails where GaneralType=23 and DocNo=@p0 and AccID='5'", No)))
        Assert.Equal(35D, CDec(Scalar("Select CreditLocal from MoveGaidDetails where GaneralType=23 and DocNo=@p0 and AccID='1'", No)))
    End Sub

    ' An order is saved when the product's recipe lists a material at quantity 0: the product costs its used material
    ' alone (10 x 2), and the unused one is stored at price 0.
    <Fact>
    Public Sub OrderIsSavedWhenItsRecipeListsAMaterialAtZero()
        MakeItem("ZM-1", 0, 2D, 100)
        MakeItem("ZM-2", 0, 1D, 100)
        MakeItem("ZP-1", 4, 0D, 0)
        Scalar("Delete from ItemsProduction where ProductItem=@p0", "ZP-1")
        Scalar("Insert into ItemsProduction (ItemID,UnitID,Quantity,Price,Notes,ProductItem,BatchNo) values (@p0,@p2,2,2,'',@p1,'')", "ZM-1", "ZP-1", Piece)
        Scalar("Insert into ItemsProduction (ItemID,UnitID,Quantity,Price,Notes,ProductItem,BatchNo) values (@p0,@p2,0,1,'',@p1,'')", "ZM-2", "ZP-1", Piece)
        Dim Messages As New List(Of String)
        Dim Before = LastCode(23)
        Using Frm As New PointOfSales.FrmOrderProduction
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
            Messages.AddRange(AddLine(Frm, "ZP-1", 5))
            Find(Of Control)(Frm, "DTStart").Text = Today.ToString("yyyy/MM/dd")
            Find(Of Control)(Frm, "DtEnd").Text = Today.ToString("yyyy/MM/dd")
            Find(Of ComboBox)(Frm, "CmbCostCenter").SelectedIndex = 0
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
        Dim Code = LastCode(23)
        Assert.True(Code > Before, String.Join(" | ", Messages))
        Assert.Equal(20D, CDec(Scalar("Select TotalDetails from AllInvoicesDetails where InvoiceCode=@p0 and ItemID='ZP-1'", Code)))
        Assert.Equal(0D, CDec(Scalar("Select Price from AllInvoicesDetails where InvoiceCode=@p0 and ItemID='ZM-2'", Code)))
    End Sub

    ''' <summary>Makes Product (5 in stock) sort into one piece each of Grade1 (costing 6) and Grade2 (costing 9).</summary>
    Private Shared Sub SortSetup(Product As String, Grade1 As String, Grade2 As String)
        MakeItem(Grade1, 0, 6D, 0)
        MakeItem(Grade2, 0, 9D, 0)
        Scalar("Delete from ItemsJoin where JoinItem=@p0", Product)
        Scalar("Insert into ItemsJoin (ItemID,UnitID,Quantity,Price,Notes,JoinItem,BatchNo,JoinUnitID,QtyFixed) values (@p0,@p2,1,0,'',@p1,'',@p2,0)", Grade1, Product, Piece)
        Scalar("Insert into ItemsJoin (ItemID,UnitID,Quantity,Price,Notes,JoinItem,BatchNo,JoinUnitID,QtyFixed) values (@p0,@p2,1,0,'',@p1,'',@p2,0)", Grade2, Product, Piece)
        Scalar("Update Quantity set QuantityAv=5 where ItemID=@p0", Product)
    End Sub

    ''' <summary>Enters Qty of Product at Price on the sorting screen's first tab and adds it.</summary>
    Private Shared Function AddSortLine(Frm As Form, Product As String, Qty As String, Price As String) As List(Of String)
        Find(Of TabControl)(Frm, "TabControl1").SelectedIndex = 0
        Find(Of ComboBox)(Frm, "CmbItemNo").Text = Product
        Dim Messages = AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
        Find(Of TextBox)(Frm, "TxtQty").Text = Qty
        Find(Of TextBox)(Frm, "TxtPrice").Text = Price
        Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick()))
        Return Messages
    End Function

    ''' <summary>Sorts 5 of PR-1 (or of another Product the caller made) at 7 each into 3 of Grade1 and 2 of Grade2 on
    ''' the sorting screen; returns its code.</summary>
    Private Shared Function SaveSort(Optional Product As String = "PR-1", Optional Grade1 As String = "SO-1", Optional Grade2 As String = "SO-2") As Integer
        ProductSetup()
        SortSetup(Product, Grade1, Grade2)
        Dim Messages As New List(Of String)
        Dim Before = LastCode(28)
        Using Frm As New PointOfSales.FrmOrderProductionSort
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
            Messages.AddRange(AddSortLine(Frm, Product, "5", "7"))
            ' The sorted quantities are typed into the components' grid.
            Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICER")
            For Each Row As DataGridViewRow In Grid.Rows
                If Not Row.IsNewRow AndAlso Row.Cells("ItemIDR").Value.ToString = Grade1 Then Row.Cells("QuantityR").Value = 3
                If Not Row.IsNewRow AndAlso Row.Cells("ItemIDR").Value.ToString = Grade2 Then Row.Cells("QuantityR").Value = 2
            Next
            Find(Of ComboBox)(Frm, "CmbCostCenter").SelectedIndex = 0
            ' Yes also answers whether to update the items' prices, where the settings ask it.
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
            Dim Code = LastCode(28)
            Assert.True(Code > Before, String.Join(" | ", Messages))
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            Return Code
        End Using
    End Function

    <Fact>
    Public Sub SortTurnsTheProductIntoItsGrades()
        Dim Code = SaveSort()
        Assert.Equal(3D, CDec(Scalar("Select Quantity from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "SO-1")))
        Assert.Equal(0D, CDec(Scalar("Select QuantityAv from Quantity where ItemID=@p0 and WareHouseID=2", "PR-1")))
        Assert.Equal(3D, CDec(Scalar("Select QuantityAv from Quantity where ItemID=@p0 and WareHouseID=2", "SO-1")))
        Assert.Equal(2D, CDec(Scalar("Select QuantityAv from Quantity where ItemID=@p0 and WareHouseID=2", "SO-2")))
    End Sub

    ' With the price update on, a grade's cost per piece is its sorted cost over its quantity (number codes: the
    ' update reads a grade's product code as a number).
    <Fact>
    Public Sub SortWithPriceUpdateSetsTheGradesCostPerPiece()
        MakeItem("9101", 4, 0D, 0)
        Scalar("Update SettingSystem set UpdatePirce='True'")
        Dim Code As Integer
        Try
            Code = SaveSort("9101", "9102", "9103")
        Finally
            Scalar("Update SettingSystem set UpdatePirce='False'")
        End Try
        ' The 3 pieces of the first grade cost what the sort gave them; one piece costs a third of that.
        Dim Net = CDec(Scalar("Select NetDetails from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "9102"))
        Assert.True(Net > 0)
        Assert.Equal(Math.Round(Net / 3, 4), CDec(Scalar("Select UnitPriceCost from UnitsItems where ItemID=@p0", "9102")))
    End Sub

    ' The product added again at a new price merges into its line, totalled at that price.
    <Fact>
    Public Sub AddingTheProductAgainAtANewPriceTotalsTheLineAtThatPrice()
        ProductSetup()
        SortSetup("PR-1", "SO-1", "SO-2")
        Using Frm As New PointOfSales.FrmOrderProductionSort
            AnswerDialogs(Sub() Frm.Show())
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
            AddSortLine(Frm, "PR-1", "2", "7")
            Dim Messages = AddSortLine(Frm, "PR-1", "1", "8")
            Dim Row = Find(Of DataGridView)(Frm, "DGVINVOICE").Rows(0)
            Assert.True(3D = CDec(Row.Cells("Quantity").Value), String.Join(" | ", Messages))
            Assert.Equal(8D, CDec(Row.Cells("Price").Value))
            Assert.Equal(24D, CDec(Row.Cells("TotalDetails").Value))
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
    End Sub

    ''' <summary>A cash fund and a customer of branch 1 (the preparation order's customer).</summary>
    Private Shared Sub FundSetup()
        If CInt(Scalar("Select Count(*) from ProviderCustomers where ProviderCustomerID=1")) = 0 Then
            Scalar("Insert into ProviderCustomers (ProviderCustomerID,ProviderCustomerCode,BranchID,PCName,PCNameEng,AccID,FrmValueCust) values (1,1,1,@p0,@p1,'1',0)", "عميل", "Customer")
        End If
        If CInt(Scalar("Select Count(*) from MainData where MFrmValue=0 and MBranchID=1")) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,MAccID,MNotes) values (12,@p0,@p1,0,1,'1','2')", "الصندوق", "Fund")
        End If
    End Sub

    <Fact>
    Public Sub PreparationOrderIsSavedForTheProduct()
        ProductSetup()
        FundSetup()
        Scalar("Update Quantity set QuantityAv=5 where ItemID=@p0", "PR-1")
        Dim Messages As New List(Of String)
        Dim Before = LastCode(38)
        Using Frm As New PointOfSales.FrmPreparationOrder
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "PR-1"
            Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave")))
            Find(Of TextBox)(Frm, "TxtQty").Text = "2"
            Find(Of TextBox)(Frm, "TxtPrice").Text = "10"
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick(), DialogResult.Yes))
            ' The customer is picked by name.
            Find(Of ComboBox)(Frm, "CmbNameCustomers").Text = "عميل"
            Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbNameCustomers_Leave")))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
            Dim Code = LastCode(38)
            Assert.True(Code > Before, String.Join(" | ", Messages))
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            Assert.Equal(2D, CDec(Scalar("Select Quantity from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "PR-1")))
        End Using
    End Sub

    ''' <summary>Receives the order numbered OrderNo on the receipt screen, opened as the order screen's receipt entry
    ''' opens it (on a new receipt of that order); returns the receipt's code.</summary>
    Private Shared Function SaveReceipt(OrderNo As String) As Integer
        Dim Messages As New List(Of String)
        Dim Before = LastCode(24)
        Using Frm As New PointOfSales.FrmReceiptProduction With {.ProdDocNo = OrderNo}
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Find(Of ComboBox)(Frm, "CmbCostCenter").SelectedIndex = 0
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
            Dim Code = LastCode(24)
            Assert.True(Code > Before, String.Join(" | ", Messages))
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            Return Code
        End Using
    End Function

    <Fact>
    Public Sub ReceiptTakesTheOrderedProductIntoStockAtItsCost()
        Dim OrderNo = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", SaveOrder()).ToString
        Dim Code = SaveReceipt(OrderNo)
        Assert.Equal(OrderNo, Scalar("Select ReturnInvoiceID from AllInvoices where InvoiceCode=@p0", Code).ToString)
        ' 5 of PR-1 at the order's cost of 35 (7 each) come into the warehouse, and the journal moves the cost from
        ' production into stock.
        Assert.Equal(35D, CDec(Scalar("Select TotalDetails from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "PR-1")))
        Assert.Equal(5D, CDec(Scalar("Select QuantityAv from Quantity where ItemID=@p0 and WareHouseID=2", "PR-1")))
        Dim No = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", Code)
        Assert.Equal(35D, CDec(Scalar("Select DebitLocal from MoveGaidDetails where GaneralType=24 and DocNo=@p0 and AccID='1'", No)))
        Assert.Equal(35D, CDec(Scalar("Select CreditLocal from MoveGaidDetails where GaneralType=24 and DocNo=@p0 and AccID='5'", No)))
    End Sub

    ' A receipt whose typed number does not fit the number column (a decimal) is not saved, and the screen says why.
    <Fact>
    Public Sub ReceiptThatCannotBeSavedSaysWhy()
        Dim OrderNo = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", SaveOrder()).ToString
        Dim Before = LastCode(24)
        Using Frm As New PointOfSales.FrmReceiptProduction With {.ProdDocNo = OrderNo}
            AnswerDialogs(Sub() Frm.Show())
            Find(Of ComboBox)(Frm, "CmbCostCenter").SelectedIndex = 0
            Find(Of TextBox)(Frm, "TxtInvoiceNo").Text = "1.5"
            Dim Messages = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
            Assert.Equal(Before, LastCode(24))
            Assert.NotEmpty(Messages)
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
    End Sub

    ''' <summary>Dates the orders (and receipts) of today from earlier tests the year's first day, so that Order is the
    ''' only one of today, the period the expenses are spread over and the reports are asked for.</summary>
    Private Shared Sub OnlyOrderOfToday(Order As Integer)
        Scalar("Update AllInvoices set DateGr='2026/01/01' where FrmValue in (23,24) and InvoiceCode<>@p0 and ReturnInvoiceID<>@p1 and DateGr=@p2", Order, Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", Order), Today.ToString("yyyy/MM/dd"))
    End Sub

    ''' <summary>Spreads 14 of electricity (an indirect production cost, booked to account 5; indirect costs are credited
    ''' to account 2 when the orders are posted again) over today's orders by their totals (or those of the Day given),
    ''' on a new record of the expenses screen; without Refresh the period's orders are not reloaded before the save.</summary>
    Private Shared Sub SaveExpenses(Order As Integer, Optional Day As String = Nothing, Optional Refresh As Boolean = True)
        OnlyOrderOfToday(Order)
        If CInt(Scalar("Select Count(*) from CostProduction where CostNo=1")) = 0 Then
            Scalar("Insert into CostProduction (CostNo,CostName,CostNameEng,CostStats,CostPercent,AccID,CostValue,CostType) values (1,@p0,@p1,1,0,'5',1,1)", "كهرباء", "Electricity")
        End If
        Scalar("Update MainAccCompany set AccountID='2' where AccountValue=30")
        Dim Before = CInt(Scalar("Select Count(*) from DistributionExpenses where BranchID=1"))
        Dim Messages As New List(Of String)
        Using Frm As New PointOfSales.FrmProductionExpenses
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
            If Day IsNot Nothing Then
                Find(Of Control)(Frm, "DTFrom").Text = Day
                Find(Of Control)(Frm, "DTTo").Text = Day
            End If
            Find(Of DataGridView)(Frm, "DGVINVOICEE").Rows(0).Cells("CostAmount").Value = 14
            Find(Of ComboBox)(Frm, "CmbTypeInvoice").SelectedIndex = 2
            If Refresh Then
                Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddCostPrice").PerformClick()))
                Find(Of DataGridView)(Frm, "DGVINVOICEE").Rows(0).Cells("CostAmount").Value = 14
            End If
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
            Assert.True(CInt(Scalar("Select Count(*) from DistributionExpenses where BranchID=1")) = Before + 1, String.Join(" | ", Messages))
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
    End Sub

    <Fact>
    Public Sub ExpensesAreSpreadOverTheOrdersOfThePeriod()
        Dim Order = SaveOrder()
        SaveExpenses(Order)
        ' The order carries the whole 14, its materials share it by their cost (20 and 15 of 35), and the product's
        ' cost rises to 49.
        Assert.Equal(14D, CDec(Scalar("Select CostAmount from ExpensesProduction where InvoiceCode=@p0 and CostNo=1", Order)))
        Assert.Equal(49D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Order)))
        Assert.Equal(8D, CDec(Scalar("Select DiscountDetails from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Order, "RM-1")))
        Assert.Equal(49D, CDec(Scalar("Select NetDetails from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Order, "PR-1")))
        ' The order's journal entry, posted again, carries the expense.
        Dim No = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", Order)
        Assert.Equal(14D, CDec(Scalar("Select CreditLocal from MoveGaidDetails where GaneralType=23 and DocNo=@p0 and AccID='2'", No)))
        ' The reports list the expenses spread in the period, and the order's share of them by cost type.
        AssertListed(ReportRows(New PointOfSales.FrmReportOfProductionExpenses), "CostAmount", "14")
        AssertListed(ReportRows(New PointOfSales.FrmReportOfExpensesCost), "InvoiceID", No.ToString, "CostName", "كهرباء", "CostAmount", "14")
    End Sub

    ' A new expenses record, opened where the screen shows an earlier period's record, goes to the orders of its own
    ' period (today's) even without reloading them.
    <Fact>
    Public Sub NewExpensesAfterAnEarlierRecordGoToTheOrdersOfTheNewPeriod()
        Dim Earlier = SaveOrder()
        Scalar("Update AllInvoices set DateGr='2026/01/02' where InvoiceCode=@p0", Earlier)
        SaveExpenses(Earlier, "2026/01/02")
        Dim Order = SaveOrder()
        SaveExpenses(Order, Refresh:=False)
        Assert.Equal(14D, CDec(Scalar("Select IsNull(Sum(CostAmount),0) from ExpensesProduction where InvoiceCode=@p0 and CostNo=1", Order)))
        Assert.Equal(49D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Order)))
        Assert.Equal(14D, CDec(Scalar("Select Sum(CostAmount) from ExpensesProduction where InvoiceCode=@p0 and CostNo=1", Earlier)))
    End Sub

    ''' <summary>Opens the report screen, asks for today's documents (and sets what Setup sets) and shows them; returns
    ''' the grid's rows as column name to text.</summary>
    Private Shared Function ReportRows(Frm As Form, Optional Setup As Action(Of Form) = Nothing) As List(Of Dictionary(Of String, String))
        Dim Messages As New List(Of String)
        Dim Rows As New List(Of Dictionary(Of String, String))
        Using Frm
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Find(Of Control)(Frm, "DTFrom").Text = Today.ToString("yyyy/MM/dd")
            Find(Of Control)(Frm, "DTTo").Text = Today.ToString("yyyy/MM/dd")
            If Setup IsNot Nothing Then Setup(Frm)
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnShow").PerformClick()))
            Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
            For Each R As DataGridViewRow In Grid.Rows
                Rows.Add(R.Cells.Cast(Of DataGridViewCell).ToDictionary(Function(C) Grid.Columns(C.ColumnIndex).Name, Function(C) Convert.ToString(C.Value)))
            Next
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
        Assert.True(Rows.Count > 0, Frm.Name & ": " & String.Join(" | ", Messages))
        Return Rows
    End Function

    ''' <summary>Asserts that one of the rows has every value given (column, text, column, text …); numbers compare as
    ''' numbers (5 and 5.0000).</summary>
    Private Shared Sub AssertListed(Rows As List(Of Dictionary(Of String, String)), ParamArray Values() As String)
        Dim Same = Function(A As String, B As String) If(IsNumeric(A) AndAlso IsNumeric(B), CDec(A) = CDec(B), A = B)
        Assert.True(Rows.Any(Function(R) Enumerable.Range(0, Values.Length \ 2).All(Function(i) R.ContainsKey(Values(2 * i)) AndAlso Same(R(Values(2 * i)), Values(2 * i + 1)))),
                    String.Join(",", Values) & " not in: " & String.Join(" | ", Rows.Select(Function(R) String.Join(";", R.Select(Function(C) C.Key & "=" & C.Value)))))
    End Sub

    <Fact>
    Public Sub ReportsListTheSavedProduction()
        Dim Order = SaveOrder()
        Dim OrderNo = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", Order).ToString
        SaveReceipt(OrderNo)
        OnlyOrderOfToday(Order)
        Dim Sort = SaveSort().ToString
        Dim AllBranches = Sub(F As Form) Find(Of ComboBox)(F, "CmbBranchName").SelectedIndex = 0
        Dim ShowAll = Sub(F As Form) Find(Of CheckBox)(F, "ChKStartBalance").Checked = True
        Dim ShowAllOfAllBranches = Sub(F As Form)
                                       ShowAll(F)
                                       AllBranches(F)
                                   End Sub

        ' The order's 5 of PR-1 were all received (completed orders are listed when asked for); by product, over the
        ' branches, in the one day it took.
        AssertListed(ReportRows(New PointOfSales.FrmReportOfProductionQuntirys, ShowAll), "InvoiceCode", Order.ToString, "ItemID", "PR-1", "QuantityT", "5", "QuantityR", "5", "NetQuantity", "0")
        AssertListed(ReportRows(New PointOfSales.FrmReportOfProductionQuntirysDetails, ShowAllOfAllBranches), "ItemID", "PR-1", "QuantityT", "5", "QuantityR", "5", "InvoiceID", "1")
        ' The materials used against those planned for the order, by order and in total.
        AssertListed(ReportRows(New PointOfSales.FrmReportOfProductionVariances), "InvoiceCode", Order.ToString, "ItemID", "RM-1", "QuantityS", "10", "Quantity", "10", "QtyDiff", "0")
        AssertListed(ReportRows(New PointOfSales.FrmReportOfProductionVariancesTotal), "ItemID", "RM-2", "Quantity", "15")
        ' The sorting order, and what its 5 of PR-1 were sorted into.
        AssertListed(ReportRows(New PointOfSales.FrmReportOfOrderProductionSorted), "InvoiceCode", Sort, "Quantity", "5", "NetInv", "35")
        Dim Analysis = ReportRows(New PointOfSales.FrmReportOfAnalysisSorted)
        AssertListed(Analysis, "InvoiceCode", Sort, "ItemID", "SO-1", "Quantity", "3", "NotesItem", "60")
        AssertListed(Analysis, "InvoiceCode", Sort, "ItemID", "SO-2", "Quantity", "2", "NotesItem", "40")
    End Sub

    ' Production quantities finds an order by its number within the dates asked for.
    <Fact>
    Public Sub ProductionQuantitiesFindTheOrderByItsNumberWithinTheDates()
        Dim Order = SaveOrder()
        Dim OrderNo = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", Order).ToString
        AssertListed(ReportRows(New PointOfSales.FrmReportOfProductionQuntirys, Sub(F)
                                                                                    Find(Of CheckBox)(F, "ChKStartBalance").Checked = True
                                                                                    Find(Of TextBox)(F, "TxtFromNo").Text = OrderNo
                                                                                End Sub), "InvoiceCode", Order.ToString, "ItemID", "PR-1")
    End Sub

    ' The sorted items report, with no supplier chosen, lists the lines of the product chosen by its number (its name
    ' is not its number).
    <Fact>
    Public Sub SortedItemsReportListsTheChosenProductWithNoSupplier()
        Dim Sort = SaveSort().ToString
        Scalar("Update Items set ItemName=@p0 where ItemID=@p1", "منتج", "PR-1")
        AssertListed(ReportRows(New PointOfSales.FrmReportOfAnalysisSorted, Sub(F)
                                                                               Find(Of ComboBox)(F, "CmbNameProvider").SelectedIndex = -1
                                                                               Find(Of Control)(F, "CmbItemNo").Text = "PR-1"
                                                                               Invoke(F, "CmbItemNo_Leave")
                                                                           End Sub), "InvoiceCode", Sort, "ItemID", "SO-1", "Quantity", "3")
    End Sub

    ' The production reports' Show button follows the user's permission (459, and 504 for the variances), from the
    ' first screen opened after the sign-in.
    <Fact>
    Public Sub ProductionReportsFollowTheShowPermission()
        Dim Screens As New List(Of Tuple(Of Func(Of Form), Integer)) From {
            Tuple.Create(Of Func(Of Form), Integer)(Function() New PointOfSales.FrmReportOfProductionQuntirys, 459),
            Tuple.Create(Of Func(Of Form), Integer)(Function() New PointOfSales.FrmReportOfProductionQuntirysDetails, 459),
            Tuple.Create(Of Func(Of Form), Integer)(Function() New PointOfSales.FrmReportOfExpensesCost, 459),
            Tuple.Create(Of Func(Of Form), Integer)(Function() New PointOfSales.FrmReportOfProductionVariances, 504)}
        Dim Held = PointOfSales.PermissionString
        Try
            For Each Allowed In {True, False}
                For Each S In Screens
                    ' As after the sign-in: the point of sale holds no permissions until a screen reads them.
                    PointOfSales.PermissionString = ""
                    Dim Before = SetPermission(S.Item2, If(Allowed, "1"c, "0"c))
                    Try
                        Using Frm = S.Item1.Invoke()
                            AnswerDialogs(Sub() Frm.Show())
                            Assert.True(Find(Of Button)(Frm, "BtnShow").Enabled = Allowed, Frm.Name & " " & Allowed)
                            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
                        End Using
                    Finally
                        Scalar("Update UserDataPermission set PermssisonString=@p0 where UserID=1 and BranchID=1", Before)
                    End Try
                Next
            Next
        Finally
            ' The other tests' screens read the permissions as they were.
            PointOfSales.PermissionString = Held
        End Try
    End Sub

    ' Closing the item search without a choice keeps the item chosen on the production reports.
    <Fact>
    Public Sub ProductionReportsKeepTheItemWhenTheSearchIsClosed()
        For Each Make As Func(Of Form) In New Func(Of Form)() {Function() New PointOfSales.FrmReportOfProductionQuntirys,
                                           Function() New PointOfSales.FrmReportOfProductionQuntirysDetails,
                                           Function() New PointOfSales.FrmReportOfProductionVariances}
            Using Frm = Make.Invoke()
                AnswerDialogs(Sub() Frm.Show())
                For Each Box In {"CmbItemNo", "CmbItemName"}
                    Find(Of Control)(Frm, "CmbItemNo").Text = "PR-1"
                    Dim Closer = WhenShown(Of BasicData.FrmSearchData)(Sub(F) F.Close())
                    Dim KeyUp = Frm.GetType().GetMethod(Box & "_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                    AnswerDialogs(Sub() KeyUp.Invoke(Frm, New Object() {Frm, New KeyEventArgs(Keys.ControlKey)}))
                    Closer.Stop()
                    Assert.Equal(Frm.Name & " " & Box & " PR-1", Frm.Name & " " & Box & " " & Find(Of Control)(Frm, "CmbItemNo").Text)
                Next
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Next
    End Sub

    ' The materials' variances in total find an order by its number within the dates asked for.
    <Fact>
    Public Sub ProductionVariancesTotalFindTheOrderByItsNumberWithinTheDates()
        Dim OrderNo = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", SaveOrder()).ToString
        AssertListed(ReportRows(New PointOfSales.FrmReportOfProductionVariancesTotal, Sub(F) Find(Of TextBox)(F, "TxtFromNo").Text = OrderNo), "ItemID", "RM-2", "Quantity", "15")
    End Sub

    ''' <summary>An order whose direct (0) or indirect (1) cost is booked to a main account, with no account set for
    ''' that kind of cost, is not posted again: its journal entry stays balanced, and the posting says why once.</summary>
    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub OrderWithACostOnAMainAccountKeepsItsEntryBalanced(Stats As Integer)
        Dim Order = SaveOrder()
        Dim No = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", Order)
        Dim Setting = Scalar("Select AccountID from MainAccCompany where AccountValue=@p0", 29 + Stats)
        Scalar("Insert into CostProduction (CostNo,CostName,CostNameEng,CostStats,CostPercent,AccID,CostValue,CostType) values (9,@p0,@p0,@p1,0,'5',9,1)", "Cost", Stats)
        Scalar("Insert into ExpensesProduction (CostNo,CostPerValue,CostAmount,CostNotes,InvoiceCode,BranchID) values (9,0,14,'',@p0,1)", Order)
        Scalar("Update MainAccCompany set AccountID='0' where AccountValue=@p0", 29 + Stats)
        Try
            Dim Posted As Boolean = True
            Dim Msgs = AnswerDialogs(Sub() Posted = New Classes.ClsPostingAcc().ValdationPostDoc("23", Order.ToString, "35", "1"))
            Assert.False(Posted)
            Assert.Single(Msgs)
            Assert.Equal(CDec(Scalar("Select Sum(DebitLocal) from MoveGaidDetails where GaneralType=23 and DocNo=@p0", No)), CDec(Scalar("Select Sum(CreditLocal) from MoveGaidDetails where GaneralType=23 and DocNo=@p0", No)))
        Finally
            Scalar("Delete from ExpensesProduction where CostNo=9")
            Scalar("Delete from CostProduction where CostNo=9")
            Scalar("Update MainAccCompany set AccountID=@p1 where AccountValue=@p0", 29 + Stats, Setting)
        End Try
    End Sub

End Class
