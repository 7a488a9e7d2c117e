Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' A first sale from the seed alone (database/04_seed.sql, no rows of the test's own): a new item made on the Items
''' screen with the seed's unit and group, bought on a purchase invoice and sold for cash on a sales invoice through
''' the seed's fund, each saved by its screen and posted on the seed's accounts.
''' </summary>
Public Class FirstSaleTests
    Implements IClassFixture(Of FreshDatabase)

    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>Sums a journal entry's lines of one account for the document of that type and number.</summary>
    Private Shared Function Posted(Type As Integer, DocNo As Object, AccID As String, Side As String) As Decimal
        Return CDec(Scalar("Select isnull(sum(" & Side & "),0) from MoveGaidDetails where GaneralType=@p0 and DocNo=@p1 and AccID=@p2", Type, DocNo, AccID))
    End Function

    <Fact>
    Public Sub NewItemIsBoughtAndSoldForCashFromTheSeed()
        ' The Items screen: item 100 of the seed's group 1 and unit 1, one unit line selling at 10 and costing 6.
        Using Frm As New BasicData.FrmItems
            Frm.Show()
            Application.DoEvents()
            Find(Of Button)(Frm, "BtnNew").PerformClick()
            Find(Of TextBox)(Frm, "TxtItemNo").Text = "100"
            Find(Of TextBox)(Frm, "TxtItemNameArb").Text = "شاي"
            Find(Of TextBox)(Frm, "TxtItemNameEng").Text = "Tea"
            Find(Of ComboBox)(Frm, "CmbGruopName").SelectedValue = 1
            Find(Of ComboBox)(Frm, "CmbUnitName").SelectedValue = 1
            Find(Of ComboBox)(Frm, "CmbUnitItems").SelectedValue = 1
            Find(Of TextBox)(Frm, "TxtFillQty").Text = "1"
            Find(Of TextBox)(Frm, "TxtUPrice").Text = "10"
            Find(Of TextBox)(Frm, "TxtUCostSales").Text = "6"
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddUnit").PerformClick())
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick())
        End Using
        ' The grid's unit line is the item's default unit too: UnitsItems' key keeps it once.
        Assert.Equal(1, CInt(Scalar("Select count(*) from UnitsItems where ItemID='100'")))
        Assert.Equal(10D, CDec(Scalar("Select UnitSalesPrice from UnitsItems where ItemID='100' and UnitID=1 and BranchID=1")))

        ' A cash purchase invoice of 10 at the cost price, from the fund the screen offers.
        Using Pur As New Purchases.FrmPurchaseInvoices
            AnswerDialogs(Sub() Pur.Show(), DialogResult.Yes)
            AnswerDialogs(Sub() Find(Of Button)(Pur, "BtnNew").PerformClick(), DialogResult.Yes)
            AnswerDialogs(Sub()
                              Find(Of ComboBox)(Pur, "CmbItemNo").Text = "100"
                              Invoke(Pur, "CmbItemNo_Leave")
                              Find(Of TextBox)(Pur, "TxtQty").Text = "10"
                              Find(Of Button)(Pur, "BtnAddItem").PerformClick()
                          End Sub, DialogResult.Yes)
            AnswerDialogs(Sub() Find(Of Button)(Pur, "BtnSave").PerformClick(), DialogResult.Yes)
        End Using
        Dim PurCode = Scalar("Select InvoiceCode from AllInvoices where FrmValue=12")
        Assert.Equal(60D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", PurCode)))
        ' Its one line, as the invoice screen reads it back (the lines view joins UnitsItems).
        Assert.Equal(1, CInt(Scalar("Select count(*) from ViewAllInvoice_InvoiceDetails where InvoiceCode=@p0", PurCode)))
        Assert.Equal(10D, CDec(Scalar("Select QuantityAv from Quantity where ItemID='100' and WareHouseID=2")))

        ' A cash sales invoice of 2 at the sales price, from the same fund.
        Using Frm As New PointOfSales.FrmSalesInvoices
            AnswerDialogs(Sub() Frm.Show())
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
            Find(Of ComboBox)(Frm, "CmbTypeInvoice").SelectedIndex = 0
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "100"
            AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
            Find(Of TextBox)(Frm, "TxtQty").Text = "2"
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick())
            Dim Messages = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
            Assert.True(CInt(Scalar("Select count(*) from AllInvoices where FrmValue=9")) = 1, String.Join(" | ", Messages))
        End Using
        Dim SaleCode = Scalar("Select InvoiceCode from AllInvoices where FrmValue=9")
        Assert.Equal(20D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", SaleCode)))
        Assert.Equal(8D, CDec(Scalar("Select QuantityAv from Quantity where ItemID='100' and WareHouseID=2")))

        ' Posted as the saves post them when automatic posting is on: on the seed's roles, with no account missing.
        Dim Post As New Classes.ClsPostingAcc
        Dim Asked = AnswerDialogs(Sub()
                                      Post.ValdationPostDoc("12", PurCode.ToString, "60", "1")
                                      Post.ValdationPostDoc("9", SaleCode.ToString, "20", "1")
                                  End Sub)
        Assert.Empty(Asked)
        Dim PurNo = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", PurCode)
        Dim SaleNo = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", SaleCode)
        Assert.Equal(60D, Posted(12, PurNo, "5101", "DebitLocal"))
        Assert.Equal(60D, Posted(12, PurNo, "1101", "CreditLocal"))
        Assert.Equal(20D, Posted(9, SaleNo, "1101", "DebitLocal"))
        Assert.Equal(20D, Posted(9, SaleNo, "4101", "CreditLocal"))
    End Sub
End Class
