Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The first customer and the first supplier made by hand on the seed alone: the seed's cash customer and
''' cash supplier give the customers' card and the suppliers' card the parent account under which a new one takes the
''' next sub-account, and the seed's posting roles post a credit sale to the new customer and a credit purchase from
''' the new supplier on their accounts.
''' </summary>
Public Class FirstCustomerSupplierTests
    Implements IClassFixture(Of FreshDatabase)

    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>Posts the document of that type and code as its save does when automatic posting is on: no account
    ''' may be asked for.</summary>
    Private Shared Sub Post(Type As Integer, Code As Object)
        Assert.Empty(AnswerDialogs(Sub() Call New Classes.ClsPostingAcc().ValdationPostDoc(Type.ToString, Code.ToString, CStr(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Code)), "1")))
    End Sub

    ''' <summary>Sums the lines of one account in the entry of the document of that code.</summary>
    Private Shared Function Posted(Code As Object, AccID As String, Side As String) As Decimal
        Return CDec(Scalar("Select isnull(sum(" & Side & "),0) from MoveGaidDetails d join AllInvoices a on a.InvoiceID=d.DocNo and a.FrmValue=d.GaneralType where a.InvoiceCode=@p0 and d.AccID=@p1", Code, AccID))
    End Function

    <Fact>
    Public Sub NewCustomerTakesTheNextAccountUnderTheSeedsCustomerAndACreditSalePostsOnIt()
        Dim Frm = OpenFromMenu(Of BasicData.FrmCustomers)("FrmCustomer_Click")
        AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
        Assert.Equal("110302", Find(Of TextBox)(Frm, "TxtAccountNo").Text)
        Dim ID = CInt(Find(Of TextBox)(Frm, "TxtCustomerID").Text)
        Find(Of TextBox)(Frm, "TxtCustomerNameArb").Text = "علي"
        Find(Of TextBox)(Frm, "TxtCustomerNameEng").Text = "Ali"
        Find(Of TextBox)(Frm, "TxtCustomerAddressArb").Text = "الرياض"
        Find(Of TextBox)(Frm, "TxtDist").Text = "العليا"
        Find(Of TextBox)(Frm, "TxtZip").Text = "12345"
        Find(Of TextBox)(Frm, "TxtBulidNo").Text = "1234"
        Find(Of TextBox)(Frm, "TxtSubNo").Text = "1234"
        Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick())
        Assert.True("110302" = CStr(Scalar("Select AccID from ProviderCustomers where ProviderCustomerID=@p0 and FrmValueCust=0", ID)), String.Join(" | ", Saved))
        Assert.Equal("1103", Scalar("Select MainAccountNo from TreeAccount where AccID='110302'"))

        ' A credit sale of 3 at 10 to Ali: Dr his account 30 / Cr sales 30.
        MakeItem("FC-1", 10D)
        Using Sale As New PointOfSales.FrmSalesInvoices
            AnswerDialogs(Sub() Sale.Show())
            AnswerDialogs(Sub() Find(Of Button)(Sale, "BtnNew").PerformClick())
            Find(Of ComboBox)(Sale, "CmbTypeInvoice").SelectedIndex = 1
            Find(Of ComboBox)(Sale, "CmbNameCustomers").SelectedValue = ID
            AnswerDialogs(Sub() Invoke(Sale, "CmbNameCustomers_Leave"))
            Find(Of ComboBox)(Sale, "CmbItemNo").Text = "FC-1"
            AnswerDialogs(Sub() Invoke(Sale, "CmbItemNo_Leave"))
            Find(Of TextBox)(Sale, "TxtQty").Text = "3"
            AnswerDialogs(Sub() Find(Of Button)(Sale, "BtnAddItem").PerformClick())
            AnswerDialogs(Sub() Find(Of Button)(Sale, "BtnSave").PerformClick(), DialogResult.Yes)
        End Using
        Dim Code = Scalar("Select InvoiceCode from AllInvoices where FrmValue=9 and PrCuID=@p0", ID)
        Post(9, Code)
        Assert.Equal(30D, Posted(Code, "110302", "DebitLocal"))
        Assert.Equal(30D, Posted(Code, "4101", "CreditLocal"))
    End Sub

    <Fact>
    Public Sub NewSupplierOnTheCardTakesTheNextAccountAndACreditPurchasePostsOnIt()
        Dim Frm = OpenFromMenu(Of Purchases.FrmProviders)("FrmProvider_Click")
        Assert.Equal(1, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
        AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
        Assert.Equal("210202", Find(Of TextBox)(Frm, "TxtAccountNo").Text)
        Find(Of TextBox)(Frm, "TxtNameArb").Text = "مورد أ"
        Find(Of TextBox)(Frm, "TxtNameEng").Text = "Supplier A"
        Find(Of TextBox)(Frm, "TxtTaxNo").Text = "300000000000003"
        Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick())
        Dim ID = Scalar("Select ProviderCustomerID from ProviderCustomers where FrmValueCust=1 and BranchID=1 and AccID='210202'")
        Assert.True(ID IsNot Nothing, String.Join(" | ", Saved))
        Assert.Equal("Supplier A", Scalar("Select AccNameEng from TreeAccount where AccID='210202' and MainAccountNo='2102'"))
        Assert.Equal(2, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)

        ' A credit purchase of 10 at 6 from it: Dr purchases 60 / Cr its account 60.
        MakeItem("FS-1", 10D)
        Using Pur As New Purchases.FrmPurchaseInvoices
            AnswerDialogs(Sub() Pur.Show(), DialogResult.Yes)
            AnswerDialogs(Sub() Find(Of Button)(Pur, "BtnNew").PerformClick(), DialogResult.Yes)
            Find(Of ComboBox)(Pur, "CmbTypeInvoice").SelectedIndex = 1
            Find(Of ComboBox)(Pur, "CmbNameProvider").SelectedValue = ID
            AnswerDialogs(Sub()
                              Find(Of ComboBox)(Pur, "CmbItemNo").Text = "FS-1"
                              Invoke(Pur, "CmbItemNo_Leave")
                              Find(Of TextBox)(Pur, "TxtQty").Text = "10"
                              Find(Of TextBox)(Pur, "TxtPrice").Text = "6"
                              Find(Of Button)(Pur, "BtnAddItem").PerformClick()
                          End Sub, DialogResult.Yes)
            AnswerDialogs(Sub() Find(Of Button)(Pur, "BtnSave").PerformClick(), DialogResult.Yes)
        End Using
        Dim Code = Scalar("Select InvoiceCode from AllInvoices where FrmValue=12 and PrCuID=@p0", ID)
        Post(12, Code)
        Assert.Equal(60D, Posted(Code, "5101", "DebitLocal"))
        Assert.Equal(60D, Posted(Code, "210202", "CreditLocal"))
    End Sub
End Class
