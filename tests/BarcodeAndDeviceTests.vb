Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' BasicData's barcode labels (FrmBarCode, from the purchase invoice's labels item) and the stock-taking device's
''' dialog (FrmDeviceInventory, from the Inventory device button of the salesman stock document and of the
''' quotation), opened the way their callers open them, in branch 1, year 1, user 1 of the seed.
''' </summary>
Public Class BarcodeAndDeviceTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' SignIn runs once, before any test of the class.
    ''' </summary>
    Shared Sub New()
        SignIn()
    End Sub

    <Fact>
    Public Sub PurchaseInvoiceLabelsAreListedAndPrinted()
        MakeItem("BL-1", 10D)
        MakeItem("BL-2", 4D)
        ' Only BL-2's unit gets a barcode of its own, so only its label row carries one.
        Scalar("Update UnitsItems set UnitBarcode='6281000000011' where ItemID='BL-2'")
        ' IsNull makes the first code 1 on an empty table. InvoiceCode counts across all invoices,
        ' while InvoiceID counts only FrmValue 12 in branch 1.
        Dim Code = CInt(Scalar("Select IsNull(Max(InvoiceCode),0)+1 from AllInvoices"))
        Dim No = CInt(Scalar("Select IsNull(Max(InvoiceID),0)+1 from AllInvoices where FrmValue=12 and BranchID=1"))
        ' NetInv 32 is the two detail lines below: 2 × 10 + 3 × 4.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,DateGr,NetInv,UserID) values (@p0,@p1,1,1,12,'2026/02/01',32,1)", Code, No)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,NetDetails,BranchID,FinancialID) values (@p0,'BL-1',1,2,2,1,10,20,1,1),(@p0,'BL-2',1,2,3,1,4,12,1,1)", Code)
        Dim Prints = Path.Combine(Path.GetTempPath(), "BarcodeLabelPrints")
        ' The folder is cleared so that files left over from an earlier run cannot satisfy the
        ' checks at 251 and 255.
        If Directory.Exists(Prints) Then Directory.Delete(Prints, True)
        Environment.SetEnvironmentVariable("CRYSTAL_PRINT_DIR", Prints)
        Dim App = Classes.ClsClasses.GetApplicationName()
        ' The user's printer setting is kept so that Finally can put it back.
        Dim Printer = Classes.ClsClasses.GetRegValue(App, "printbarcode")
        Classes.ClsClasses.SetCommCurrentUserVar(App, "printbarcode", "Label printer")
        Dim Inv As New Purchases.FrmPurchaseInvoices
        Try
            Inv.GetTypeAddj("", No.ToString)
            ' Any question asked while the invoice opens is answered Yes.
            AnswerDialogs(Sub() Inv.Show(), DialogResult.Yes)
            AnswerDialogs(Sub() Invoke(Inv, "ToolStripMenuItem11_Click"))
            Using Frm = Application.OpenForms.OfType(Of BasicData.FrmBarCode)().Single()
                Application.DoEvents()
                Dim Rows = Find(Of DataGridView)(Frm, "DGV").Rows
                ' A label a line, as many copies as the line's quantity; the unit's own barcode follows the item.
                Assert.Equal({"BL-1", "BL-2-6281000000011"}, Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("ItemID").Value.ToString))
                ' The copies come from the line quantities, 2 and 3.
                Assert.Equal({2, 3}, Rows.Cast(Of DataGridViewRow).Select(Function(R) CInt(R.Cells("Copies").Value)))
                Rows(1).Cells("Copies").Value = 5000
                ' 5000 copies trip the copy limit, and nothing is printed (251).
                Assert.Equal({Classes.ClsClasses.GetMsg("LimitCountPrintBarcode")}, AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnPrint").PerformClick()))
                Assert.False(Directory.Exists(Prints) AndAlso Directory.GetFiles(Prints).Any())
                Rows(1).Cells("Copies").Value = 1
                Assert.Empty(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnPrint").PerformClick()))
            End Using
            ' Single fails unless the print wrote exactly one file.
            Dim Printed = File.ReadAllText(Directory.GetFiles(Prints).Single())
            Assert.Contains("Printer: Label printer", Printed)
            ' Three rows: 2 copies of BL-1 plus 1 of BL-2.
            Assert.Contains("[ViewAllMovement] 3 rows", Printed)
            ' Splitting on the marker gives one more piece than there are occurrences, so
            ' subtracting 1 counts BL-1's labels (2).
            Assert.Equal(2, Printed.Split({"!BL-1!"}, StringSplitOptions.None).Length - 1)
            Assert.Contains("!6281000000011!", Printed)
        Finally
            ' If(Printer, "") writes an empty value when there was no earlier setting.
            Classes.ClsClasses.SetCommCurrentUserVar(App, "printbarcode", If(Printer, ""))
            AnswerDialogs(Sub() Inv.Close(), DialogResult.Yes)
        End Try
    End Sub

    ''' <summary>Items DV-1 and DV-2 with stock in warehouse 2 and in warehouse 5 (added to branch 1), and a count
    ''' file of theirs: one line each, item, quantity and price, split by ";".</summary>
    Private Shared Function DeviceFile() As String
        MakeItem("DV-1", 10D)
        MakeItem("DV-2", 20D)
        ' The guard keeps warehouse 5 and its branch link from being inserted twice when
        ' DeviceFile runs again.
        If CInt(Scalar("Select count(*) from BranchsAndWarehouse where BWCode=5")) = 0 Then
            Scalar("Insert into BranchsAndWarehouse (BWCode,BwCodeID,BWBrWaName,BWBrWaNameEng,BWType) values (5,1,N'مستودع الجرد','Count warehouse',1)")
            Scalar("Insert into BaracnhAndWarehouseReleted (BranchID,WarehouseID) values (1,5)")
        End If
        Scalar("Insert into Quantity (WareHouseID,ItemID,BranchID,QuantityAv,BatchNo) values (5,'DV-1',1,100,''),(5,'DV-2',1,100,'')")
        Dim Name = Path.Combine(Path.GetTempPath(), "device-count.txt")
        ' Line DV-1 has quantity 2 at price 10 and DV-2 quantity 3 at price 20, so quantities sum
        ' to 5 and values to 2 × 10 + 3 × 20 = 80.
        File.WriteAllLines(Name, {"DV-1;2;10", "DV-2;3;20"})
        Return Name
    End Function

    ''' <summary>Clicks the screen's Inventory device button; in the dialog, OK first with a file that is not
    ''' there (the message is answered), then with the count file, warehouse 5 and the ";" separator.</summary>
    Private Shared Function ImportFromDevice(Frm As Form, Name As String) As List(Of String)
        ' The click waits on the modal dialog, so a Windows Forms timer, ticking in that dialog's
        ' message loop, fills it in.
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               Dim Dlg = Application.OpenForms.OfType(Of BasicData.FrmDeviceInventory)().FirstOrDefault()
                               If Dlg Is Nothing Then Return
                               ' The timer is stopped first so that later ticks, run while message
                               ' boxes wait during the OK clicks, do not fill the dialog again.
                               T.Stop()
                               Find(Of TextBox)(Dlg, "TxtPath").Text = Name & ".missing"
                               Find(Of Button)(Dlg, "BtnOk").PerformClick()
                               Find(Of TextBox)(Dlg, "TxtPath").Text = Name
                               Find(Of ComboBox)(Dlg, "CmbWarehouse").SelectedValue = 5
                               ' Index 1 is the ";" separator the count file uses.
                               Find(Of ComboBox)(Dlg, "CmbSeparator").SelectedIndex = 1
                               Find(Of Button)(Dlg, "BtnOk").PerformClick()
                           End Sub
        T.Start()
        ' Returns the messages shown during the click, including the one for the missing file.
        Return AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnInventoryDevice").PerformClick())
    End Function

    <Fact>
    Public Sub DeviceFileIsImportedIntoASalesmanStockDocumentAndAQuotation()
        Dim Name = DeviceFile()
        Scalar("Insert into SalesManInfo (SalesManCode,SalName,SalNameEng,HisWarhouse,BranchID,AccID) values (901,N'مندوب','Salesman',1,1,'1302')")
        ' Only a row of AccountValue 11 still set to '0' is changed.
        Scalar("Update MainAccCompany set AccountID='1301' where AccountValue=11 and AccountID='0'")
        Using Frm As New Inventory_Stocks.FrmSalemanIncomingStocks
            Frm.Show()
            Application.DoEvents()
            Frm.BtnNew.PerformClick()
            Frm.CmbTypeOutStock.SelectedIndex = 0
            Frm.CmbNameSalesman.SelectedValue = 901
            ' The only message is the one for the missing file; the real file imports silently.
            Assert.Equal({Classes.ClsClasses.GetMsg("SelectFile")}, ImportFromDevice(Frm, Name))
            AnswerDialogs(Sub() Frm.BtnSave.PerformClick(), DialogResult.Yes)
        End Using
        ' The newest invoice with a DV-1 line is the document just saved.
        Dim Code = Scalar("Select Max(InvoiceCode) from AllInvoicesDetails where ItemID='DV-1'")
        Assert.Equal(4, CInt(Scalar("Select FrmValue from AllInvoices where InvoiceCode=@p0", Code)))
        ' 2 + 3 = 5, all in warehouse 5.
        Assert.Equal(5D, CDec(Scalar("Select Sum(Quantity) from AllInvoicesDetails where InvoiceCode=@p0 and WarehouseID=5 and ItemID like 'DV-%'", Code)))

        Using Frm As New PointOfSales.FrmQuotations
            ' Messages shown while the quotation screen opens are answered.
            AnswerDialogs(Sub() Frm.Show())
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
            ImportFromDevice(Frm, Name)
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
        End Using
        ' The newest FrmValue 8 invoice of branch 1 is the quotation just saved.
        Code = Scalar("Select Max(InvoiceCode) from AllInvoices where FrmValue=8 and BranchID=1")
        Assert.Equal(2, CInt(Scalar("Select count(*) from AllInvoicesDetails where InvoiceCode=@p0 and WarehouseID=5", Code)))
        ' 2 × 10 + 3 × 20 = 80, so the imported prices were kept.
        Assert.Equal(80D, CDec(Scalar("Select Sum(Quantity*Price) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
    End Sub
End Class
