Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The fixed asset card (Accounting, Cards Assets) and a customer's sales movements (the customer card's button),
''' opened as the program opens them, in branch 1, year 1: an asset saved on the card and opened again from the line
''' of its journal entry; a customer's two sales invoices and a return listed from the customer card.
''' </summary>
Public Class AssetAndCustomerMovementsTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' SignIn runs once, before the first test of the class, so both facts open their screens in
    ''' that signed-in session.
    ''' </summary>
    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>Chooses the account AccID in the card's account list.</summary>
    Private Shared Sub Pick(Frm As Form, List As String, AccID As String)
        Dim Cmb = Find(Of ComboBox)(Frm, List)
        ' Finds the DataTable row whose AccID matches and selects the combo item at that row's
        ' index. If the list has no such account, Select returns no rows and (0) throws. The AccID
        ' is pasted into the filter text, so it must not contain a quote.
        Cmb.SelectedIndex = CType(Cmb.DataSource, DataTable).Rows.IndexOf(CType(Cmb.DataSource, DataTable).Select("AccID='" & AccID & "'")(0))
    End Sub

    <Fact>
    Public Sub AssetIsSavedAndOpensAgainFromItsJournalLine()
        ' MainAccountNo is the first digit of each AccID ("1201" gives "1", "5201" gives "5"). The
        ' accounts are inserted before the card opens so that its account lists contain them for
        ' Pick.
        For Each A In {({"1201", "Cars"}), ({"1202", "Cars depreciation"}), ({"5201", "Depreciation expense"})}
            Scalar("Insert into TreeAccount (AccID,AccName,AccNameEng,MainAccountNo,LevelAccount,MainOrSub,MainFinalAccount) Values (@p0,@p1,@p1,@p2,2,1,2)", A(0), A(1), A(0).Substring(0, 1))
        Next
        Dim Card = OpenFromMenu(Of Accounting.FrmFxiedAsset)("FrmCardsAssets_Click")
        Find(Of TextBox)(Card, "TxtProviderName").Text = "Toyota"
        Find(Of TextBox)(Card, "TxtPrice").Text = "60000"
        Find(Of TextBox)(Card, "TxtPerDep").Text = "20"
        ' Without its account the asset is not saved.
        Assert.Equal({Classes.ClsClasses.GetMsg("SelectAssAcc")}, AnswerDialogs(Sub() Find(Of Button)(Card, "BtnSave").PerformClick()))
        ' A refused save leaves the table empty.
        Assert.Equal(0, CInt(Scalar("Select count(*) from FxiedAssets")))
        Pick(Card, "CmbAccID", "1201") : Pick(Card, "CmbAccExID", "5201") : Pick(Card, "CmbAccDeID", "1202")
        Find(Of TextBox)(Card, "TxtGroupNo").Text = "3"
        ' An empty list means the save showed no message box at all.
        Assert.Empty(AnswerDialogs(Sub() Find(Of Button)(Card, "BtnSave").PerformClick()))
        ' The asset code is read back from the card after the save. It is compared with the stored
        ' row and used as the entry's DocNo below.
        Dim Code = Find(Of TextBox)(Card, "TxtAssetCode").Text
        ' The price is cast to int so that 60000 reads as "60000" and not in decimal form.
        Assert.Equal("Toyota|60000|20|3|1201|5201|1202", Scalar("Select ProviderName+'|'+Cast(Cast(PurchasePrice as int) as varchar(20))+'|'+PerDep+'|'+Cast(GroupNo as varchar(5))+'|'+AccID+'|'+AccExID+'|'+AccDeID from FxiedAssets where AssetCode=@p0 and BranchID=1", Code).ToString)

        ' The journal entry of the asset (GaneralType 22, the asset's number), its line double-clicked.
        Scalar("Insert into MoveGaid (MoveID,MoveCode,BranchID,DateGr,DebitGaid,CreditGaid,FinancialID,Done,TimeGa,MoveGaidType,UserID) Values (1,1,1,'2026/03/01',60000,60000,1,0,'10:00',2,1)")
        Scalar("Insert into MoveGaidDetails (MovementID,AccID,DocNo,DateGr,Details,DebitLocal,CreditLocal,GaneralType,CostCenterID) Values (1,'1101',@p0,'2026/03/01','',60000,0,22,0),(1,'1201',@p0,'2026/03/01','',0,60000,22,0)", Code)
        Dim Entry = OpenFromMenu(Of Accounting.FrmMovementsEntry)("FrmGaidEntry_Click")
        Dim Grid = Find(Of DataGridView)(Entry, "DGVINVOICE")
        Grid.CurrentCell = Grid.Rows(1).Cells("DocNo")
        ' OnCellDoubleClick is protected, so it is called through reflection to raise the grid's
        ' CellDoubleClick as a user's double-click would.
        Dim Raise = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' The row index passed (1) matches the current cell chosen above. Any message box the
        ' handler shows is answered so the test is not blocked.
        AnswerDialogs(Sub() Raise.Invoke(Grid, New Object() {New DataGridViewCellEventArgs(Grid.CurrentCell.ColumnIndex, 1)}))
        Application.DoEvents()
        ' Single makes the test fail unless exactly one asset card is among the main window's MDI
        ' children.
        Dim Opened = MainWindow().MdiChildren.OfType(Of Accounting.FrmFxiedAsset)().Single()
        ' CmbAccExID is not compared here.
        Assert.Equal({Code, "Toyota", "60000", "1201", "1202"}, {Find(Of TextBox)(Opened, "TxtAssetCode").Text, Find(Of TextBox)(Opened, "TxtProviderName").Text,
                     Find(Of TextBox)(Opened, "TxtPrice").Text, Find(Of ComboBox)(Opened, "CmbAccID").SelectedValue.ToString, Find(Of ComboBox)(Opened, "CmbAccDeID").SelectedValue.ToString})
    End Sub

    <Fact>
    Public Sub CustomerCardListsTheCustomersInvoicesAndReturns()
        ' Both customers share one account. Customer 7002 gets an invoice too, so the report must
        ' leave it out.
        Scalar("Insert into ProviderCustomers (ProviderCustomerID,BranchID,PCName,PCNameEng,FrmValueCust,AccID) Values (7001,1,N'Customer M',N'Customer M',0,'110301'),(7002,1,N'Customer N',N'Customer N',0,'110301')")
        Dim Today = Date.Today.ToString("yyyy/MM/dd")
        ' Each array holds invoice number, FrmValue, customer and amount. Customer 7001's invoices
        ' 1 and 2 (FrmValue 9) give sales of 115 + 230 = 345, and invoice 3 (FrmValue 10) gives a
        ' return of 57.5, so the net is 287.5. Invoice 4, of 345, belongs to 7002.
        For Each D In {({1, 9, 7001, 115D}), ({2, 9, 7001, 230D}), ({3, 10, 7001, 57.5D}), ({4, 9, 7002, 345D})}
            ' @p0 fills both InvoiceCode and InvoiceID. With no discount or tax, NetInv equals
            ' TotalInv.
            Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,FrmValue,BranchID,FinancialID,DateGr,TimeIN,PayType,TotalInv,DiscountInv,TaxAmount,NetInv,UserID,PrCuID) values (@p0,@p0,@p1,1,1,@p2,'10:00',0,@p3,0,0,@p3,1,@p4)", D(0), D(1), Today, D(3), D(2))
        Next
        Dim Card = OpenFromMenu(Of BasicData.FrmCustomers)("FrmCustomer_Click")
        Find(Of ComboBox)(Card, "CmbSearch").SelectedIndex = 1
        Find(Of TextBox)(Card, "TxtSearch").Text = "Customer M"
        ' Lets the search fill the results list before its first entry is chosen.
        Application.DoEvents()
        Find(Of ListBox)(Card, "LisBSearch").SelectedIndex = 0
        ' Choosing the first result loads Customer M, not Customer N.
        Assert.Equal("7001", Find(Of TextBox)(Card, "TxtCustomerID").Text)
        Dim Page = Find(Of TabPage)(Card, "TabPage6")
        ' The tab is selected because PerformClick does nothing on a button that cannot be
        ' selected, which includes one on a hidden page.
        CType(Page.Parent, TabControl).SelectedTab = Page
        Assert.Empty(AnswerDialogs(Sub() Find(Of Button)(Card, "BtnReportPurchasesMovement").PerformClick()))
        Application.DoEvents()
        Dim Report = MainWindow().MdiChildren.OfType(Of PointOfSales.FrmMovementsSalesInvoice)().Single()
        ' Only the three rows of customer 7001 are expected, in invoice order.
        Dim Rows = CType(Report.DGV.DataSource, DataTable).Rows.Cast(Of DataRow)
        Assert.Equal({"1 Sales invoice", "2 Sales invoice", "3 Sales return"}, Rows.Select(Function(R) R("InvoiceID").ToString & " " & R("Kind").ToString).ToArray())
        Assert.Equal("Rows: 3   Sales: 345   Returns: 57.5   Net: 287.5", Report.LblTotals.Text)
    End Sub
End Class
