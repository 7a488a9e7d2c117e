Imports System.Windows.Forms
Imports Inventory_Stocks
Imports Xunit

''' <summary>
''' The stock documents made on their screens (Inventory_Stocks.FrmStockDocument's kinds and Purchases' purchase
''' return), each opened from its MainMDI menu item or its caller's menu: New, the lines, Save; then the stock and the
''' document saved are read back. Branch 1, year 1, user 1 of the seed; the seed's branch 8 receives the transfers.
''' </summary>
Public Class StockDocumentsTests
    Implements IClassFixture(Of FreshDatabase)

    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>An item of unit 1 with 10 in warehouse 2 of branch 1, at an average cost of 2.</summary>
    Private Shared Function NewItem(Prefix As String) As String
        Dim ItemID As String = Prefix & (Now.Ticks Mod 1000000)
        MakeItem(ItemID, 5)
        Scalar("Update Quantity set QuantityAv=10 where ItemID=@p0", ItemID)
        Scalar("Update UnitsItems set UnitPriceAverage=2 where ItemID=@p0", ItemID)
        Return ItemID
    End Function

    Private Shared Function Stock(ItemID As String, Optional Branch As Integer = 1) As Double
        Return CDbl(Scalar("Select isnull(Sum(QuantityAv),0) from Quantity where ItemID=@p0 and BranchID=@p1", ItemID, Branch))
    End Function

    Private Shared Function Head(Code As String, Col As String) As Object
        Return Scalar("Select " & Col & " from AllInvoices where InvoiceCode=@p0", Code)
    End Function

    ''' <summary>Runs one of the shared screen's handlers (sender the screen, empty arguments).</summary>
    Private Shared Sub Run(Frm As FrmStockDocument, Name As String)
        GetType(FrmStockDocument).GetMethod(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Frm, New Object() {Frm, EventArgs.Empty})
    End Sub

    ''' <summary>Opens the screen from its menu item and starts a new document.</summary>
    Private Shared Function NewDocument(Of T As FrmStockDocument)(Handler As String) As T
        Dim Frm As T = OpenFromMenu(Of T)(Handler)
        Frm.BtnNew.PerformClick()
        Return Frm
    End Function

    ''' <summary>Types an item line (item, quantity; the document's warehouse) and adds it; returns the messages shown.</summary>
    Private Shared Function AddLine(Frm As FrmStockDocument, ItemID As String, Qty As String) As List(Of String)
        Return AnswerDialogs(Sub()
                                 Frm.CmbItemNo.Text = ItemID
                                 Run(Frm, "CmbItemNo_Leave")
                                 Frm.TxtQty.Text = Qty
                                 Frm.BtnAddItem.PerformClick()
                             End Sub)
    End Function

    ''' <summary>Saves the new document (no message may come) and returns its key.</summary>
    Private Shared Function Save(Frm As FrmStockDocument) As String
        Assert.Empty(AnswerDialogs(Sub() Frm.BtnSave.PerformClick()))
        Return Frm.LisNo.SelectedValue.ToString
    End Function

    ''' <summary>The debit less the credit of an account in the entries of that type.</summary>
    Private Shared Function Posted(Type As Integer, AccID As String) As Decimal
        Return CDec(Scalar("Select isnull(sum(DebitLocal-CreditLocal),0) from MoveGaidDetails where GaneralType=@p0 and AccID=@p1", Type, AccID))
    End Function

    Private Shared Function LineQty(Code As String, Optional Col As String = "Quantity") As Double
        Return CDbl(Scalar("Select " & Col & " from AllInvoicesDetails where InvoiceCode=@p0", Code))
    End Function

    <Fact>
    Public Sub AdjustmentsAddAndTakeTheStockAndReopen()
        Dim ItemID = NewItem("SD-A")
        Dim Add = NewDocument(Of FrmEditAddQty)("FrmEditAddQty_Click")
        Assert.Empty(AddLine(Add, ItemID, "5"))
        Dim AddCode = Save(Add)
        Assert.Equal(15.0, Stock(ItemID))
        Assert.Equal(1, CInt(Head(AddCode, "FrmValue")))
        Assert.Equal(10D, CDec(Head(AddCode, "NetInv")))
        Dim SubDoc = NewDocument(Of FrmEditSubQty)("FrmEditSubQty_Click")
        AddLine(SubDoc, ItemID, "2")
        Dim SubCode = Save(SubDoc)
        Assert.Equal(13.0, Stock(ItemID))
        Assert.Equal(2, CInt(Head(SubCode, "FrmValue")))
        ' The adjustment reopens from its list with its line.
        Dim Again = OpenFromMenu(Of FrmEditAddQty)("FrmEditAddQty_Click")
        Assert.Equal(AddCode, Again.LisNo.SelectedValue.ToString)
        Assert.Equal(ItemID, Again.DGVINVOICE.Rows(0).Cells("ItemID").Value.ToString)
        Assert.Equal(5.0, CDbl(Again.DGVINVOICE.Rows(0).Cells("Quantity").Value))
    End Sub

    <Fact>
    Public Sub CountSetsTheStockToWhatWasCounted()
        Dim ItemID = NewItem("SD-C")
        Dim Frm = NewDocument(Of FrmInventoryStocks)("FrmInventoryStock_Click")
        AddLine(Frm, ItemID, "7")
        Dim Code = Save(Frm)
        ' The line keeps the book quantity and the counted one; the stock moves by their difference.
        Assert.Equal(10.0, LineQty(Code))
        Assert.Equal(7.0, LineQty(Code, "QuantityBouns"))
        Assert.Equal(7.0, Stock(ItemID))
        Assert.Equal(7, CInt(Head(Code, "FrmValue")))
    End Sub

    <Fact>
    Public Sub TransferLeavesHereAndItsReceiptArrivesInTheOtherBranch()
        Dim ItemID = NewItem("SD-T")
        Scalar("Update MainDataDefault set PostAuto='True' where MDDFrmValue=4 and MDDCode in (5,6)")
        Dim Frm = NewDocument(Of FrmTransferBranches)("FrmTransferQty_Click")
        Frm.CmbBranch.SelectedValue = 8
        AddLine(Frm, ItemID, "3")
        Dim Code = Save(Frm)
        Assert.Equal(7.0, Stock(ItemID))
        Assert.Equal(8, CInt(Head(Code, "QutationID")))
        ' Posted against the other branch's current account (its BWAccID) and the inventory (role 9).
        Assert.Equal({6D, -6D}, {Posted(5, "1108"), Posted(5, "1104")})
        Classes.BranchID = "8"
        Try
            Dim Rc = NewDocument(Of FrmReceivesBranches)("FrmReceiveQty_Click")
            Rc.CmbSource.SelectedValue = CInt(Code)
            Run(Rc, "CmbSource_SelectionChangeCommitted")
            Dim RCode = Save(Rc)
            Assert.Equal(3.0, CDbl(Scalar("Select QuantityAv from Quantity where ItemID=@p0 and BranchID=8 and WareHouseID=9", ItemID)))
            Assert.Equal(6, CInt(Head(RCode, "FrmValue")))
            Assert.Equal(CInt(Head(Code, "InvoiceID")), CInt(Head(RCode, "ReturnInvoiceID")))
            Assert.Equal(1, CInt(Head(RCode, "QutationID")))
            ' Here the inventory (role 10) against the sending branch's current account.
            Assert.Equal({6D, -6D}, {Posted(6, "1104"), Posted(6, "1107")})
            ' A transfer received is no longer offered.
            Assert.DoesNotContain(Code, Rc.CmbSource.Items.Cast(Of DataRowView)().Select(Function(R) R(0).ToString))
        Finally
            Classes.BranchID = "1"
        End Try
    End Sub

    <Fact>
    Public Sub StockReceivedFromASalesmanComesIn()
        Dim ItemID = NewItem("SD-S")
        Scalar("Insert into SalesManInfo (SalesManCode,SalName,SalNameEng,HisWarhouse,BranchID,AccID) values (951,N'مندوب',N'Salesman',1,1,'1101')")
        Dim Frm = NewDocument(Of FrmSalemanOutStocks)("FrmOutQty_Click")
        Frm.CmbSalesman.SelectedValue = 951
        AddLine(Frm, ItemID, "1")
        Dim Code = Save(Frm)
        Assert.Equal(11.0, Stock(ItemID))
        Assert.Equal(3, CInt(Head(Code, "FrmValue")))
        Assert.Equal(951, CInt(Head(Code, "SalesManCode")))
    End Sub

    ''' <summary>A credit purchase of 4 of the item at 5 with 3 of VAT from the seed's supplier 2; returns its key.</summary>
    Private Shared Function AddPurchase(ItemID As String, No As Integer) As Integer
        Dim Code = CInt(Scalar("Select isnull(Max(InvoiceCode),0)+1 from AllInvoices"))
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,PayType,PrCuID,CustomerName,DateGr,TotalInv,TaxAmount,NetInv,UserID) values (@p0,@p1,1,1,12,1,2,N'مورد نقدي','2026/12/01',20,3,23,1)", Code, No)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,TaxDetails,TaxPerItem,NetDetails,CostPrice,BatchNo) values (@p0,@p1,1,2,4,1,5,20,3,15,23,5,'')", Code, ItemID)
        Return Code
    End Function

    <Fact>
    Public Sub PurchaseReturnTakesTheStockAndIsPostedAgainstTheSupplier()
        Dim ItemID = NewItem("SD-R")
        Dim Bought = AddPurchase(ItemID, 8101)
        Scalar("Update MainDataDefault set PostAuto='True' where MDDCode=13")
        Try
            Dim Frm = NewDocument(Of Purchases.FrmReturnPurchasesInvoices)("FrmReturnPurchaseInvoice_Click")
            Frm.CmbSource.SelectedValue = Bought
            Run(Frm, "CmbSource_SelectionChangeCommitted")
            Assert.Equal(4.0, CDbl(Frm.DGVINVOICE.Rows(0).Cells("Quantity").Value))
            Frm.DGVINVOICE.Rows(0).Cells("Quantity").Value = 2
            Dim Code = Save(Frm)
            Assert.Equal(8.0, Stock(ItemID))
            Assert.Equal(13, CInt(Head(Code, "FrmValue")))
            Assert.Equal(8101, CInt(Head(Code, "ReturnInvoiceID")))
            Assert.Equal(2, CInt(Head(Code, "PrCuID")))
            Assert.Equal(11.5D, CDec(Head(Code, "NetInv")))
            Assert.Equal(1.5D, CDec(Head(Code, "TaxAmount")))
            ' Dr the supplier, Cr purchase returns (role 7) and the purchase VAT.
            Dim No = Head(Code, "InvoiceID")
            Dim Posted = Function(Acc As String, Side As String) CDec(Scalar("Select isnull(Sum(" & Side & "),0) from MoveGaidDetails where GaneralType=13 and DocNo=@p0 and AccID=@p1", No, Acc))
            Assert.Equal(11.5D, Posted("210201", "DebitLocal"))
            Assert.Equal(10D, Posted("5102", "CreditLocal"))
            Assert.Equal(1.5D, Posted("2101", "CreditLocal"))
            ' The next return offers what is left (2) and refuses more.
            Frm.BtnNew.PerformClick()
            Frm.CmbSource.SelectedValue = Bought
            Run(Frm, "CmbSource_SelectionChangeCommitted")
            Assert.Equal(2.0, CDbl(Frm.DGVINVOICE.Rows(0).Cells("Quantity").Value))
            Frm.DGVINVOICE.Rows(0).Cells("Quantity").Value = 3
            Assert.Equal({Classes.ClsClasses.GetMsg("QrtChekSales")}, AnswerDialogs(Sub() Frm.BtnSave.PerformClick()).ToArray())
            Assert.Equal(8.0, Stock(ItemID))
        Finally
            Scalar("Update MainDataDefault set PostAuto='False' where MDDCode=13")
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseInvoiceIsTransferredToABranchOnce()
        Dim ItemID = NewItem("SD-P")
        AddPurchase(ItemID, 8201)
        Dim Inv As New Purchases.FrmPurchaseInvoices With {.MdiParent = MainWindow()}
        Inv.GetTypeAddj("", "8201")
        AnswerDialogs(Sub() Inv.Show(), DialogResult.Yes)
        AnswerDialogs(Sub() Inv.ToolStripMenuItem17.PerformClick())
        Application.DoEvents()
        Dim Tr = MainWindow().MdiChildren.OfType(Of FrmTransferBranches)().Last()
        Assert.Equal(ItemID, Tr.DGVINVOICE.Rows(0).Cells("ItemID").Value.ToString)
        Assert.Equal(4.0, CDbl(Tr.DGVINVOICE.Rows(0).Cells("Quantity").Value))
        Tr.CmbBranch.SelectedValue = 8
        Dim Code = Save(Tr)
        Assert.Equal(6.0, Stock(ItemID))
        Assert.Equal(4, CInt(Head(Code, "TypeReturn")))
        Assert.Equal(8201, CInt(Head(Code, "DeliveryID")))
        ' The invoice refuses a second transfer, naming the first.
        Dim Texts = AnswerDialogs(Sub() Inv.ToolStripMenuItem17.PerformClick())
        Assert.Equal(Classes.ClsClasses.GetMsg("PurchaseInvoiceNoAlreadyTransfer") & Head(Code, "InvoiceID").ToString, Texts.Single())
        AnswerDialogs(Sub() Inv.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub SalesReturnsEditQtyMakesItsAdjustmentOnce()
        Dim ItemID = NewItem("SD-E")
        ' A sales return of 3 at 8 (cost 2), which brought 3 back into the stock.
        Dim Code = CInt(Scalar("Select isnull(Max(InvoiceCode),0)+1 from AllInvoices"))
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,PayType,DateGr,TotalInv,NetInv,UserID) values (@p0,8301,1,1,10,0,'2026/12/01',24,24,1)", Code)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,CostPrice,BatchNo) values (@p0,@p1,1,2,3,1,8,24,24,2,'')", Code, ItemID)
        Dim Ret As New PointOfSales.FrmReturnSalesInvoices With {.MdiParent = MainWindow()}
        Ret.GetTypeAddj("", "8301")
        AnswerDialogs(Sub() Ret.Show())
        AnswerDialogs(Sub() Ret.FrmInventortEditQty.PerformClick())
        Application.DoEvents()
        Dim Adj = MainWindow().MdiChildren.OfType(Of FrmEditAdjustment)().Last()
        Assert.Equal(3.0, CDbl(Adj.DGVINVOICE.Rows(0).Cells("Quantity").Value))
        Dim AdjCode = Save(Adj)
        Assert.Equal(2, CInt(Head(AdjCode, "FrmValue")))
        Assert.Equal(Code, CInt(Head(AdjCode, "ReturnInvoiceID")))
        Assert.Equal(6D, CDec(Head(AdjCode, "NetInv")))
        Assert.Equal(7.0, Stock(ItemID))
        ' The return's edit qty now opens that adjustment.
        AnswerDialogs(Sub() Ret.FrmInventortEditQty.PerformClick())
        Application.DoEvents()
        Assert.Equal(AdjCode, MainWindow().MdiChildren.OfType(Of FrmEditAdjustment)().Last().LisNo.SelectedValue.ToString)
        AnswerDialogs(Sub() Ret.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub LineWithoutQuantityOrWarehouseIsRefused()
        Dim ItemID = NewItem("SD-X")
        Dim Frm = NewDocument(Of FrmEditAddQty)("FrmEditAddQty_Click")
        Assert.Equal({Classes.ClsClasses.GetMsg("EnterQunatityN")}, AddLine(Frm, ItemID, "").ToArray())
        Frm.CmbWarehouse.SelectedIndex = -1
        Assert.Equal({Classes.ClsClasses.GetMsg("CmbWareN")}, AddLine(Frm, ItemID, "1").ToArray())
        Assert.Equal(0, Frm.DGVINVOICE.Rows.Count)
        Assert.Equal({Classes.ClsClasses.GetMsg("ENTREITEMN")}, AnswerDialogs(Sub() Frm.BtnSave.PerformClick()).ToArray())
        Assert.Equal(10.0, Stock(ItemID))
    End Sub
End Class
