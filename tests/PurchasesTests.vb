Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Purchases part (005): the screens other parts open from it (provider search, purchase
''' prices, expenses of an invoice, purchase returns and orders, the contract text). They run
''' against the SQL Server replacement (SQL_PORT, default 1433) in branch 1, year 1, user 1.
''' </summary>
Public Class PurchasesTests

    Shared Sub New()
        Dim Port As String = If(Environment.GetEnvironmentVariable("SQL_PORT"), "1433")
        Dim DbName As String = If(Environment.GetEnvironmentVariable("DB_NAME"), "InventoryAccount")
        Classes.SqlConstring = "Data Source=127.0.0.1," & Port & ";Initial Catalog=" & DbName & ";User ID=sa;Password=;"
        Classes.BranchID = "1"
        Classes.FinancialID = "1"
        Classes.UserLoginID = "1"
        Classes.currentLanguage = "ar-Sa"
    End Sub

    ''' <summary>A number no earlier run used, for the keys of the rows a test writes.</summary>
    Private Shared Function NewNo() As Integer
        Return CInt(Val(Scalar("Select isnull(Max(InvoiceCode),0) from AllInvoices"))) + 1000 + New Random().Next(1, 999)
    End Function

    ''' <summary>A control of a screen by its field name (the screens keep their controls Friend).</summary>
    Private Shared Function Ctl(Of T)(Frm As Object, Name As String) As T
        Dim P = Frm.GetType().GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        Return CType(P.GetValue(Frm), T)
    End Function

    Private Shared Sub AddDocument(Code As Integer, No As Integer, FrmValue As Integer, ItemID As String, Qty As Double, Price As Double, Optional PrCuID As Integer = 0)
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,PrCuID,DateGr,Note,NetInv) values (@p0,@p1,1,1,@p2,@p3,'2026/12/14','test',@p4)",
               Code, No, FrmValue, PrCuID, Qty * Price)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,BranchID,FinancialID) values (@p0,@p1,1,1,@p2,1,@p3,@p4,@p4,1,1)",
               Code, ItemID, Qty, Price, Qty * Price)
    End Sub

    <Fact>
    Public Sub ProviderSearchHandsBackTheChosenProvider()
        Dim Id As Integer = NewNo()
        Scalar("Insert into ProviderCustomers (ProviderCustomerID,ProviderCustomerCode,BranchID,PCName,PCNameEng,Mobile,TaxNo,FrmValueCust) values (@p0,@p0,1,@p1,@p1,'0500',N'300',1)", Id, "Provider " & Id)
        Using Frm As New Purchases.FrmSearchProviderAll
            Frm.TypeCus = 1
            Frm.Show()
            Application.DoEvents()
            Ctl(Of TextBox)(Frm, "TxtSearch").Text = "Provider " & Id
            Dim Grid = Frm.DGVINVOICE
            Assert.Equal(1, Grid.Rows.Count)
            Grid.Rows(0).Selected = True
            Frm.GetDataSelected()
            Assert.Equal(Id.ToString, Frm.CustSearchNo)
            Assert.Equal("Provider " & Id, Frm.CustSearchName)
            Assert.Equal("300", Grid.SelectedRows(0).Cells("TaxNo").Value.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub ExpensesOfAPurchaseInvoiceAreListedByItsNumber()
        Dim Code As Integer = NewNo()
        AddDocument(Code, Code + 5, 12, "EXP-" & Code, 1, 10)
        Scalar("Insert into ExpensesPurchase_Sales (InvoiceID,BranchID,FinancialID,TypeFrm,Amount,TaxAmountExp,AccIDExp) values (@p0,1,1,12,100,15,'5'),(@p0,1,1,12,40,6,'5')", Code)
        Using Frm As New Purchases.FrmExpPurchases_Sales
            Frm.InExp = (Code + 5).ToString
            Frm.Show()
            Application.DoEvents()
            Assert.Equal(2, Ctl(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count)
            Assert.Equal("161", Ctl(Of TextBox)(Frm, "TxtTotal").Text)
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseReturnOpensOnTheDocumentGiven()
        Dim Code As Integer = NewNo()
        AddDocument(Code, Code, 13, "RET-" & Code, 3, 7)
        Using Frm As New Purchases.FrmReturnPurchasesInvoices
            Frm.GetTypeAddj("RET-" & Code, Code.ToString)
            Frm.Show()
            Application.DoEvents()
            Dim Grid = Ctl(Of DataGridView)(Frm, "DGVINVOICE")
            Assert.Equal(1, Grid.Rows.Count)
            Assert.Equal("RET-" & Code, Grid.Rows(0).Cells("ItemID").Value.ToString)
            Assert.Equal("21", Ctl(Of TextBox)(Frm, "TxtTotal").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ProductionPlanBecomesAPurchaseOrder()
        Dim Plan As Integer = NewNo()
        AddDocument(Plan, Plan, 27, "PLN-" & Plan, 4, 2.5)
        Using Frm As New Purchases.FrmOrderPurchase
            Frm.GetPlan(Plan.ToString)
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnSave").PerformClick()
            Application.DoEvents()
        End Using
        Dim OrderNo = Scalar("Select OrderPurchase from AllInvoices where InvoiceCode=@p0 and FrmValue=27", Plan)
        Assert.NotEqual(0, CInt(OrderNo))
        Dim Code = Scalar("Select InvoiceCode from AllInvoices where FrmValue=11 and BranchID=1 and InvoiceID=@p0", OrderNo)
        Assert.Equal(4.0, CDbl(Scalar("Select Quantity from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "PLN-" & Plan)))
    End Sub

    <Fact>
    Public Sub PurchasePricesOfAnItemAreListed()
        Dim Code As Integer = NewNo()
        AddDocument(Code, Code, 12, "PRC-" & Code, 2, 9.5)
        Using Frm As New Purchases.FrmPricePurchaseItems
            Frm.GetItem("PRC-" & Code)
            Frm.Show()
            Application.DoEvents()
            Dim Grid = Ctl(Of DataGridView)(Frm, "DGVINVOICE")
            Assert.Equal(1, Grid.Rows.Count)
            Assert.Equal(9.5, CDbl(Grid.Rows(0).Cells("Price").Value))
        End Using
    End Sub

    <Fact>
    Public Sub ContractTextComesBackOnlyWhenEditing()
        Using Frm As New Purchases.FrmInvoiceContract With {.ContAll = "first", .TypeSave = False}
            Frm.Show()
            Ctl(Of TextBox)(Frm, "TxtContract").Text = "changed"
            Frm.Close()
            Assert.Equal("first", Frm.ContAll)
        End Using
        Using Frm As New Purchases.FrmInvoiceContract With {.ContAll = "first", .TypeSave = True}
            Frm.Show()
            Ctl(Of TextBox)(Frm, "TxtContract").Text = "changed"
            Frm.Close()
            Assert.Equal("changed", Frm.ContAll)
        End Using
    End Sub
End Class
