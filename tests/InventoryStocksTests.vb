Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Inventory_Stocks part (011): the stock documents other parts open by number, the item
''' movement screens. The screens run against the SQL Server replacement (SQL_PORT, default 1433)
''' in branch 1, year 1, user 1 of the seed.
''' </summary>
Public Class InventoryStocksTests

    Shared Sub New()
        Dim Port As String = If(Environment.GetEnvironmentVariable("SQL_PORT"), "1433")
        Dim DbName As String = If(Environment.GetEnvironmentVariable("DB_NAME"), "InventoryAccount")
        Classes.SqlConstring = "Data Source=127.0.0.1," & Port & ";Initial Catalog=" & DbName & ";User ID=sa;Password=;"
        Classes.BranchID = "1"
        Classes.FinancialID = "1"
        Classes.UserLoginID = "1"
        Classes.currentLanguage = "ar-Sa"
    End Sub

    ''' <summary>A document of the kind FrmValue with one line of the item, numbered from 9000 up so the
    ''' seed's documents are left alone; returns its number (InvoiceID).</summary>
    Private Shared Function AddDocument(FrmValue As Integer, ItemID As String, Qty As Double, Optional Price As Double = 2, Optional Cost As Double = 0) As Integer
        Dim Code As Integer = CInt(Scalar("Select IsNull(Max(InvoiceCode),9000)+1 from AllInvoices where InvoiceCode>9000"))
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,DateGr,Note,NetInv,UserID) values (@p0,@p0,1,1,@p1,'2026/01/05',N'test',@p2,1)", Code, FrmValue, Qty * Price)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,NetDetails,CostPrice,BatchNo,BranchID,FinancialID) values (@p0,@p1,1,2,@p2,1,@p3,@p4,@p5,'',1,1)", Code, ItemID, Qty, Price, Qty * Price, Cost)
        Return Code
    End Function

    Private Shared Function GridValues(Grid As DataGridView, Column As String) As List(Of String)
        Return Grid.Rows.Cast(Of DataGridViewRow)().Where(Function(R) Not R.IsNewRow).Select(Function(R) R.Cells(Column).Value.ToString).ToList()
    End Function

    <Fact>
    Public Sub TransferBranchesOpensTheDocumentItIsGiven()
        Dim Doc As Integer = AddDocument(5, "TST-TR", 3)
        AddDocument(5, "TST-TR2", 1)
        Using Frm As New Inventory_Stocks.FrmTransferBranches
            Frm.GetTypeAddj("", Doc.ToString)
            Frm.Show()
            Application.DoEvents()
            Assert.Equal(Doc.ToString, Frm.LisNo.SelectedValue.ToString)
            Assert.Equal({"TST-TR"}, GridValues(Frm.DGVINVOICE, "ItemID"))
            Assert.Equal(3.0, CDbl(Frm.DGVINVOICE.Rows(0).Cells("Quantity").Value))
        End Using
    End Sub

    <Fact>
    Public Sub EditAdjustmentTakesItsKindFromTheFirstArgument()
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
        Assert.Single(Texts)
    End Sub

    <Fact>
    Public Sub MovementItemsOnlyListsTheItemsLines()
        Dim Item As String = "TST-MV" & Now.Ticks
        AddDocument(3, Item, 5)
        AddDocument(4, Item, 2)
        Using Frm As New Inventory_Stocks.FrmMovementItemsOnly
            Frm.GetItem(Item)
            Frm.Show()
            Application.DoEvents()
            Assert.Equal(2, GridValues(Frm.DGVINVOICE, "FrmValue").Count)
            Assert.Equal({"3", "4"}, GridValues(Frm.DGVINVOICE, "FrmValue").OrderBy(Function(V) V).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ProfitItemsCountsSalesLessReturnsAtCost()
        Dim Item As String = "TST-PF" & Now.Ticks
        AddDocument(9, Item, 2, 5, 3)
        AddDocument(10, Item, 1, 5, 3)
        AddDocument(12, Item, 4, 3, 3)
        Using Frm As New Inventory_Stocks.FrmProfitItems
            Frm.GetItem(Item)
            Frm.Show()
            Application.DoEvents()
            ' The sale earns 2 x (5 - 3) = 4, the return gives back 1 x (5 - 3) = 2; the purchase is no sale.
            Assert.Equal(2, GridValues(Frm.DGVINVOICE, "Profit").Count)
            Assert.Equal(2.0, GridValues(Frm.DGVINVOICE, "Profit").Sum(Function(V) Val(V)))
        End Using
    End Sub
End Class
