Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Inventory_Stocks part: the salesman stock document (save, open, edit, delete, print),
''' the cost price maintenance, the salesman stocks report, the stock documents other parts open by
''' number and the item movement screens. The screens run against the SQL Server replacement (SQL_PORT, default 1433)
''' in branch 1, year 1, user 1 of the seed.
''' </summary>
Public Class InventoryStocksTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' Runs once before the first test, so every screen below opens signed in.
    ''' </summary>
    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>A document of the kind FrmValue with one line of the item, numbered from 9000 up so the
    ''' seed's documents are left alone; returns its number (InvoiceID).</summary>
    Private Shared Function AddDocument(FrmValue As Integer, ItemID As String, Qty As Double, Optional Price As Double = 2, Optional Cost As Double = 0) As Integer
        ' Numbers start at 9001 and go one above the largest code past 9000, e.g. 9001 and 9002
        ' taken gives 9003; the seed's lower codes are never matched.
        Dim Code As Integer = CInt(Scalar("Select IsNull(Max(InvoiceCode),9000)+1 from AllInvoices where InvoiceCode>9000"))
        ' The header is dated in January with NetInv = Qty x Price and no party, so screens that
        ' show a date range or a party see plain test documents.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,DateGr,Note,NetInv,UserID) values (@p0,@p0,1,1,@p1,'2026/01/05',N'test',@p2,1)", Code, FrmValue, Qty * Price)
        ' The line goes straight into AllInvoicesDetails in warehouse 2, unit 1, with TotalDetails
        ' left out; no stored procedure is called.
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,NetDetails,CostPrice,BatchNo,BranchID,FinancialID) values (@p0,@p1,1,2,@p2,1,@p3,@p4,@p5,'',1,1)", Code, ItemID, Qty, Price, Qty * Price, Cost)
        Return Code
    End Function

    Private Shared Function GridValues(Grid As DataGridView, Column As String) As List(Of String)
        ' The grid's blank new-entry row is skipped, so only loaded lines are returned.
        Return Grid.Rows.Cast(Of DataGridViewRow)().Where(Function(R) Not R.IsNewRow).Select(Function(R) R.Cells(Column).Value.ToString).ToList()
    End Function

    <Fact>
    Public Sub TransferBranchesOpensTheDocumentItIsGiven()
        ' A second transfer with another item exists, so the check below shows that only the
        ' number handed over is loaded.
        Dim Doc As Integer = AddDocument(5, "TST-TR", 3)
        AddDocument(5, "TST-TR2", 1)
        Using Frm As New Inventory_Stocks.FrmTransferBranches
            ' The first argument is left empty and the second is the document number; the form
            ' loads that document when it is shown.
            Frm.GetTypeAddj("", Doc.ToString)
            Frm.Show()
            ' Pumping messages after Show lets the form's load handlers fill the list and the grid
            ' before the asserts.
            Application.DoEvents()
            Assert.Equal(Doc.ToString, Frm.LisNo.SelectedValue.ToString)
            Assert.Equal({"TST-TR"}, GridValues(Frm.DGVINVOICE, "ItemID"))
            Assert.Equal(3.0, CDbl(Frm.DGVINVOICE.Rows(0).Cells("Quantity").Value))
        End Using
    End Sub

    <Fact>
    Public Sub EditAdjustmentTakesItsKindFromTheFirstArgument()
        ' An FrmValue 2 document, which kind 1 of the adjustment screen lists.
        Dim Doc As Integer = AddDocument(2, "TST-AD", 4)
        Using Frm As New Inventory_Stocks.FrmEditAdjustment
            Frm.GetTypeAddj(1, Doc.ToString)
            Frm.Show()
            Application.DoEvents()
            Assert.Equal({"TST-AD"}, GridValues(Frm.DGVINVOICE, "ItemID"))
        End Using
        ' Kind 0 lists the FrmValue 1 adjustments only, so the same number is not found there.
        Dim Texts = AnswerDialogs(Sub()
                                      Using Frm As New Inventory_Stocks.FrmEditAdjustment
                                          Frm.GetTypeAddj(0, Doc.ToString)
                                          Frm.Show()
                                          Application.DoEvents()
                                          Assert.DoesNotContain("TST-AD", GridValues(Frm.DGVINVOICE, "ItemID"))
                                      End Using
                                  End Sub)
        ' Looking up the same number under kind 0 raises exactly one message box.
        Assert.Single(Texts)
    End Sub

    <Fact>
    Public Sub MovementItemsOnlyListsTheItemsLines()
        ' The ticks suffix makes the item unique, so the grid holds only this test's lines even
        ' though the class shares one database.
        Dim Item As String = "TST-MV" & Now.Ticks
        AddDocument(3, Item, 5)
        AddDocument(4, Item, 2)
        Using Frm As New Inventory_Stocks.FrmMovementItemsOnly
            Frm.GetItem(Item)
            Frm.Show()
            Application.DoEvents()
            Assert.Equal(2, GridValues(Frm.DGVINVOICE, "FrmValue").Count)
            ' The values are compared as text after sorting, since the grid's row order is not
            ' asserted.
            Assert.Equal({"3", "4"}, GridValues(Frm.DGVINVOICE, "FrmValue").OrderBy(Function(V) V).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ProfitItemsCountsSalesLessReturnsAtCost()
        Dim Item As String = "TST-PF" & Now.Ticks
        ' The sale is 2 at 5 with cost 3, the return 1 at 5 with cost 3, and the purchase 4 at 3.
        AddDocument(9, Item, 2, 5, 3)
        AddDocument(10, Item, 1, 5, 3)
        AddDocument(12, Item, 4, 3, 3)
        Using Frm As New Inventory_Stocks.FrmProfitItems
            Frm.GetItem(Item)
            Frm.Show()
            Application.DoEvents()
            ' The sale earns 2 x (5 - 3) = 4, the return gives back 1 x (5 - 3) = 2; the purchase is no sale.
            Assert.Equal(2, GridValues(Frm.DGVINVOICE, "Profit").Count)
            ' Val reads each profit cell's text as a number: 4 + (-2) = 2.
            Assert.Equal(2.0, GridValues(Frm.DGVINVOICE, "Profit").Sum(Function(V) Val(V)))
        End Using
    End Sub

    ''' <summary>An item of one unit (factor 1) in warehouse 2 of branch 1 with Opening units at OpenCost,
    ''' salesman 901 who holds goods, and the inventory and salesman accounts the issue needs.</summary>
    Private Shared Sub AddItem(ItemID As String, Opening As Double, OpenCost As Double)
        ' MDCodeUnit 1 ties the item to unit code 1 in MainData, which is inserted below if it is
        ' missing.
        Scalar("Insert into Items (ItemID,ItemName,ItemNameEng,StatsItems,TypeItems,StatusSerialNo,MDCodeUnit) values (@p0,@p0,@p0,0,0,0,1)", ItemID)
        ' One unit of factor 1 at sale price 5, with cost, average and opening cost all OpenCost;
        ' the price of 5 is why issuing 3 gives NetInv 15.
        Scalar("Insert into UnitsItems (ItemID,UnitID,BranchID,Qty,UnitSalesPrice,UnitPriceCost,UnitPriceAverage,UnitMinSalesPrice,UnitWholePrice,UnitPriceCostOpen,UnitDefaut) values (@p0,1,1,1,5,@p1,@p1,1,4,@p1,1)", ItemID, OpenCost)
        ' Available and incoming quantity both start at Opening in warehouse 2, so the issue tests
        ' can read QuantityAv before and after.
        Scalar("Insert into Quantity (WareHouseID,ItemID,BranchID,QuantityAv,QuantityIn,BatchNo) values (2,@p0,1,@p1,@p1,'')", ItemID, Opening)
        ' The unit row, the salesman and the account are each created only when missing, because
        ' every test calls AddItem on the same database.
        If CInt(Scalar("Select Count(*) from MainData where MFrmValue=1 and MDCode=1")) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) values (1,N'حبة',N'Piece',1,1)")
        End If
        If CInt(Scalar("Select Count(*) from SalesManInfo where SalesManCode=901 and BranchID=1")) = 0 Then
            Scalar("Insert into SalesManInfo (SalesManCode,SalName,SalNameEng,HisWarhouse,BranchID,AccID) values (901,N'مندوب',N'Salesman',1,1,'1302')")
        End If
        ' Only a still-zero account for AccountValue 11 is replaced, so later calls change
        ' nothing.
        Scalar("Update MainAccCompany set AccountID='1301' where AccountValue=11 and AccountID='0'")
    End Sub

    Private Shared Function NewItemID(Prefix As String) As String
        ' Ticks give each test its own item, so lookups by ItemID find only that test's rows.
        Return Prefix & Now.Ticks
    End Function

    ''' <summary>Issues Qty of the item to salesman 901 through the screen (New, salesman, item, Add, Save).</summary>
    Private Shared Sub IssueToSalesman(ItemID As String, Qty As Double)
        Using Frm As New Inventory_Stocks.FrmSalemanIncomingStocks
            Frm.Show()
            Application.DoEvents()
            ' New clears the form before the kind, salesman and item are set; SelectedIndex 0 is
            ' the kind these tests save as FrmValue 4.
            Frm.BtnNew.PerformClick()
            Frm.CmbTypeOutStock.SelectedIndex = 0
            Frm.CmbNameSalesman.SelectedValue = 901
            Frm.CmbItemNo.Text = ItemID
            ' Focus moves from the item box to the quantity box and messages are pumped, so the
            ' handlers tied to leaving the item box run before the quantity is typed and Add is
            ' clicked.
            Frm.CmbItemNo.Focus()
            Frm.TxtQty.Focus()
            Application.DoEvents()
            Frm.TxtQty.Text = Qty.ToString
            Frm.BtnAddItem.PerformClick()
            ' Save runs inside the Using block, before the form is disposed.
            Frm.BtnSave.PerformClick()
            Application.DoEvents()
        End Using
    End Sub

    <Fact>
    Public Sub SalesmanIssueIsSavedAndTakesTheStock()
        Dim ItemID = NewItemID("TST-SI")
        AddItem(ItemID, 10, 2)
        Assert.Empty(AnswerDialogs(Sub() IssueToSalesman(ItemID, 3)))
        Dim Code = Scalar("Select InvoiceCode from AllInvoicesDetails where ItemID=@p0", ItemID)
        ' Worked through: 3 issued at sale price 5 gives NetInv 15, and the warehouse drops from
        ' 10 to 7.
        Assert.Equal(4, CInt(Scalar("Select FrmValue from AllInvoices where InvoiceCode=@p0", Code)))
        Assert.Equal(901, CInt(Scalar("Select SalesManCode from AllInvoices where InvoiceCode=@p0", Code)))
        Assert.Equal(3.0, CDbl(Scalar("Select Quantity from AllInvoicesDetails where InvoiceCode=@p0", Code)))
        Assert.Equal(15D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Code)))
        Assert.Equal(7.0, CDbl(Scalar("Select QuantityAv from Quantity where ItemID=@p0", ItemID)))
    End Sub

    <Fact>
    Public Sub SalesmanIssueOpensEditsAndIsDeleted()
        Dim ItemID = NewItemID("TST-SD")
        AddItem(ItemID, 10, 2)
        AnswerDialogs(Sub() IssueToSalesman(ItemID, 2))
        Dim Code = Scalar("Select InvoiceCode from AllInvoicesDetails where ItemID=@p0", ItemID)
        Dim No = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", Code).ToString
        Dim Texts = AnswerDialogs(Sub()
                                      Using Frm As New Inventory_Stocks.FrmSalemanIncomingStocks
                                          ' The first argument is the item and the second the
                                          ' document number; the form opens on it and shows the
                                          ' InvoiceCode in TxtID.
                                          Frm.GetTypeAddj(ItemID, No)
                                          Frm.Show()
                                          Application.DoEvents()
                                          Assert.Equal(Code.ToString, Frm.TxtID.Text)
                                          Assert.Equal("مندوب", Frm.CmbNameSalesman.Text)
                                          Frm.BtnEdit.PerformClick()
                                          Frm.BtnSave.PerformClick()
                                          Application.DoEvents()
                                          ' Editing and saving without changes keeps exactly one
                                          ' line on the document.
                                          Assert.Equal(1, CInt(Scalar("Select Count(*) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
                                          Frm.BtnDelete.PerformClick()
                                          Application.DoEvents()
                                      End Using
                                  End Sub, DialogResult.Yes)
        Assert.Equal(0, CInt(Scalar("Select Count(*) from AllInvoices where InvoiceCode=@p0", Code)))
        Assert.Equal(10.0, CDbl(Scalar("Select QuantityAv from Quantity where ItemID=@p0", ItemID)))
    End Sub

    <Fact>
    Public Sub SalesmanIssuePrintsThroughTheReport()
        Dim ItemID = NewItemID("TST-SP")
        AddItem(ItemID, 10, 2)
        AnswerDialogs(Sub() IssueToSalesman(ItemID, 1))
        ' The subquery expects a single detail line for the item, which the unique item ID gives.
        Dim No = Scalar("Select InvoiceID from AllInvoices a where InvoiceCode=(Select InvoiceCode from AllInvoicesDetails where ItemID=@p0)", ItemID).ToString
        Using Frm As New Inventory_Stocks.FrmSalemanIncomingStocks
            Frm.GetTypeAddj("", No)
            Frm.Show()
            Application.DoEvents()
            Frm.BtnPrint.PerformClick()
            Application.DoEvents()
            ' Print opens a FrmMainReport; the last one opened is taken and closed so no window
            ' stays open after the test.
            Dim Report = Application.OpenForms.OfType(Of Reports.FrmMainReport)().Last()
            Report.Close()
        End Using
        ' One print leaves the document's CopyNo at 1.
        Assert.Equal(1, CInt(Scalar("Select CopyNo from AllInvoices where InvoiceID=@p0 and FrmValue=4", No)))
    End Sub

    <Fact>
    Public Sub CostPriceIsRecomputedFromTheMovements()
        ' 10 opening at 2, then 10 bought at 4: the moving average is 3.
        Dim ItemID = NewItemID("TST-CP")
        AddItem(ItemID, 10, 2)
        ' One above the largest code of any document, so this purchase never reuses a number.
        Dim Code = CInt(Scalar("Select IsNull(Max(InvoiceCode),0)+1 from AllInvoices"))
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,DateGr,TimeIN,NetInv,UserID) values (@p0,@p0,1,1,12,'2026/02/01','10:00',40,1)", Code)
        ' 10 bought at 4, with TotalDetails and NetDetails both 40 and CostPrice 4.
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,CostPrice,BatchNo,BranchID,FinancialID) values (@p0,@p1,1,2,10,1,4,40,40,4,'',1,1)", Code, ItemID)
        Dim Texts = AnswerDialogs(Sub()
                                      Using Frm As New Inventory_Stocks.FrmManCostPriceItems
                                          Frm.Show()
                                          Application.DoEvents()
                                          Dim Row = Frm.DGVINVOICE.Rows.Cast(Of DataGridViewRow)().Single(Function(R) R.Cells("ItemID").Value.ToString = ItemID)
                                          ' The new cost is (10 x 2 + 10 x 4) / 20 = 60 / 20 = 3,
                                          ' shown before anything is written.
                                          Assert.Equal(3D, CDec(Row.Cells("CostPriceNew").Value))
                                          ' Maintenance asks for confirmation, which AnswerDialogs
                                          ' answers with Yes; only then is UnitPriceAverage
                                          ' written.
                                          Frm.BtnManten.PerformClick()
                                          Application.DoEvents()
                                      End Using
                                  End Sub, DialogResult.Yes)
        Assert.Equal(3D, CDec(Scalar("Select UnitPriceAverage from UnitsItems where ItemID=@p0", ItemID)))
    End Sub

    <Fact>
    Public Sub ReportOfSalesmanStocksListsTheIssues()
        Dim ItemID = NewItemID("TST-RP")
        AddItem(ItemID, 10, 2)
        AnswerDialogs(Sub() IssueToSalesman(ItemID, 4))
        Dim No = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=(Select InvoiceCode from AllInvoicesDetails where ItemID=@p0)", ItemID).ToString
        Using Frm As New Inventory_Stocks.FrmReportOutStocks
            Frm.Show()
            Application.DoEvents()
            ' Index 1 of CmbTypeEdit lists the issues saved as FrmValue 4.
            Frm.CmbTypeEdit.SelectedIndex = 1
            Frm.BtnShow.PerformClick()
            ' A Nothing cell, such as the totals row's, is read as empty text so the list can be
            ' searched.
            Dim Ids = Frm.DGVINVOICE.Rows.Cast(Of DataGridViewRow)().Select(Function(R) If(R.Cells("InvoiceID").Value, "").ToString).ToList()
            Assert.Contains(No, Ids)
            ' The last grid row holds the total. It is checked against the sum of every FrmValue 4
            ' header from the form's start date, which includes other tests' issues, so no fixed
            ' figure is used.
            Dim TotalRow = Frm.DGVINVOICE.Rows(Frm.DGVINVOICE.Rows.Count - 1)
            Assert.Equal(CDec(Scalar("Select Sum(NetInv) from AllInvoices where FrmValue=4 and BranchID=1 and FinancialID=1 and DateGr>='" & Frm.DTFrom.Text & "'")), CDec(TotalRow.Cells("NetInv").Value))
        End Using
    End Sub
    <Fact>
    Public Sub DetailOfACostPriceRewritesTheSalesCostOfItsLines()
        ' 10 opening at 2, 10 bought at 4 (average 3), then 5 sold at a recorded cost of 2: the sale's cost becomes 3.
        Dim ItemID = NewItemID("TST-SC")
        AddItem(ItemID, 10, 2)
        ' The purchase of 10 at 4 with cost 4 makes the average 3; the sale of 5 at 6 records cost
        ' 2.
        AddDocument(12, ItemID, 10, 4, 4)
        Dim Sale = AddDocument(9, ItemID, 5, 6, 2)
        AnswerDialogs(Sub()
                          Using Frm As New Inventory_Stocks.FrmManCostPriceItems
                              Frm.Show()
                              Application.DoEvents()
                              Dim Row = Frm.DGVINVOICE.Rows.Cast(Of DataGridViewRow)().Single(Function(R) R.Cells("ItemID").Value.ToString = ItemID)
                              ' OnCellContentClick is protected, so it is invoked through
                              ' reflection on the Details column of the item's row, which opens
                              ' the detail form.
                              GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Frm.DGVINVOICE, {New DataGridViewCellEventArgs(Frm.Details.Index, Row.Index)})
                              Application.DoEvents()
                              ' Single requires exactly one detail form to be open; the Using
                              ' block closes it.
                              Using Detail = Application.OpenForms.OfType(Of Inventory_Stocks.FrmManCostPriceItemsDetail)().Single()
                                  Detail.BtnUpdateSalesCost.PerformClick()
                              End Using
                          End Using
                      End Sub, DialogResult.Yes)
        ' The sale line's cost is rewritten from 2 to the average 3.
        Assert.Equal(3D, CDec(Scalar("Select CostPrice from AllInvoicesDetails where InvoiceCode=@p0", Sale)))
        ' The update leaves one AllTransUser row of TypeForm 9 whose No is the item ID.
        Assert.Equal(1, CInt(Scalar("Select Count(*) from AllTransUser where TypeForm=9 and No=@p0", ItemID)))
    End Sub

    <Fact>
    Public Sub PreparationIssueNeverTakesMoreThanTheStock()
        ' Preparation order of 10, 7 already issued against it, 2.7 in stock: 2 whole units are issued, 1 is short.
        Dim ItemID = NewItemID("TST-PR")
        AddItem(ItemID, 2.7, 2)
        ' The next InvoiceID among the FrmValue 38 documents, used as the preparation order's
        ' number.
        Dim Prep = CInt(Scalar("Select IsNull(Max(InvoiceID),0)+1 from AllInvoices where FrmValue=38"))
        ' Each array is FrmValue, PayType, PreparationID and quantity: the preparation order of
        ' 10, then an issue of 7 with PayType 2 that points back at it through PreparationID.
        For Each Doc In {New Object() {38, 0, 0, 10.0}, New Object() {4, 2, Prep, 7.0}}
            Dim Code = CInt(Scalar("Select IsNull(Max(InvoiceCode),0)+1 from AllInvoices"))
            ' The order takes Prep as its InvoiceID; the issue takes its own code.
            Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,PayType,PreparationID,DateGr,NetInv,UserID) values (@p0,@p1,1,1,@p2,@p3,@p4,'2026/01/05',0,1)", Code, If(CInt(Doc(0)) = 38, Prep, Code), Doc(0), Doc(1), Doc(2))
            Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,NetDetails,CostPrice,BatchNo,BranchID,FinancialID) values (@p0,@p1,1,2,@p2,1,2,0,2,'',1,1)", Code, ItemID, Doc(3))
        Next
        ' SetPermission returns the whole permission string it replaced, and the Finally block
        ' writes it back so the other tests keep the seed's permissions.
        Dim Before = SetPermission(283, "0"c)
        Try
            Dim Texts = AnswerDialogs(Sub()
                                          Using Frm As New Inventory_Stocks.FrmSalemanIncomingStocks
                                              Frm.Show()
                                              Application.DoEvents()
                                              Frm.BtnNew.PerformClick()
                                              ' Index 2 is the issue against a preparation order,
                                              ' which reads its lines from the order's number.
                                              Frm.CmbTypeOutStock.SelectedIndex = 2
                                              Frm.TxtPreparationNo.Focus()
                                              Frm.TxtPreparationNo.Text = Prep.ToString
                                              ' Typing the number and then moving focus away lets
                                              ' the number box's leave handling load the order's
                                              ' lines.
                                              Frm.TxtNote.Focus()
                                              Application.DoEvents()
                                              ' What is left is 10 - 7 = 3, but stock is 2.7, so
                                              ' the line holds the whole 2.
                                              Assert.Equal({"2"}, GridValues(Frm.DGVINVOICE, "Quantity"))
                                          End Using
                                      End Sub)
            ' The shortage message ends in "=1": 3 still owed less the 2 issued.
            Assert.Contains(Texts, Function(T) T.Contains(Classes.ClsClasses.GetMsg("ItemNotTransferdLoss") & "=1"))
        Finally
            Scalar("Update UserDataPermission set PermssisonString=@p0 where UserID=1 and BranchID=1", Before)
        End Try
    End Sub

    <Fact>
    Public Sub ReportOfSalesmanStocksOpensTheIssueItListsOnDoubleClick()
        Dim ItemID = NewItemID("TST-RD")
        AddItem(ItemID, 10, 2)
        AnswerDialogs(Sub() IssueToSalesman(ItemID, 1))
        Dim Code = Scalar("Select InvoiceCode from AllInvoicesDetails where ItemID=@p0", ItemID).ToString
        Dim No = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", Code).ToString
        Using Frm As New Inventory_Stocks.FrmReportOutStocks
            Frm.Show()
            Application.DoEvents()
            Frm.CmbTypeEdit.SelectedIndex = 1
            Frm.BtnShow.PerformClick()
            ' The first row carrying the issue's number is the one double-clicked.
            Dim Row = Frm.DGVINVOICE.Rows.Cast(Of DataGridViewRow)().First(Function(R) If(R.Cells("InvoiceID").Value, "").ToString = No)
            Frm.DGVINVOICE.CurrentCell = Row.Cells("InvoiceID")
            AnswerDialogs(Sub()
                              ' OnCellDoubleClick is protected, so it is invoked through
                              ' reflection with the InvoiceID cell's column and row.
                              GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Frm.DGVINVOICE, {New DataGridViewCellEventArgs(Row.Cells("InvoiceID").ColumnIndex, Row.Index)})
                              Application.DoEvents()
                          End Sub)
            ' Single requires that the double-click opened exactly one issue form, and that form
            ' shows the issue's code.
            Dim Issue = Application.OpenForms.OfType(Of Inventory_Stocks.FrmSalemanIncomingStocks)().Single()
            Assert.Equal(Code, Issue.TxtID.Text)
            Issue.Close()
        End Using
    End Sub
    <Fact>
    Public Sub CostPriceUpdateWritesTheBranchItWasWorkedOutFor()
        ' Worked out for branch 1 (average 3); picking branch 8 before the update leaves branch 8's cost alone.
        Dim ItemID = NewItemID("TST-CB")
        AddItem(ItemID, 10, 2)
        AddDocument(12, ItemID, 10, 4, 4)
        ' A second unit row for branch 8 with average 9 and the other prices left out, so any
        ' write to branch 8 would show up.
        Scalar("Insert into UnitsItems (ItemID,UnitID,BranchID,Qty,UnitPriceAverage) values (@p0,1,8,1,9)", ItemID)
        AnswerDialogs(Sub()
                          Using Frm As New Inventory_Stocks.FrmManCostPriceItems
                              Frm.Show()
                              Application.DoEvents()
                              ' The branch is changed after the form has loaded and worked out
                              ' branch 1's figures.
                              Frm.CmbBranchName.SelectedValue = 8
                              Frm.BtnManten.PerformClick()
                              Application.DoEvents()
                          End Using
                      End Sub, DialogResult.Yes)
        Assert.Equal(3D, CDec(Scalar("Select UnitPriceAverage from UnitsItems where ItemID=@p0 and BranchID=1", ItemID)))
        Assert.Equal(9D, CDec(Scalar("Select UnitPriceAverage from UnitsItems where ItemID=@p0 and BranchID=8", ItemID)))
    End Sub

End Class
