Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' BasicData's items tools and master data (the lists in MainData, the branches' warehouses, copying items, the items'
''' joins and imports) and the user's own password, each opened as the program opens it: MainMDI's menu handler or
''' the Items screen's button, in branch 1, year 1, user 1 of the seed.
''' </summary>
Public Class BasicDataItemsToolsTests
    Implements IClassFixture(Of FreshDatabase)

    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>Works the screen T that MainMDI's menu handler opens (its child loads as in the program).</summary>
    Private Shared Sub WithMenu(Of T As Form)(Handler As String, Work As Action(Of T))
        Work(OpenFromMenu(Of T)(Handler))
    End Sub

    ''' <summary>Works the screen T that a button's handler of the Items screen opens; both close after.</summary>
    Private Shared Sub WithItems(Of T As Form)(Handler As String, Work As Action(Of T))
        Using Items As New BasicData.FrmItems
            Items.Show()
            Application.DoEvents()
            Invoke(Items, Handler)
            Application.DoEvents()
            Using Frm As T = Application.OpenForms.OfType(Of T)().Last()
                Work(Frm)
            End Using
        End Using
    End Sub

    ''' <summary>Fills the list's fields and saves them, answering its messages; returns the messages.</summary>
    Private Shared Function SaveRow(Frm As BasicData.FrmMainDataList, Name As String) As List(Of String)
        Frm.BtnNew.PerformClick()
        Frm.TxtName.Text = Name
        Return AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
    End Function

    Private Shared Function SheetFile(Name As String, Headers As String(), ParamArray Rows()() As String) As String
        Dim Sheet As New DataTable
        For Each H In Headers
            Sheet.Columns.Add(H)
        Next
        For Each R In Rows
            Sheet.Rows.Add(R)
        Next
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Name)
        If IO.File.Exists(Path) Then IO.File.Delete(Path)
        MiniExcelLibs.MiniExcel.SaveAs(Path, Sheet)
        Return Path
    End Function

    ''' <summary>A company without a name is refused; one with a name is kept in the companies' list and shown.</summary>
    <Fact>
    Public Sub CompanyIsAddedToTheCompaniesList()
        WithMenu(Of BasicData.FrmCompany)("FrmCompany_Click", Sub(Frm)
                Assert.Equal({New Classes.ClsClasses().GetMsg("SelectNameN")}, SaveRow(Frm, ""))
                SaveRow(Frm, "Company A")
                Assert.Equal(1, CInt(Scalar("Select count(*) from MainData where MFrmValue='6' and MName=@p0", "Company A")))
                Assert.Contains(Frm.DGV.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells("MName").Value.ToString = "Company A")
        End Sub)
    End Sub

    ''' <summary>A sub group is added, renamed and deleted from the menu's Classes item.</summary>
    <Fact>
    Public Sub SubGroupIsAddedRenamedAndDeleted()
        WithMenu(Of BasicData.FrmGroupsSub)("Classes_Click", Sub(Frm)
                SaveRow(Frm, "Sub A")
                Frm.ShowRecord(Frm.DGV.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("MName").Value.ToString = "Sub A"))
                Frm.TxtName.Text = "Sub B"
                AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
                Assert.Equal("Sub B", Scalar("Select MName from MainData where MFrmValue='17'"))
                Frm.ShowRecord(Frm.DGV.Rows(0))
                AnswerDialogs(Sub() Frm.BtnDelete.PerformClick(), DialogResult.Yes)
                Assert.Equal(0, CInt(Scalar("Select count(*) from MainData where MFrmValue='17'")))
        End Sub)
    End Sub

    ''' <summary>A department of the points of sale is kept in the branch with its colour.</summary>
    <Fact>
    Public Sub PosDepartmentIsKeptInTheBranchWithItsColour()
        WithMenu(Of BasicData.FrmDepratmentsPos)("FrmDepratmentsPos_Click", Sub(Frm)
                Frm.BtnNew.PerformClick()
                Frm.TxtName.Text = "Hall"
                Frm.CmbColor.Text = "Wheat"
                AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
        End Sub)
        Assert.Equal("Wheat", Scalar("Select MNotes from MainData where MFrmValue='14' and MBranchID=1 and MName='Hall'"))
    End Sub

    ''' <summary>A table number is kept in the branch, and the tables map of the points of sale lists it.</summary>
    <Fact>
    Public Sub TableNumberIsListedOnTheTablesMap()
        WithMenu(Of BasicData.FrmSitesNo)("FrmSitesNo_Click", Sub(Frm)
                SaveRow(Frm, "12")
        End Sub)
        Assert.Contains(New PointOfSales.FrmRoomsMap().LoadTables().Rows.Cast(Of DataRow), Function(r) r("MName").ToString = "12")
    End Sub

    ''' <summary>The serial-number rows keep the operation and whether the result is the quantity.</summary>
    <Fact>
    Public Sub SerialDataRowKeepsItsOperation()
        WithItems(Of BasicData.FrmSerialData)("BtnDesginNotes_Click", Sub(Frm)
                Frm.BtnNew.PerformClick()
                Frm.TxtName.Text = "Length"
                Frm.CmbOprType.SelectedIndex = 3
                Frm.ChAddQty.Checked = True
                AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
        End Sub)
        Assert.Equal(3, CInt(Scalar("Select OprType from MainData where MFrmValue='16' and MName='Length'")))
        Assert.Equal("True", Scalar("Select ChAddQty from MainData where MFrmValue='16' and MName='Length'").ToString)
    End Sub

    ''' <summary>A warehouse ticked for the branch joins the branch's warehouses.</summary>
    <Fact>
    Public Sub WarehouseTickedJoinsTheBranch()
        Scalar("Insert into BranchsAndWarehouse (BWCode,BwCodeID,BWBrWaName,BWBrWaNameEng,BWType) values (5,5,N'مستودع 5','Store 5',1)")
        WithMenu(Of BasicData.FrmBranchWare)("FrmBranchWare_Click", Sub(Frm)
                Dim Row = Frm.DGV.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("WarehouseID").Value) = 5)
                Assert.False(CBool(Row.Cells("Linked").Value))
                Row.Cells("Linked").Value = True
                AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
        End Sub)
        Assert.Equal(2, CInt(Scalar("Select count(*) from BaracnhAndWarehouseReleted where BranchID=1 and WarehouseID in (2,5)")))
    End Sub

    ''' <summary>Copying to another branch gives an item its unit and price there and a stock row in its warehouse.</summary>
    <Fact>
    Public Sub ItemIsCopiedToTheOtherBranch()
        Scalar("Insert into BranchsAndWarehouse (BWCode,BwCodeID,BWBrWaName,BWBrWaNameEng,BWType) values (3,3,N'فرع 3','Branch 3',0),(4,4,N'مستودع 4','Store 4',1)")
        Scalar("Insert into BaracnhAndWarehouseReleted (BranchID,WarehouseID) values (3,4)")
        MakeItem("CPY1", 7.5D)
        WithMenu(Of BasicData.FrmCopyItem)("FrmCopyItem_Click", Sub(Frm)
                Frm.CmbFromBranch.SelectedValue = 1
                Frm.CmbToBranch.SelectedValue = 3
                AnswerDialogs(Sub() Frm.BtnCopy.PerformClick())
        End Sub)
        Assert.Equal(7.5D, CDec(Scalar("Select UnitSalesPrice from UnitsItems where ItemID='CPY1' and BranchID=3")))
        Assert.Equal(1, CInt(Scalar("Select count(*) from Quantity where ItemID='CPY1' and BranchID=3 and WareHouseID=4")))
    End Sub

    ''' <summary>A VAT category given to all items is written on every item with its rate.</summary>
    <Fact>
    Public Sub TaxCategoryIsGivenToEveryItem()
        MakeItem("TAX1", 10D)
        MakeItem("TAX2", 20D)
        WithItems(Of BasicData.FrmCopyTaxAllItems)("BtnVatItems_Click", Sub(Frm)
                Frm.CmbCategoriesVat.SelectedValue = "Z"
                AnswerDialogs(Sub() Frm.BtnSave.PerformClick(), DialogResult.Yes)
        End Sub)
        Assert.Equal(0, CInt(Scalar("Select count(*) from Items where TaxCode<>'Z' or StatsTax<>0 or AmountVan<>0")))
    End Sub

    ''' <summary>The ticked items are deleted, except one that has quantities.</summary>
    <Fact>
    Public Sub TickedItemsAreDeletedButNotOneWithQuantities()
        MakeItem("DEL1", 1D)
        MakeItem("DEL2", 1D)
        Scalar("Update Quantity set QuantityIn=5 where ItemID='DEL2'")
        WithItems(Of BasicData.FrmDeleteMulteItems)("BtnDeleteAll_Click", Sub(Frm)
                For Each Row As DataGridViewRow In Frm.DGV.Rows
                    If Row.Cells("ItemID").Value.ToString.StartsWith("DEL") Then Row.Cells("Delete").Value = True
                Next
                Dim Seen = AnswerDialogs(Sub() Frm.BtnDelete.PerformClick(), DialogResult.Yes)
                Assert.Contains(Seen, Function(m) m.Contains("DEL2"))
        End Sub)
        Assert.Equal(0, CInt(Scalar("Select count(*) from Items where ItemID='DEL1'")))
        Assert.Equal(1, CInt(Scalar("Select count(*) from Items where ItemID='DEL2'")))
    End Sub

    ''' <summary>Stopping all items stops every item.</summary>
    <Fact>
    Public Sub EveryItemIsStopped()
        MakeItem("STP1", 1D)
        WithItems(Of BasicData.FrmStopAllItems)("BtnStopItems_Click", Sub(Frm)
                Frm.CmbStats.SelectedIndex = 1
                AnswerDialogs(Sub() Frm.BtnSave.PerformClick(), DialogResult.Yes)
        End Sub)
        Assert.Equal(0, CInt(Scalar("Select count(*) from Items where StatsItems<>1")))
    End Sub

    ''' <summary>A component added to an item's unit is kept in ItemsJoin.</summary>
    <Fact>
    Public Sub ItemJoinIsKept()
        MakeItem("JN1", 30D)
        MakeItem("JN2", 5D)
        WithMenu(Of BasicData.FrmItemJoins)("FrmItemJoins_Click", Sub(Frm)
                Frm.CmbItem.SelectedValue = "JN1"
                Frm.CmbUnit.SelectedValue = 1
                Frm.CmbJoinItem.SelectedValue = "JN2"
                Frm.CmbJoinUnit.SelectedValue = 1
                Frm.TxtQuantity.Text = "2"
                AnswerDialogs(Sub() Frm.BtnAdd.PerformClick())
                AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
                Assert.Equal("JN2", Frm.DGV.Rows(0).Cells("ItemName").Value.ToString)
        End Sub)
        Assert.Equal(2D, CDec(Scalar("Select Quantity from ItemsJoin where JoinItem='JN1' and JoinUnitID=1 and ItemID='JN2' and UnitID=1")))
    End Sub

    ''' <summary>A supplier of the sheet becomes a supplier of the branch with its account.</summary>
    <Fact>
    Public Sub SuppliersAreImportedFromTheSheet()
        Dim Path = SheetFile("bd-providers-import.xlsx", {"AccountNo", "SupplierName", "SupplierNameEng", "Person", "Phone", "Fax", "Mobile", "Address", "Email", "TaxNo", "OpenBalance"},
                             {"2201901", "مورد مستورد", "Imported supplier", "", "", "", "0500000009", "", "", "", "0"})
        WithMenu(Of BasicData.FrmImportProvider)("FrmImportProvider_Click", Sub(Frm)
                Frm.TxtPath.Text = Path
                AnswerDialogs(Sub() Frm.ReadExcelFile())
                AnswerDialogs(Sub() Frm.BtnOkDevice.PerformClick())
        End Sub)
        Assert.Equal(1, CInt(Scalar("Select FrmValueCust from ProviderCustomers where AccID='2201901' and PCNameEng='Imported supplier' and BranchID=1")))
        Assert.Equal(1, CInt(Scalar("Select count(*) from TreeAccount where AccID='2201901'")))
    End Sub

    ''' <summary>A card of the sheet becomes a points card with its opening points; a sheet with other headers is
    ''' refused.</summary>
    <Fact>
    Public Sub PointsCardsAreImportedFromTheSheet()
        Dim Headers = {"CardNo", "CustomerName", "Mobile", "Address", "Email", "TaxNo", "OpenBalance"}
        WithMenu(Of BasicData.FrmImportCustomerPoint)("FrmImportCustPoint_Click", Sub(Frm)
                Frm.TxtPath.Text = SheetFile("bd-points-bad.xlsx", {"Card", "Name", "Mobile", "Address", "Email", "TaxNo", "Points"}, {"7701", "x", "", "", "", "", "1"})
                AnswerDialogs(Sub() Frm.ReadExcelFile())
                Assert.False(Frm.BtnOkDevice.Enabled)
                Frm.TxtPath.Text = SheetFile("bd-points-import.xlsx", Headers, {"7701", "Card customer", "0500000077", "", "", "", "40"})
                AnswerDialogs(Sub() Frm.ReadExcelFile())
                AnswerDialogs(Sub() Frm.BtnOkDevice.PerformClick())
        End Sub)
        Assert.Equal(40D, CDec(Scalar("Select PoOpenBalance from CustomersPoints where PoCustomerCardNo='7701' and PoCustomerMobile='0500000077'")))
    End Sub

    ''' <summary>The user's password changes only with the current one, and is kept as the sign-in reads it.</summary>
    <Fact>
    Public Sub OwnPasswordIsChanged()
        Try
            WithMenu(Of FilesManager.FrmChangePass)("FrmChangePass_Click", Sub(Frm)
                    Frm.TxtOldPassword.Text = "wrong"
                    Frm.TxtNewPassword.Text = "abc" : Frm.TxtConfirmPassword.Text = "abc"
                    Assert.Equal({New Classes.ClsClasses().GetMsg("PassEnterKeyN")}, AnswerDialogs(Sub() Frm.BtnSave.PerformClick()))
                    Assert.Equal("", Scalar("Select UserPassword from UsersData where UserID=1").ToString)
                    Frm.TxtOldPassword.Text = ""
                    AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
            End Sub)
            Assert.Equal(Classes.ClsEncr_Descr.Encrypt("abc"), Scalar("Select UserPassword from UsersData where UserID=1").ToString)
        Finally
            Scalar("Update UsersData set UserPassword='' where UserID=1")
        End Try
    End Sub
End Class
