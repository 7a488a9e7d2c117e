Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The purchase invoice's tools, each opened from the invoice as the program opens it (its Edit price, its expenses,
''' the supplier search of its supplier box), in branch 1, year 1, user 1 of the seed.
''' </summary>
Public Class PurchasesToolsTests
    Implements IClassFixture(Of FreshDatabase)

    Shared Sub New()
        SignIn()
        PointOfSales.CostCenterPosID = "0"
    End Sub

    ''' <summary>A saved cash purchase invoice (FrmValue 12, PayType 0) of one line of ItemID, from the supplier typed.</summary>
    Private Shared Sub MakePurchase(Code As Integer, ItemID As String, Optional Supplier As String = "", Optional TaxNo As String = "")
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TotalInv,NetInv,FrmValue,PayType,PrCuID,CustomerName,PCTaxNo,CashierID) Values (@p0,@p0,1,1,1,'2026/08/01',60,60,12,0,0,@p1,@p2,1)", Code, Supplier, TaxNo)
        Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,BranchID,FinancialID) Values (@p0,@p1,1,2,10,1,6,60,60,1,1)", Code, ItemID)
    End Sub

    ''' <summary>The purchase invoice screen opened on invoice Code, as its list opens it.</summary>
    Private Shared Function OpenPurchase(Code As Integer) As Purchases.FrmPurchaseInvoices
        Dim Pur As New Purchases.FrmPurchaseInvoices
        Pur.GetTypeAddj("", Code.ToString)
        AnswerDialogs(Sub() Pur.Show(), DialogResult.Yes)
        Return Pur
    End Function

    ''' <summary>The invoice's Edit price lists the units of its lines' items only; the sales price typed and saved is the
    ''' price a new sales invoice then offers for the item.</summary>
    <Fact>
    Public Sub PriceEditedFromThePurchaseInvoiceIsReadBackOnANewSalesInvoice()
        MakeItem("PRI-1", 10D)
        MakeItem("PRI-2", 10D)
        MakePurchase(91001, "PRI-1")
        Using Pur = OpenPurchase(91001)
            AnswerDialogs(Sub() Invoke(Pur, "ToolStripMenuItem18_Click"))
            Application.DoEvents()
            Using Frm = Application.OpenForms.OfType(Of Purchases.FrmEditPriceItems)().Last()
                Dim Grid = Frm.DGV
                Assert.Equal({"PRI-1"}, Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ItemID").Value.ToString).ToArray())
                Grid.CurrentCell = Grid.Rows(0).Cells("UnitSalesPrice")
                Grid.Rows(0).Cells("UnitSalesPrice").Value = 12.5D
                Dim Said = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick())
                Assert.Equal({New Classes.ClsClasses().GetMsg("FinishSave")}, Said)
            End Using
            AnswerDialogs(Sub() Pur.Close(), DialogResult.Yes)
        End Using
        Using Frm As New PointOfSales.FrmSalesInvoices
            AnswerDialogs(Sub() Frm.Show())
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "PRI-1"
            AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
            Assert.Equal(12.5, Val(Find(Of TextBox)(Frm, "TxtPrice").Text))
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
    End Sub

    ''' <summary>The invoice's expenses: an amount entered on the seed's expense account (5105), its paying account picked
    ''' by its name from the line's drop-down (the cashier's cash, 1102), and saved is kept as the invoice's expense
    ''' (TypeFrm 12, by the invoice's key) under the account's number, shown on the invoice when the dialog closes and
    ''' posted (type 18) under the invoice's number.</summary>
    <Fact>
    Public Sub ExpenseOfAPurchaseInvoiceIsSavedAndShownOnTheInvoice()
        Scalar("Update MainDataDefault set PostAuto='True' where MDDFrmValue=4 and MDDCode=18")
        MakeItem("EXP-1", 10D)
        Dim Enter = WhenShown(Of Purchases.FrmExpPurchases_Sales)(Sub(Frm)
                                                                      Frm.BtnNew.PerformClick()
                                                                      Dim Grid = Frm.DGVINVOICE
                                                                      Grid.CurrentCell = Grid.Rows(0).Cells("AccNameTo")
                                                                      Grid.BeginEdit(True)
                                                                      Dim Box = CType(Grid.EditingControl, ComboBox)
                                                                      Box.SelectedIndex = Box.FindStringExact(Scalar("Select AccName From TreeAccount Where AccID='1102'").ToString)
                                                                      Grid.CurrentCell = Grid.Rows(0).Cells("Amount")
                                                                      Grid.Rows(0).Cells("DateGr").Value = "2026/08/01"
                                                                      Grid.Rows(0).Cells("Amount").Value = 20
                                                                      Frm.BtnSave.PerformClick()
                                                                  End Sub)
        MakePurchase(91002, "EXP-1")
        Scalar("Update AllInvoices set InvoiceID=92 where InvoiceCode=91002")
        Using Pur = OpenPurchase(92)
            Try
                AnswerDialogs(Sub() Invoke(Pur, "ToolStripMenuItem8_Click"), DialogResult.Yes)
            Finally
                Enter.Dispose()
            End Try
            Assert.Equal(20.0, CDbl(Scalar("Select Amount From ExpensesPurchase_Sales Where TypeFrm=12 And InvoiceID=91002 And AccIDExp='5105' And AccID='1102'")))
            Assert.Equal(20.0, Val(Find(Of TextBox)(Pur, "TxtExAmount").Text))
            Assert.Equal(20D, CDec(Scalar("Select isnull(sum(DebitLocal-CreditLocal),0) from MoveGaidDetails where GaneralType=18 and DocNo='92' and AccID='5105'")))
            Assert.Equal(20D, CDec(Scalar("Select isnull(sum(CreditLocal-DebitLocal),0) from MoveGaidDetails where GaneralType=18 and DocNo='92' and AccID='1102'")))
            AnswerDialogs(Sub() Pur.Close(), DialogResult.Yes)
        End Using
    End Sub

    ''' <summary>The supplier search of a credit invoice lists the registered suppliers only; that of a cash invoice also
    ''' the cash supplier typed on an earlier cash invoice, whose details the invoice takes when it is picked.</summary>
    <Fact>
    Public Sub SupplierSearchListsTheSuppliersOfTheInvoiceType()
        Scalar("Insert Into ProviderCustomers (ProviderCustomerID,ProviderCustomerCode,BranchID,PCName,PCNameEng,TaxNo,FrmValueCust,PcStatus) Values (7,7,1,N'Registered',N'Registered','300',1,1)")
        MakeItem("SUP-1", 10D)
        MakePurchase(91003, "SUP-1", "Walk-in", "399")
        Using Pur As New Purchases.FrmPurchaseInvoices
            AnswerDialogs(Sub() Pur.Show(), DialogResult.Yes)
            AnswerDialogs(Sub() Find(Of Button)(Pur, "BtnNew").PerformClick(), DialogResult.Yes)
            Dim Listed As New List(Of String)
            Dim Pick = WhenShown(Of Purchases.FrmSearchProviderAll)(Sub(Frm)
                                                                        Listed.Clear()
                                                                        Dim Rows = Frm.DGVINVOICE.Rows.Cast(Of DataGridViewRow).ToList()
                                                                        Listed.AddRange(Rows.Select(Function(r) r.Cells("PCName").Value.ToString))
                                                                        Rows.First(Function(r) r.Cells("PCName").Value.ToString = If(Listed.Contains("Walk-in"), "Walk-in", "Registered")).Selected = True
                                                                        Frm.GetDataSelected()
                                                                        Frm.Close()
                                                                    End Sub)
            Dim Search = Sub(Type As Integer)
                             Find(Of ComboBox)(Pur, "CmbTypeInvoice").SelectedIndex = Type
                             AnswerDialogs(Sub() Pur.GetType().GetMethod("CmbNameProvider_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Pur, New Object() {Pur, New KeyEventArgs(Keys.ControlKey)}), DialogResult.Yes)
                         End Sub
            Try
                Search(1)
                Assert.Contains("Registered", Listed)
                Assert.DoesNotContain("Walk-in", Listed)
                Search(0)
                Assert.Contains("Registered", Listed)
                Assert.Contains("Walk-in", Listed)
            Finally
                Pick.Dispose()
            End Try
            Assert.Equal("Walk-in", Find(Of ComboBox)(Pur, "CmbNameProvider").Text)
            Assert.Equal("399", Find(Of TextBox)(Pur, "TxtTaxNo").Text)
            AnswerDialogs(Sub() Pur.Close(), DialogResult.Yes)
        End Using
    End Sub
End Class
