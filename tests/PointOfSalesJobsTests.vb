Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' PointOfSales screens' own jobs, each run as its menu item or caller opens it, against the database the
''' program is connected to (branch 1, year 1, user 1 of the seed).
''' </summary>
Public Class PointOfSalesJobsTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' Runs once, before the first test of the class. It signs in and sets the three shared
    ''' PointOfSales IDs to "0" before any screen that reads them is opened.
    ''' </summary>
    Shared Sub New()
        SignIn()
        PointOfSales.WarehousePosID = "0"
        PointOfSales.SalesmanPosID = "0" : PointOfSales.CostCenterPosID = "0"
    End Sub

    ''' <summary>Clicks (or double-clicks) the cell of the grid's row whose Key column holds Value.</summary>
    Private Shared Sub ClickRow(Grid As DataGridView, Key As String, Value As String, Column As String, Optional Twice As Boolean = False)
        ' First throws InvalidOperationException when no row matches. That way a missing row fails
        ' the test here rather than at a later assertion. The new-row placeholder is skipped. If()
        ' turns a null cell into "" so ToString never meets Nothing.
        Dim Row = Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) Not r.IsNewRow AndAlso If(r.Cells(Key).Value, "").ToString = Value)
        ' CurrentCell is set before the event is raised so that handlers reading CurrentRow or
        ' CurrentCell see the row being clicked.
        Grid.CurrentCell = Row.Cells(Column)
        Dim Args As New DataGridViewCellEventArgs(Grid.Columns(Column).Index, Row.Index)
        ' OnCellClick and OnCellDoubleClick are protected members of DataGridView, so they are
        ' reached through reflection with Instance Or NonPublic. Calling them raises the grid's
        ' CellClick or CellDoubleClick event as a mouse click would, with the column and row
        ' indexes built above.
        GetType(DataGridView).GetMethod(If(Twice, "OnCellDoubleClick", "OnCellClick"), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, New Object() {Args})
    End Sub

    ''' <summary>The rows of the grid whose Key column holds Value.</summary>
    Private Shared Function Rows(Grid As DataGridView, Key As String, Value As String) As List(Of DataGridViewRow)
        ' Uses the same match rule as ClickRow but keeps every match. It returns an empty list
        ' when nothing matches, so callers can use Single, Count or Empty on the result.
        Return Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso If(r.Cells(Key).Value, "").ToString = Value).ToList()
    End Function

    ''' <summary>A saved sales invoice (FrmValue 9, cash) of one ItemID line, straight into the tables.</summary>
    Private Shared Sub MakeSale(Code As Integer, ItemID As String, Qty As Decimal, Net As Decimal, Day As String, Optional Salesman As Integer = 0)
        ' Both the header and the detail rows for Code are deleted first, so running again on the
        ' same database does not duplicate the invoice.
        Scalar("Delete from AllInvoices Where InvoiceCode=@p0", Code)
        Scalar("Delete from AllInvoicesDetails Where InvoiceCode=@p0", Code)
        ' InvoiceID takes the same value as InvoiceCode (both are @p0). TotalInv and NetInv both
        ' hold Net, and the cashier is 1. Salesman stays 0 unless a caller passes one.
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,TotalInv,NetInv,FrmValue,PayType,SalesManCode,CashierID) Values (@p0,@p0,1,1,1,@p1,'10:00',@p2,@p2,9,0,@p3,1)", Code, Day, Net, Salesman)
        ' Unit price is Net / Qty, so a sale of 2 for 24 is stored at Price 12. Qty must not be
        ' zero. The line goes to unit 1 and warehouse 2, with no discount or tax.
        Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,DiscountDetails,TaxDetails,BatchNo,BranchID,FinancialID) Values (@p0,@p1,1,2,@p2,1,@p3,@p4,@p4,0,0,'',1,1)", Code, ItemID, Qty, Net / Qty, Net)
    End Sub

    ''' <summary>The cashier's favourites: the map lists the favourite group and its item, and the item picked goes
    ''' onto the cashier's item box.</summary>
    <Fact>
    Public Sub ItemsMapListsTheFavouritesAndHandsThePickToTheCashier()
        MakeItem("FAV-1", 7D, 11)
        ' Group code 901 of kind 2 is removed before it is inserted, so a rerun does not clash
        ' with the row an earlier run left.
        Scalar("Delete from MainData Where MFrmValue=2 and MDCode=901")
        Scalar("Insert Into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) Values (901,N'Drinks',N'Drinks',2,1)")
        ' Flags FAV-1 as a favourite and moves it into group 901, the group the map is expected to
        ' list.
        Scalar("Update Items Set FavoritesItems='True',MDCodeGroup=901 Where ItemID='FAV-1'")
        Dim Groups As New List(Of String), Items As New List(Of String)
        ' The handler is registered before the cashier screen opens. When the map form shows, it
        ' records Panel1's control texts as groups and Panel2's button names as items, then clicks
        ' FAV-1's button. The Timer it returns is stopped in Finally so it cannot act on later
        ' forms.
        Dim Pick = WhenShown(Of PointOfSales.FrmItemsMap)(Sub(Map)
                                                             Groups.AddRange(Find(Of Panel)(Map, "Panel1").Controls.Cast(Of Control).Select(Function(c) c.Text))
                                                             Dim Buttons = Find(Of Panel)(Map, "Panel2").Controls.OfType(Of Button).ToList()
                                                             Items.AddRange(Buttons.Select(Function(c) c.Name))
                                                             Buttons.First(Function(b) b.Name = "FAV-1").PerformClick()
                                                         End Sub)
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesCashier
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  ' DoEvents lets the work posted while the screen is shown run
                                  ' before BtnFav is clicked.
                                  Application.DoEvents()
                              End Sub)
                ' BtnFav opens the items map. The handler registered above picks the item while
                ' the click is still running.
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnFav").PerformClick())
                Assert.Equal("FAV-1", Find(Of ComboBox)(Frm, "CmbItemNo").Text)
                ' Closing the screen may ask about the unsaved invoice. Yes lets it close.
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            ' Stopped in Finally, so a failed assertion still leaves no handler watching for the
            ' map.
            Pick.Stop()
        End Try
        ' These assertions run after the screen is gone, on the lists the handler filled.
        Assert.Contains("Drinks", Groups)
        ' Items must hold FAV-1 alone. Any other button in Panel2 fails the test.
        Assert.Equal({"FAV-1"}, Items.ToArray)
    End Sub

    ''' <summary>An electronic order clicked in the orders report opens with its lines (same lines merged).</summary>
    <Fact>
    Public Sub OrderInvoiceShowsTheLinesOfTheOrderClicked()
        ' Codes of MainData are unique over its kinds: the order's unit has a code of its own.
        MakeItem("ORD-1", 5D)
        ' The unit code 902 is cleared and inserted as kind 1, so it does not meet the group codes
        ' 901 and 903 used elsewhere here.
        Scalar("Delete from MainData Where MDCode=902")
        Scalar("Insert Into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) Values (902,N'Box',N'Box',1,1)")
        ' The order's header and lines are both cleared, so a rerun starts from the same two
        ' lines.
        Scalar("Delete from OrderInvoices Where InvoiceCode=77001")
        Scalar("Delete from OrderInvoicesDetails Where InvoiceCode=77001")
        ' The header totals 15, the sum of the two lines' net (5 + 10). The report is shown
        ' without setting a period, so the order is dated today by Format(Now, "yyyy/MM/dd").
        Scalar("Insert Into OrderInvoices (InvoiceCode,BranchID,FinancialID,Done,InvoiceID,CustomerName,PayType,DateGr,TimeIN,TotalInv,NetInv) Values (77001,1,1,0,5,N'Web buyer',0,@p0,'09:00',15,15)", Format(Now, "yyyy/MM/dd"))
        ' The two lines share the item and unit (quantities 1 and 2). The order screen is expected
        ' to merge them into one line of 3.
        Scalar("Insert Into OrderInvoicesDetails (InvoiceCode,ItemID,UnitID,Quantity,NetDetails) Values (77001,'ORD-1',902,1,5)")
        Scalar("Insert Into OrderInvoicesDetails (InvoiceCode,ItemID,UnitID,Quantity,NetDetails) Values (77001,'ORD-1',902,2,10)")
        Using Rep As New PointOfSales.FrmReportOfElectronicOrders
            AnswerDialogs(Sub() Rep.Show())
            Application.DoEvents()
            ' Clicking the order's InvoiceID cell in the report opens FrmOrderInvoice, which is
            ' then found among the open forms.
            AnswerDialogs(Sub() ClickRow(Find(Of DataGridView)(Rep, "DGVINVOICE"), "InvoiceCode", "77001", "InvoiceID"))
            ' Single fails if the click opened no order screen or more than one.
            Dim Order = Application.OpenForms.OfType(Of PointOfSales.FrmOrderInvoice).Single()
            Application.DoEvents()
            Dim Grid = Find(Of DataGridView)(Order, "DGVINVOICE")
            ' One row left means the two stored lines were merged.
            Assert.Equal(1, Grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            ' Column 3, read by index, holds the merged quantity: 1 + 2 = 3.
            Assert.Equal("3", Grid.Rows(0).Cells(3).Value.ToString)
            Assert.Equal(15D, CDec(Find(Of Control)(Order, "TxtNet").Text))
            ' The order screen is closed before the report that opened it.
            Order.Close()
            Rep.Close()
        End Using
    End Sub

    ''' <summary>The points report's rate edit: the dialog's cash rate ticked at 5 is written to the customers shown.</summary>
    <Fact>
    Public Sub PointsDiscountEditSetsTheCashRateOfTheCustomersShown()
        ' Both cards are reset to rate 1, so the assertion on ED2 shows that a customer outside
        ' the filter is untouched.
        Scalar("Delete from CustomersPoints Where PoCustomerCardNo in ('ED1','ED2')")
        Scalar("Insert Into CustomersPoints (PoCustomerNo,PoCustomerName,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoRateCash,PoBranchNo) Values (9301,N'Edit one',0,'ED1','0500000031',1,1)")
        Scalar("Insert Into CustomersPoints (PoCustomerNo,PoCustomerName,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoRateCash,PoBranchNo) Values (9302,N'Edit two',0,'ED2','0500000032',1,1)")
        ' When the rate dialog shows, the handler ticks the cash-rate box, types 5 and confirms
        ' with the dialog's BtnShow.
        Dim Edit = WhenShown(Of PointOfSales.FrmCustomersPointEditDiscount)(Sub(Dlg)
                                                                               Find(Of CheckBox)(Dlg, "ChDiscount").Checked = True
                                                                               Find(Of TextBox)(Dlg, "TxtPerCash").Text = "5"
                                                                               Find(Of Button)(Dlg, "BtnShow").PerformClick()
                                                                           End Sub)
        Try
            Using Rep As New PointOfSales.FrmReportOfCustomerPoint
                AnswerDialogs(Sub() Rep.Show())
                ' Filtering on card ED1 leaves ED2 out of the grid. The edit must therefore reach
                ' ED1 only.
                Find(Of TextBox)(Rep, "TxtCardNo").Text = "ED1"
                AnswerDialogs(Sub() Find(Of Button)(Rep, "BtnShow").PerformClick())
                ' BtnEditRate is reached as a public member of the report. Its click opens the
                ' dialog that the handler above answers.
                AnswerDialogs(Sub() Rep.BtnEditRate.PerformClick())
                ' The report's grid already shows the new rate for ED1 without another BtnShow.
                Assert.Equal("5", Rows(Find(Of DataGridView)(Rep, "DGVINVOICE"), "PoCustomerCardNo", "ED1").Single().Cells("PoRateCash").Value.ToString)
            End Using
        Finally
            Edit.Stop()
        End Try
        ' The database agrees with the grid: ED1 now holds 5 and ED2 keeps 1.
        Assert.Equal(5D, CDec(Scalar("Select PoRateCash from CustomersPoints Where PoCustomerCardNo='ED1'")))
        Assert.Equal(1D, CDec(Scalar("Select PoRateCash from CustomersPoints Where PoCustomerCardNo='ED2'")))
    End Sub

    ''' <summary>A cash invoice listed by the payment edit screen: its payment, entered again in the payment dialog, is
    ''' saved as its payment row and the invoice is marked edited.</summary>
    <Fact>
    Public Sub EditPaymentSavesThePaymentEnteredForTheInvoice()
        MakeItem("EPS-1", 40D, 11)
        ' Reads a fund code of branch 1 (kind '0' with notes '2') from the seed.
        Dim Fund = Scalar("Select MDCode from MainData Where MFrmValue='0' and MNotes='2' and MBranchID=1")
        MakeSale(78001, "EPS-1", 1, 40D, "2026/03/05")
        ' The invoice's CashierID is replaced by that fund code, in place of the 1 that MakeSale
        ' writes.
        Scalar("Update AllInvoices Set CashierID=@p0 Where InvoiceCode=78001", Fund)
        ' When the payment dialog shows, the handler enters the invoice's whole net of 40 as cash
        ' and confirms with OK.
        Dim Pay = WhenShown(Of PointOfSales.FrmPaymentInvoice)(Sub(Dlg)
                                                                  Find(Of TextBox)(Dlg, "TxtAmountCash").Text = "40"
                                                                  Find(Of Button)(Dlg, "BtnOk").PerformClick()
                                                              End Sub)
        Try
            Using Frm As New PointOfSales.FrmEditPaymentSalesInovice
                AnswerDialogs(Sub() Frm.Show())
                ' The period covers only the sale's day, from 00:00 to 23:59, so the whole day is
                ' included.
                Frm.DTFrom.Text = "2026/03/05" : Frm.DTTo.Text = "2026/03/05"
                Frm.FromTime.Text = "00:00" : Frm.ToTime.Text = "23:59"
                ' The starting number narrows the list to invoice 78001.
                Find(Of TextBox)(Frm, "TxtFromNo").Text = "78001"
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnShow").PerformClick())
                Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
                ' Twice = True raises a double-click, which opens the payment dialog for that
                ' invoice.
                AnswerDialogs(Sub() ClickRow(Grid, "InvoiceCode", "78001", "InvoiceID", True))
            End Using
        Finally
            Pay.Stop()
        End Try
        Assert.Equal(3, CInt(Scalar("Select UpdatePrice from AllInvoices Where InvoiceCode=78001")))
        ' The 40 typed in the dialog is read back from the invoice's payment row.
        Assert.Equal(40D, CDec(Scalar("Select AmountCash from AllInvoicesDetailsPayment Where InvoiceCode=78001")))
    End Sub

    ''' <summary>The items' sales prices report lists the period's sales lines, none outside it, and prints them.</summary>
    <Fact>
    Public Sub PriceSalesItemsShowsAndPrintsThePeriodsSales()
        MakeItem("PSI-1", 12D)
        ' One sale of 2 for 24 falls inside the period and is stored at price 24 / 2 = 12. The
        ' sale on the next line falls a month later, outside it.
        MakeSale(79001, "PSI-1", 2, 24D, "2026/04/10")
        MakeSale(79002, "PSI-1", 1, 12D, "2026/05/10")
        Using Frm As New PointOfSales.FrmPriceSalesItems
            AnswerDialogs(Sub() Frm.Show())
            ' The period is one month, over the whole day, so only 79001 falls in it.
            Frm.DTFrom.Text = "2026/04/01" : Frm.DTTo.Text = "2026/04/30"
            Frm.FromTime.Text = "00:00" : Frm.ToTime.Text = "23:59"
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnShow").PerformClick())
            Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
            Dim Lines = Rows(Grid, "ItemID", "PSI-1")
            ' One line shows that the sale outside the period is excluded.
            Assert.Equal(1, Lines.Count)
            Assert.Equal(12D, CDec(Lines(0).Cells("Price").Value))
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnPrint").PerformClick())
            ' Last takes the report form opened most recently, the one BtnPrint has just shown.
            Dim Report = Application.OpenForms.OfType(Of Reports.FrmMainReport)().Last()
            ' The printed report must show PSI-1 in some cell of one of its grids.
            Assert.Contains(GetGrids(Report).SelectMany(Function(g) g.Rows.Cast(Of DataGridViewRow)), Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) If(c.Value, "").ToString = "PSI-1"))
            Report.Close()
        End Using
    End Sub

    ''' <summary>The item search (Ctrl on the item number) closed without a choice leaves the item filter empty: the
    ''' period's sales are still listed.</summary>
    <Fact>
    Public Sub PriceSalesItemsSearchClosedWithoutAChoiceKeepsTheList()
        MakeItem("PSI-2", 12D)
        MakeSale(79003, "PSI-2", 1, 12D, "2026/09/10")
        ' The search form is closed as soon as it shows, so no item is chosen.
        Dim Search = WhenShown(Of BasicData.FrmSearchData)(Sub(f) f.Close())
        Try
            Using Frm As New PointOfSales.FrmPriceSalesItems
                AnswerDialogs(Sub() Frm.Show())
                Frm.DTFrom.Text = "2026/09/01" : Frm.DTTo.Text = "2026/09/30"
                Frm.FromTime.Text = "00:00" : Frm.ToTime.Text = "23:59"
                ' The item box named CmbItemNo is found as a TextBox on this screen.
                Dim ItemNo = Find(Of TextBox)(Frm, "CmbItemNo")
                ' The screen's private KeyUp handler is called through reflection with
                ' Keys.ControlKey, as pressing Ctrl in the item box does. This opens
                ' FrmSearchData.
                AnswerDialogs(Sub() Frm.GetType().GetMethod("CmbItemNo_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Frm, New Object() {ItemNo, New KeyEventArgs(Keys.ControlKey)}))
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnShow").PerformClick())
                ' The item filter stayed empty after the search closed, so the sale of the period
                ' is still listed.
                Assert.NotEmpty(Rows(Find(Of DataGridView)(Frm, "DGVINVOICE"), "ItemID", "PSI-2"))
            End Using
        Finally
            Search.Stop()
        End Try
    End Sub

    ''' <summary>The salesmen's commissions report sums each salesman's sales of the period less returns, and prints.</summary>
    <Fact>
    Public Sub CommissaryItemSalesSumsTheSalesmansPeriodAndPrints()
        MakeItem("COM-1", 50D)
        ' Salesman 61 is recreated on every run so its name can be looked for in the printed
        ' report.
        Scalar("Delete from SalesManInfo Where SalesManCode=61")
        Scalar("Insert Into SalesManInfo (SalesManCode,SalName,SalNameEng,BranchID,SalType) Values (61,N'Salesman 61',N'Salesman 61',1,0)")
        Scalar("Delete from SalesmanCommItems Where ItemID='COM-1'")
        ' COM-1 gets a commission row for salesman 61 with amount 10 and type 0.
        Scalar("Insert Into SalesmanCommItems (BranchID,SalesmanID,ItemID,Amount,TypeCom) Values (1,61,'COM-1',10,0)")
        ' Sales of salesman 61: 4 for 200 and then 1 for 50 inside the period, and 1 for 50 a
        ' month later outside it.
        MakeSale(80001, "COM-1", 4, 200D, "2026/06/10", 61)
        MakeSale(80002, "COM-1", 1, 50D, "2026/06/11", 61)
        ' The second sale is turned into FrmValue 10 so that it counts against the salesman. The
        ' total becomes 200 - 50 = 150, and the sale outside the period adds nothing.
        Scalar("Update AllInvoices Set FrmValue=10 Where InvoiceCode=80002")
        MakeSale(80003, "COM-1", 1, 50D, "2026/07/11", 61)
        Using Frm As New PointOfSales.FrmCommissaryItemSales
            AnswerDialogs(Sub() Frm.Show())
            Frm.DTFrom.Text = "2026/06/01" : Frm.DTTo.Text = "2026/06/30"
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnShow").PerformClick())
            ' Single requires exactly one summed row for salesman 61, not one row per invoice.
            Dim Row = Rows(Find(Of DataGridView)(Frm, "DGVINVOICE"), "SalesManCode", "61").Single()
            Assert.Equal(150D, CDec(Row.Cells("TotalSales").Value))
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnPrint").PerformClick())
            Dim Report = Application.OpenForms.OfType(Of Reports.FrmMainReport)().Last()
            ' The printed report must carry the salesman's name.
            Assert.Contains(GetGrids(Report).SelectMany(Function(g) g.Rows.Cast(Of DataGridViewRow)), Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) If(c.Value, "").ToString = "Salesman 61"))
            Report.Close()
        End Using
    End Sub

    ''' <summary>The clearance report's send: a simplified invoice of branch 1 not yet reported is signed and sent to
    ''' the authority (the services stand-in) as the send screen is shown, and marked with its answer; the screen
    ''' then closes itself.</summary>
    <Fact>
    Public Sub SendInvoicesClearanceReportsTheWaitingInvoiceAndMarksIt()
        Const Code As Integer = 81001
        ' Only the private key of the generated request is kept. It is stored in the branch
        ' settings below for signing.
        Dim Key = New EInvoiceKSADemo.Helpers.Zatca.Helpers.ZatcaCsrGenerator().GenerateCsr(New EInvoiceKSADemo.Helpers.Zatca.Models.InputZatcaCsr With {
            .VATNumber = "300000000000003", .OrganizationName = "Test Co", .BranchName = "Main", .BusinessCategory = "Retail",
            .InvoiceType = "1100", .LocationAddress = "Riyadh", .SerialNumber = "1-ERP|2-V7.1|3-1", .CommonName = "POS1"}).PrivateKey
        ' Turns clearance on for financial year 1. Finally turns it off again, because the other
        ' tests share this database.
        Scalar("Update FinancialYear Set ClearnanceZacat=1 Where FinancialID=1")
        ' Branch 1's settings row is replaced, so only the row inserted next exists for it.
        Scalar("Delete from SettingZacat Where BranchID=1")
        ' Sending is allowed on the machine the branch's key was made on.
        Scalar("Insert Into SettingZacat (BranchID,ProdOnboardToken,ProdOnboardSecret,PrivateKey,CertificateStartedDate,CertificateExpiredDate,ZacatType,DeviceName) Values (1,'token','secret',@p0,'2000/01/01','2099/12/31','simulation',@p1)", Key, Environment.MachineName)
        ' This update has no Where clause, so it sets the tax number and address fields on every
        ' CompanyInformation row.
        Scalar("Update CompanyInformation Set CIVATNo='300000000000003',TypeDefiNo='1010101010',CIAddressArb=N'King Fahd Road',CIBulidNo='1234',CIExtraNo='5678',PBox='12345',CIDistrict=N'Olaya',CityID=1")
        ' The branch's own VAT number is emptied.
        Scalar("Update BranchsAndWarehouse Set BWVatNo='' Where BWCode=1")
        MakeItem("CLS-1", 115D)
        MakeSale(Code, "CLS-1", 1, 115D, Format(Now, "yyyy/MM/dd"))
        Scalar("Update AllInvoices Set InvoiceTypeTax='020000',ClearanceStatus=0,UploadGAZT=0,PrCuID=0,CategoryVatID=0 Where InvoiceCode=@p0", Code)
        ' Each detail line is priced 100 with tax 15, which adds up to the 115 the header holds.
        Scalar("Update AllInvoicesDetails Set Price=100,TaxPerItem=15,TaxDetails=15,TaxCode='S',ProductItem='0' Where InvoiceCode=@p0", Code)
        ' Every other invoice still waiting is marked UploadGAZT = 1, so the send finds 81001
        ' alone.
        Scalar("Update AllInvoices Set UploadGAZT=1 Where InvoiceCode<>@p0 And ClearanceStatus=0 And UploadGAZT=0", Code)
        Dim Said As List(Of String)
        Try
            Using Rep As New PointOfSales.FrmReportOfInvoicesClearance
                AnswerDialogs(Sub() Rep.Show())
                ' The texts collected from the dialogs go into the failure message of the status
                ' assertion.
                Said = AnswerDialogs(Sub() Rep.BtnClearance.PerformClick())
                ' The send screen has closed itself by the time the click returns.
                Assert.False(Application.OpenForms.OfType(Of PointOfSales.FrmSendInvoicesClearance).Any())
            End Using
        Finally
            ' Runs even when an assertion above fails, so clearance does not stay on for later
            ' tests.
            Scalar("Update FinancialYear Set ClearnanceZacat=0 Where FinancialID=1")
        End Try
        Dim Notes = CStr(Scalar("Select NotesGAZT from AllInvoices Where InvoiceCode=@p0", Code))
        ' NotesGAZT holds the answer to the send. On failure, the message shows it together with
        ' the dialog texts.
        Assert.True(Notes.StartsWith("Status : REPORTED"), Notes & String.Join(" | ", Said))
        Assert.True(CBool(Scalar("Select ClearanceStatus from AllInvoices Where InvoiceCode=@p0", Code)))
        ' A non-empty QR code is expected on the reported invoice.
        Assert.NotEqual("", CStr(Scalar("Select InvQrCode from AllInvoices Where InvoiceCode=@p0", Code)))
    End Sub

    ''' <summary>The expense account 501 and the paying account 101 (sub accounts), 501 listed as an invoice expense.</summary>
    Private Shared Sub ExpenseAccounts()
        ' Both accounts are recreated as sub accounts (MainOrSub 1, level 2) under the main
        ' accounts '1' and '5'.
        Scalar("Delete from TreeAccount Where AccID in ('101','501')")
        Scalar("Insert Into TreeAccount (AccID,AccName,AccNameEng,MainAccountNo,LevelAccount,MainOrSub) Values ('101',N'Cash',N'Cash','1',2,1),('501',N'Freight',N'Freight','5',2,1)")
        ' MainAccPurExp is emptied first, so 501 is its only row.
        Scalar("Delete from MainAccPurExp")
        Scalar("Insert Into MainAccPurExp (AccPurchasesID) Values ('501')")
    End Sub

    ''' <summary>The sales invoice's expenses screen, opened for invoice No as the invoice opens it; Job runs on it, its
    ''' questions answered with Answer.</summary>
    Private Shared Function OnExpenses(No As String, Job As Action(Of PointOfSales.FrmExpeesSales), Optional Answer As DialogResult = DialogResult.Yes) As List(Of String)
        Dim Said As New List(Of String)
        ' InExp is set before Show, so the screen knows its invoice number while it loads.
        Using Frm As New PointOfSales.FrmExpeesSales With {.InExp = No}
            ' Dialogs raised while the screen is shown are answered by AnswerDialogs' default.
            ' Answer applies only to those raised by Job.
            Said.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Application.DoEvents()
            Said.AddRange(AnswerDialogs(Sub() Job(Frm), Answer))
            ' When Job has already closed the screen, Close has disposed it and this step is
            ' skipped. Otherwise the screen is closed, answering Yes.
            If Not Frm.IsDisposed Then AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
        Return Said
    End Function

    ''' <summary>A sales invoice's expense: entered on a new line and saved, its amount edited, then deleted.</summary>
    <Fact>
    Public Sub SalesExpenseIsSavedEditedAndDeleted()
        ExpenseAccounts()
        MakeItem("EXP-1", 10D)
        MakeSale(82001, "EXP-1", 1, 10D, "2026/08/01")
        ' Returns Nothing when no expense row exists. The assertions below rely on this after the
        ' delete.
        Dim Amount = Function() Scalar("Select Amount from ExpensesPurchase_Sales Where TypeFrm=9 and InvoiceID=82001 and AccIDExp='501'")
        Dim Said = OnExpenses("82001", Sub(Frm)
                                           Frm.BtnNew.PerformClick()
                                           ' BtnNew leaves the screen's new line at row 0, which
                                           ' is filled here.
                                           Dim Row = Frm.DGVINVOICE.Rows(0)
                                           ' AccNameTo is given the paying account's code 101.
                                           Row.Cells("AccNameTo").Value = "101"
                                           Row.Cells("DateGr").Value = "2026/08/01"
                                           Row.Cells("Amount").Value = 20
                                           Frm.BtnSave.PerformClick()
                                       End Sub)
        ' If() turns a missing row into 0, so a failed save reports the dialog texts rather than a
        ' cast error.
        Assert.True(20.0 = CDbl(If(Amount(), 0)), String.Join(" | ", Said))
        Assert.Equal("101", CStr(Scalar("Select AccID from ExpensesPurchase_Sales Where TypeFrm=9 and InvoiceID=82001")))
        ' Reopening the screen checks that it loads the saved 20 before it is edited.
        OnExpenses("82001", Sub(Frm)
                                Assert.Equal(20.0, CDbl(Frm.DGVINVOICE.Rows(0).Cells("Amount").Value))
                                ' BtnEdit must come first so that BtnSave accepts the changed
                                ' amount.
                                Frm.BtnEdit.PerformClick()
                                Frm.DGVINVOICE.Rows(0).Cells("Amount").Value = 35
                                Frm.BtnSave.PerformClick()
                            End Sub)
        ' The same row now holds 35 rather than a second row being added.
        Assert.Equal(35.0, CDbl(Amount()))
        OnExpenses("82001", Sub(Frm) Frm.BtnDelete.PerformClick())
        ' After the delete no expense row is left for account 501.
        Assert.Null(Amount())
    End Sub

    ''' <summary>A sales invoice's expense saved: the screen closes by itself and asks nothing about unsaved work
    ''' (answered No, such a question would keep it open).</summary>
    <Fact>
    Public Sub SalesExpenseScreenClosesOnceSaved()
        ExpenseAccounts()
        MakeItem("EXP-2", 10D)
        MakeSale(82002, "EXP-2", 1, 10D, "2026/08/01")
        Dim Closed = False
        Dim Said = OnExpenses("82002", Sub(Frm)
                                           Frm.BtnNew.PerformClick()
                                           Dim Row = Frm.DGVINVOICE.Rows(0)
                                           Row.Cells("AccNameTo").Value = "101"
                                           Row.Cells("DateGr").Value = "2026/08/01"
                                           Row.Cells("Amount").Value = 20
                                           Frm.BtnSave.PerformClick()
                                           ' This is read right after the save, inside Job. The
                                           ' screen counts as closed when it is disposed or
                                           ' hidden.
                                           Closed = Frm.IsDisposed OrElse Not Frm.Visible
                                       End Sub, DialogResult.No)
        Assert.True(Closed, String.Join(" | ", Said))
        Assert.Equal(20.0, CDbl(Scalar("Select Amount from ExpensesPurchase_Sales Where TypeFrm=9 and InvoiceID=82002")))
    End Sub

    ''' <summary>A user without permission 342 opens an invoice's posted expenses: he can neither delete them nor
    ''' save them in edit mode.</summary>
    <Fact>
    Public Sub PostedSalesExpensesStayLockedWithoutPermission342()
        ExpenseAccounts()
        MakeItem("EXP-3", 10D)
        MakeSale(82003, "EXP-3", 1, 10D, "2026/08/01")
        ' The invoice's expense of 20, from account 501 paid through 101, is written straight into
        ' the table.
        Scalar("Insert Into ExpensesPurchase_Sales (AccIDExp,Amount,InvoiceID,BranchID,UserID,TypeExp,TypeFrm,AccID,Notes,FinancialID,DateGr,DateHi,PerTaxExp,TaxAmountExp,TaxNo,CostCenterID) Values ('501',20,82003,1,1,0,9,'101','',1,'2026/08/01','',0,0,'',0)")
        ' Its journal entry (type 19), posted.
        Dim MoveID = CInt(Scalar("Select isnull(max(MoveID),0)+1 from MoveGaid"))
        ' The MoveID is used both as the entry's ID and as its code.
        Scalar("Insert into MoveGaid (MoveID,MoveCode,BranchID,DateGr,DebitGaid,CreditGaid,FinancialID,Done,TimeGa,MoveGaidType,UserID) Values (@p0,@p0,1,'2026/08/01',20,20,1,0,'10:00',0,1)", MoveID)
        ' The details row ties the entry to invoice 82003 as type 19.
        Scalar("Insert into MoveGaidDetails (MovementID,DocNo,GaneralType) Values (@p0,82003,19)", MoveID)
        ' SetPermission's result is kept so that Finally can write it back for user 1 of branch 1.
        Dim Perm = SetPermission(342, "0"c)
        Try
            OnExpenses("82003", Sub(Frm)
                                    ' Without permission 342 the posted expense cannot be deleted.
                                    Assert.False(Frm.BtnDelete.Enabled)
                                    Frm.BtnEdit.PerformClick()
                                    ' In edit mode Undo is still offered while Save is not.
                                    Assert.True(Frm.BtnUndo.Enabled)
                                    Assert.False(Frm.BtnSave.Enabled)
                                End Sub)
        Finally
            Scalar("Update UserDataPermission Set PermssisonString=@p0 Where UserID=1 and BranchID=1", Perm)
        End Try
    End Sub

    ''' <summary>A cash job order's payment dialog: undone first (nothing is saved), then 30 of the 50 paid in cash with
    ''' OK; the order is saved with that payment.</summary>
    <Fact>
    Public Sub BookingPaymentIsUndoneThenTakenForTheJobOrder()
        MakeItem("BKP-1", 25D, 11)
        ' Converted to Integer to be given to the fund list's SelectedValue.
        Dim Fund = CInt(Scalar("Select MDCode from MainData Where MFrmValue='0' and MNotes='2' and MBranchID=1"))
        ' Cash sales post to the sales account (posting account 8).
        Scalar("Update MainAccCompany set AccountID='4' where AccountValue=8")
        Scalar("Delete from ProviderCustomers Where ProviderCustomerID=9401")
        Scalar("Insert Into ProviderCustomers (ProviderCustomerID,ProviderCustomerCode,BranchID,PCName,PCNameEng,AccID,FrmValueCust,PcStatus) Values (9401,9401,1,N'Booking customer',N'Booking customer','1',0,1)")
        Dim Shown As New List(Of String)
        ' Each time the payment dialog shows, the handler records its net. The first time it only
        ' clicks Undo. The second time it pays 30 in cash and confirms.
        Dim Pay = WhenShown(Of PointOfSales.FrmPaymentInvoiceBooking)(Sub(Dlg)
                                                                         Shown.Add(Find(Of TextBox)(Dlg, "TxtNet").Text)
                                                                         If Shown.Count = 1 Then Find(Of Button)(Dlg, "BtnUndo").PerformClick() : Exit Sub
                                                                         Find(Of TextBox)(Dlg, "TxtAmountCash").Text = "30"
                                                                         Find(Of Button)(Dlg, "BtnOk").PerformClick()
                                                                     End Sub)
        ' Counts branch 1's invoices of FrmValue 30, the kind the job order saves.
        Dim Orders = Function() CInt(Scalar("Select Count(*) from AllInvoices Where FrmValue=30 and BranchID=1"))
        Dim Before = Orders()
        Dim Said As New List(Of String)
        Try
            Using Frm As New PointOfSales.FrmInvoiceJobOrder
                Said.AddRange(AnswerDialogs(Sub() Frm.Show()))
                Said.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
                ' Setting SelectedIndex to 0 picks the first invoice type.
                Find(Of ComboBox)(Frm, "CmbTypeInvoice").SelectedIndex = 0
                Find(Of ComboBox)(Frm, "CmbFund").SelectedValue = Fund
                Find(Of ComboBox)(Frm, "CmbNameCustomers").SelectedValue = 9401
                ' Setting SelectedValue does not raise Leave, so the private Leave handler is
                ' invoked to load the customer.
                Said.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbNameCustomers_Leave")))
                Find(Of ComboBox)(Frm, "CmbItemNo").Text = "BKP-1"
                ' Leave is invoked in the same way, so the typed item number is looked up.
                Said.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave")))
                Find(Of TextBox)(Frm, "TxtQty").Text = "2"
                ' Adding 2 of BKP-1 at 25 gives the net of 50 the dialog shows.
                Said.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick()))
                ' On the first save the dialog is undone. No order is written, which is checked
                ' next.
                Said.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
                Assert.True(Before = Orders(), String.Join(" | ", Said))
                ' On the second save the dialog takes 30, and the order is written.
                Said.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
            End Using
        Finally
            Pay.Stop()
        End Try
        ' The dialog showed a net of 50 both times.
        Assert.True({"50", "50"}.SequenceEqual(Shown), String.Join(" | ", Said))
        Assert.True(Before + 1 = Orders(), String.Join(" | ", Said))
        ' The newest order is the one with the highest code.
        Dim Code = Scalar("Select Max(InvoiceCode) from AllInvoices Where FrmValue=30 and BranchID=1")
        Assert.Equal(30D, CDec(Scalar("Select AmountCash from AllInvoicesDetailsPayment Where InvoiceCode=@p0 and FrmValue=4", Code)))
        ' What is left to pay is 50 - 30 = 20.
        Assert.Equal(20D, CDec(Scalar("Select RemainAmount from AllInvoicesDetailsPayment Where InvoiceCode=@p0 and FrmValue=4", Code)))
    End Sub

    ''' <summary>The offer's item search: the items of a group come back with the discount typed (10 % off 80), and a
    ''' file of items chosen on the import page comes back with its quantities and discounts.</summary>
    <Fact>
    Public Sub SpecialOfferItemsAreFoundAndImportedFromAFile()
        ' The prices are 80 for SOF-1 and 50 for SOF-2. Only SOF-1 joins group 903.
        MakeItem("SOF-1", 80D) : MakeItem("SOF-2", 50D)
        Scalar("Delete from MainData Where MDCode=903")
        Scalar("Insert Into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) Values (903,N'Offer group',N'Offer group',2,1)")
        Scalar("Update Items Set MDCodeGroup=903 Where ItemID='SOF-1'")
        Dim Csv = IO.Path.Combine(IO.Path.GetTempPath(), "offer-items.csv")
        ' A semicolon-separated file with a header and one row: 2 of SOF-2, no bonus and a 20
        ' discount.
        IO.File.WriteAllLines(Csv, {"ItemID;Quantity;QuantityBouns;DiscountRate", "SOF-2;2;0;20"})
        ' Page chooses the handler's path. 0 searches by group, and 1 imports the file.
        Dim Page = 0
        Dim Search = WhenShown(Of PointOfSales.FrmItemsSpecialOffers)(Sub(Dlg)
                                                                         If Page = 0 Then
                                                                             Dlg.TxtDiscount.Text = "10"
                                                                             Find(Of ComboBox)(Dlg, "CmbGroups").SelectedValue = 903
                                                                         Else
                                                                             ' The third tab holds the file import.
                                                                             Dlg.TabControl1.SelectedIndex = 2
                                                                             ' The file dialog's answer is armed before the
                                                                             ' browse click, because that dialog opens while the
                                                                             ' click runs.
                                                                             AnswerFileDialog(Dlg.OpenFileDialogExcel, Csv)
                                                                             Dlg.BtnBrowseExcel.PerformClick()
                                                                         End If
                                                                         ' Both paths end with BtnShow, which hands the items
                                                                         ' back to the offer.
                                                                         Dlg.BtnShow.PerformClick()
                                                                     End Sub)
        Try
            Using Frm As New PointOfSales.FrmSpecialOffers
                AnswerDialogs(Sub() Frm.Show())
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
                Find(Of ComboBox)(Frm, "CmbTypeInvoice").SelectedIndex = 0
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSearch").PerformClick())
                Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
                ' SOF-2 is not in group 903, so the group search leaves it out.
                Assert.Empty(Rows(Grid, "ItemID", "SOF-2"))
                ' With a 10 % discount, 80 becomes 80 - 8 = 72.
                Assert.Equal(72D, CDec(Rows(Grid, "ItemID", "SOF-1")(0).Cells("NetDetails").Value))
                Page = 1
                ' Yes answers any question the second search asks on an offer that already has
                ' lines.
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSearch").PerformClick(), DialogResult.Yes)
                Dim Imported = Rows(Grid, "ItemID", "SOF-2").Single()
                Assert.Equal(2D, CDec(Imported.Cells("Quantity").Value))
                ' With a 20 % discount, 2 at 50 (100) becomes 100 - 20 = 80.
                Assert.Equal(80D, CDec(Imported.Cells("NetDetails").Value))
                ' The imported item is added beside SOF-1, which stays once rather than being
                ' replaced or doubled.
                Assert.Single(Rows(Grid, "ItemID", "SOF-1"))
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            Search.Stop()
        End Try
    End Sub

    ''' <summary>The file dialog Dialog, when it opens next, is answered with the file Path (typed into its name box,
    ''' then Open).</summary>
    Private Shared Sub AnswerFileDialog(Dialog As FileDialog, Path As String)
        ' Answer is declared before it is assigned so that the handler can stop its own Timer.
        Dim Answer As Timer = Nothing
        Answer = WhenShown(Of Form)(Sub(f)
                                        ' Every shown form reaches the handler. Forms whose type
                                        ' is not named DialogForm are ignored until that one
                                        ' appears.
                                        If f.GetType().Name <> "DialogForm" Then Exit Sub
                                        ' The Timer is stopped at once, so the dialog is answered
                                        ' only one time.
                                        Answer.Stop()
                                        ' Reads non-public instance fields of the FileDialog
                                        ' object through reflection.
                                        Dim Field = Function(Name As String) GetType(FileDialog).GetField(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Dialog)
                                        CType(Field("fileNameComboBox"), ComboBox).Text = Path
                                        ' Setting the name box and then clicking its button
                                        ' chooses Path as though it had been typed.
                                        CType(Field("openSaveButton"), Button).PerformClick()
                                    End Sub)
    End Sub

    ''' <summary>A return against a saved job order: the order's lines are loaded and saved as the return, the parts the
    ''' order took in (2 of JOP-1) go back out of stock; the return reopened is edited, printed and deleted, and the
    ''' stock comes back.</summary>
    <Fact>
    Public Sub JobOrderReturnIsSavedReopenedEditedPrintedAndDeleted()
        MakeItem("JOS-1", 40D, 11) : MakeItem("JOP-1", 10D)
        ' The posting accounts of a credit return (5) and of the stock (11) and sales cost (24).
        Scalar("Update MainAccCompany set AccountID='4' where AccountValue in (5,24)")
        ' Account 11 is mapped to '1', while 5 and 24 are mapped to '4' above.
        Scalar("Update MainAccCompany set AccountID='1' where AccountValue=11")
        Scalar("Delete from ProviderCustomers Where ProviderCustomerID=9402")
        Scalar("Insert Into ProviderCustomers (ProviderCustomerID,ProviderCustomerCode,BranchID,PCName,PCNameEng,AccID,FrmValueCust,PcStatus) Values (9402,9402,1,N'Repair customer',N'Repair customer','1',0,1)")
        ' The saved job order 83001 (number 5): one service line and 2 of the part JOP-1 taken in.
        Scalar("Delete from AllInvoices Where InvoiceCode=83001")
        Scalar("Delete from AllInvoicesDetails Where InvoiceCode=83001")
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,PrCuID,DateGr,TimeIN,TotalInv,NetInv,FrmValue,PayType,CashierID) Values (83001,5,1,1,1,9402,'2026/12/01','10:00',40,40,30,1,0)")
        ' The service line is 1 of JOS-1 at 40. The part line is 2 of JOP-1 at 0, with OfferItem
        ' '1', from warehouse 2.
        Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,OfferItem,ProductItem,BatchNo,BranchID,FinancialID) Values (83001,'JOS-1',1,2,1,1,40,40,40,'0','0','',1,1),(83001,'JOP-1',1,2,2,1,0,0,0,'1','0','',1,1)")
        ' The stock of JOP-1 starts at 100 in warehouse 2, as the last assertion shows.
        Dim Stock = Function() CDec(Scalar("Select QuantityAv from Quantity Where ItemID='JOP-1' and WareHouseID=2"))
        Dim Said As New List(Of String)
        Using Frm As New PointOfSales.FrmReturnInvoiceJobOrder
            Said.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Said.AddRange(AnswerDialogs(Sub() Frm.BtnNew.PerformClick()))
            Frm.TxtInvoiceSalesNo.Text = "5"
            ' Leaving the order number box loads order 5's lines, and Yes answers the question it
            ' asks.
            Said.AddRange(AnswerDialogs(Sub() Invoke(Frm, "TxtInvoiceSalesNo_Leave"), DialogResult.Yes))
            Said.AddRange(AnswerDialogs(Sub() Frm.BtnSave.PerformClick(), DialogResult.Yes))
        End Using
        ' The saved return is found by its kind, 31, and the order number it returns.
        Dim Code = Scalar("Select InvoiceCode from AllInvoices Where FrmValue=31 and ReturnInvoiceID=5 and BranchID=1")
        ' Nothing here means the save wrote no return. The message then shows the dialog texts.
        Assert.True(Code IsNot Nothing, String.Join(" | ", Said))
        ' The return's own number is what is used to reopen it.
        Dim No = Scalar("Select InvoiceID from AllInvoices Where InvoiceCode=@p0", Code).ToString
        ' The return's net is 40 + 0 = 40, the same as the order's.
        Assert.Equal(40D, CDec(Scalar("Select NetInv from AllInvoices Where InvoiceCode=@p0", Code)))
        ' Saving took the 2 parts out, so 100 - 2 = 98.
        Assert.Equal(98D, Stock())
        Using Frm As New PointOfSales.FrmReturnInvoiceJobOrder
            ' GetTypeAddj is called before Show so that the screen opens on return No.
            Frm.GetTypeAddj("", No)
            Said.AddRange(AnswerDialogs(Sub() Frm.Show()))
            ' Both order lines are reloaded with the return.
            Assert.Equal(2, Frm.DGVINVOICE.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Said.AddRange(AnswerDialogs(Sub() Frm.BtnEdit.PerformClick()))
            Frm.TxtNote.Text = "Parts handed back"
            Said.AddRange(AnswerDialogs(Sub() Frm.BtnSave.PerformClick(), DialogResult.Yes))
            Assert.True("Parts handed back" = CStr(Scalar("Select Note from AllInvoices Where FrmValue=31 and InvoiceID=@p0", No)), String.Join(" | ", Said))
            ' Editing the note does not take the parts out a second time.
            Assert.Equal(98D, Stock())
            Said.AddRange(AnswerDialogs(Sub() Frm.BtnPrint.PerformClick()))
            Dim Report = Application.OpenForms.OfType(Of Reports.FrmMainReport)().Last()
            Assert.Contains(GetGrids(Report).SelectMany(Function(g) g.Rows.Cast(Of DataGridViewRow)), Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) If(c.Value, "").ToString = "JOP-1"))
            Report.Close()
            ' The delete is confirmed with Yes.
            Said.AddRange(AnswerDialogs(Sub() Frm.BtnDelete.PerformClick(), DialogResult.Yes))
        End Using
        Assert.True(0 = CInt(Scalar("Select Count(*) from AllInvoices Where FrmValue=31 and InvoiceID=@p0", No)), String.Join(" | ", Said))
        ' Deleting the return puts the 2 parts back, giving 100.
        Assert.Equal(100D, Stock())
    End Sub

    ''' <summary>On a return against a job order, a loaded line cut below what the order took (3 of JOE-1 down to 2)
    ''' is kept as edited, not refused and cut to nothing.</summary>
    <Fact>
    Public Sub JobOrderReturnLineEditedWithinTheOrderIsKept()
        MakeItem("JOE-1", 40D, 11)
        Scalar("Delete from AllInvoices Where InvoiceCode=83002")
        Scalar("Delete from AllInvoicesDetails Where InvoiceCode=83002")
        ' Order 8302 is 3 of JOE-1 at 40, which gives 120.
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,TotalInv,NetInv,FrmValue,PayType,CashierID) Values (83002,8302,1,1,1,'2026/12/01','10:00',120,120,30,1,0)")
        Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,OfferItem,ProductItem,BatchNo,BranchID,FinancialID) Values (83002,'JOE-1',1,2,3,1,40,120,120,'0','0','',1,1)")
        Dim Said As New List(Of String)
        Using Frm As New PointOfSales.FrmReturnInvoiceJobOrder
            Said.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Said.AddRange(AnswerDialogs(Sub() Frm.BtnNew.PerformClick()))
            Frm.TxtInvoiceSalesNo.Text = "8302"
            Said.AddRange(AnswerDialogs(Sub() Invoke(Frm, "TxtInvoiceSalesNo_Leave"), DialogResult.Yes))
            ' The click leaves the order number box, which asks again to load every line.
            Said.AddRange(AnswerDialogs(Sub() ClickRow(Frm.DGVINVOICE, "ItemID", "JOE-1", "Quantity"), DialogResult.Yes))
            ' The unit and warehouse picked again: the click sets them by their codes as text, which these lists don't match here.
            Frm.CmbUnitName.SelectedIndex = 0 : Frm.CmbWarehoseName.SelectedValue = 2
            ' 2 is below the order's 3, so the line must be accepted.
            Frm.TxtQty.Text = "2"
            Said.AddRange(AnswerDialogs(Sub() Frm.BtnAddItem.PerformClick()))
            ' Single requires that the edited line replaced the loaded one rather than being added
            ' beside it, and that it holds 2 rather than 0.
            Assert.True(2D = CDec(Rows(Frm.DGVINVOICE, "ItemID", "JOE-1").Single().Cells("Quantity").Value), String.Join(" | ", Said))
        End Using
    End Sub
End Class
