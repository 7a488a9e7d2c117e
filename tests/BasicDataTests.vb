Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The BasicData part: search lists, countries and cities, leave screens, imports, items and
''' customers. The screens run against the SQL Server replacement (SQL_PORT, default 1433) in
''' branch 1, year 1, user 1 of the seed.
''' </summary>
Public Class BasicDataTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' Runs once, before the first test of the class touches any member, so every test below works
    ''' as the signed-in user without signing in again.
    ''' </summary>
    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>A control of a screen by its field name (the screens keep their controls Friend).</summary>
    Private Shared Function Ctl(Of T)(Frm As Object, Name As String) As T
        ' VB implements a WithEvents control field as a property over a hidden backing field, so
        ' the lookup is by property. NonPublic is needed because Friend members count as
        ' non-public to reflection. A name with no such property leaves P as Nothing, and the next
        ' line then throws NullReferenceException rather than a clear test failure.
        Dim P = Frm.GetType().GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        ' CType fails with InvalidCastException when the control is of another type than T, for
        ' example asking for a TextBox where the screen holds a Label.
        Return CType(P.GetValue(Frm), T)
    End Function

    ''' <summary>Runs a step that opens the dialog T, and works that dialog as a user would once it shows.</summary>
    Private Shared Sub AnswerDialog(Of T As Form)(OnDialog As Action(Of T), Action As Action)
        ' The timer ticks on the UI thread. A modal dialog runs its own message loop, so the ticks
        ' still arrive while Action is blocked inside ShowDialog. That is how the handler reaches
        ' a dialog that Action itself opened.
        Dim Tm As New Timer With {.Interval = 200}
        AddHandler Tm.Tick, Sub()
                                For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    ' The list is copied before the loop, because OnDialog may
                                    ' close or open forms and change OpenForms. The timer is
                                    ' stopped before OnDialog so that a tick cannot fire again
                                    ' inside a modal loop the handler opens, which would handle
                                    ' the same dialog twice.
                                    If TypeOf F Is T AndAlso F.Visible Then Tm.Stop() : OnDialog(CType(F, T)) : Exit For
                                Next
                            End Sub
        Tm.Start()
        Try
            Action()
        Finally
            ' In Finally, so a dialog that never showed, or an Action that threw, does not leave
            ' the timer ticking into later tests.
            Tm.Stop()
        End Try
    End Sub

    ''' <summary>Calls a screen's own step by name (the steps the file dialogs lead to are Private).</summary>
    Private Shared Function Run(Frm As Object, Name As String, ParamArray Args() As Object) As Object
        ' GetMethod throws AmbiguousMatchException when the name is overloaded, and returns
        ' Nothing (so NullReferenceException here) when no such method exists. An exception raised
        ' inside the called method surfaces wrapped in TargetInvocationException.
        Return Frm.GetType().GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(Frm, Args)
    End Function

    ''' <summary>
    ''' OK on the search list hands the code of the current row back through NOR.
    ''' </summary>
    <Fact>
    Public Sub SearchListHandsBackTheChosenBranch()
        Using Frm As New BasicData.FrmSearchData
            ' Set before Show, because the first Show raises Load, which is where a screen fills
            ' its grid.
            Frm.Frm = "16"
            Frm.Show()
            Application.DoEvents()
            Dim Grid = Ctl(Of DataGridView)(Frm, "DGV")
            Assert.True(Grid.Rows.Count >= 1)
            ' Makes the first row current before OK is clicked; that row's Code is the value the
            ' test then expects back in NOR.
            Grid.CurrentCell = Grid.Rows(0).Cells(0)
            Dim Code As String = Grid.Rows(0).Cells("Code").Value.ToString
            Ctl(Of Button)(Frm, "BtnOk").PerformClick()
            Assert.Equal(Code, Frm.NOR)
            Assert.NotEqual("0", Frm.NOR)
        End Using
    End Sub

    ''' <summary>
    ''' Leaving the list with Exit instead of OK leaves NOR at "0".
    ''' </summary>
    <Fact>
    Public Sub SearchListClosedWithoutChoiceGivesZero()
        Using Frm As New BasicData.FrmSearchData
            Frm.Frm = "16"
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnExit").PerformClick()
            Assert.Equal("0", Frm.NOR)
        End Using
    End Sub

    ''' <summary>
    ''' Saving a country hands its new id back through COID.
    ''' </summary>
    <Fact>
    Public Sub CountryAddedOnItsScreenIsHandedBack()
        Using Frm As New BasicData.FrmCountries
            Frm.Show()
            Application.DoEvents()
            Ctl(Of TextBox)(Frm, "TxtNameArb").Text = "بلد اختبار"
            Ctl(Of TextBox)(Frm, "TxtNameEng").Text = "Test country"
            Ctl(Of Button)(Frm, "BtnSave").PerformClick()
            ' Checked first so that CInt on the next line fails as an assertion, not as a
            ' conversion error on an empty string.
            Assert.NotEqual("", Frm.COID)
            Assert.Equal("Test country", Scalar("Select CConNameEng from Country where CountryID=@p0", CInt(Frm.COID)))
        End Using
    End Sub

    ''' <summary>
    ''' A city is saved under whatever country the combo holds when the screen opens.
    ''' </summary>
    <Fact>
    Public Sub CityAddedUnderTheChosenCountry()
        Using Frm As New BasicData.FrmCitys
            Frm.Show()
            Application.DoEvents()
            Assert.NotNull(Ctl(Of ComboBox)(Frm, "CmbCountry").SelectedValue)
            Ctl(Of TextBox)(Frm, "TxtNameEng").Text = "Test city"
            Ctl(Of Button)(Frm, "BtnSave").PerformClick()
            Assert.NotEqual("", Frm.CIID)
            Assert.Equal(CInt(Ctl(Of ComboBox)(Frm, "CmbCountry").SelectedValue), CInt(Scalar("Select CountryID from Cities where CityID=@p0", CInt(Frm.CIID))))
        End Using
    End Sub
    ''' <summary>
    ''' Seeds employee 9001 and leave type 91 only when missing. All tests of the class share one
    ''' FreshDatabase fixture, so a plain insert could hit an existing key.
    ''' </summary>
    <Fact>
    Public Sub LeaveOrderIsSavedForTheEmployee()
        If CInt(Scalar("Select count(*) from EmployeesDetails where EmployeeCode=@p0", "9001")) = 0 Then
            Scalar("Insert into EmployeesDetails (EmployeeCode,EmployeeNameA,EmployeeNameE,Status,BranchID) values (@p0,@p1,@p2,1,1)", "9001", "موظف اختبار", "Test employee")
        End If
        If CInt(Scalar("Select count(*) from LeaveType where LeaveTypeID=@p0", 91)) = 0 Then
            Scalar("Insert into LeaveType (LeaveTypeID,LeaveTypeNameAr,LeaveTypeNameEn,ChLeaveYear,ChLeavePayroall) values (@p0,@p1,@p2,0,0)", 91, "إجازة اختبار", "Test leave")
        End If
        Using Frm As New BasicData.FrmLeaveOrder
            Frm.Show()
            Application.DoEvents()
            ' The employee is chosen before New.
            Ctl(Of ComboBox)(Frm, "CmbEmpNo").SelectedValue = "9001"
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            ' The order number is taken from the screen right after New and later looked up with
            ' CInt, so it must be numeric.
            Dim OrderNo As String = Ctl(Of TextBox)(Frm, "TxtOrderNo").Text
            Ctl(Of ComboBox)(Frm, "CmTypeLeave").SelectedValue = 91
            Ctl(Of TextBox)(Frm, "TxtMobile").Text = "0500000000"
            Ctl(Of Button)(Frm, "BtnSave").PerformClick()
            Assert.Equal("9001", Scalar("Select EmployeeCode from LeaveOrder where LeaveOrderNo=@p0", CInt(OrderNo)))
            Assert.Equal(91, CInt(Scalar("Select TypeLeaveID from LeaveOrder where LeaveOrderNo=@p0", CInt(OrderNo))))
        End Using
    End Sub
    ''' <summary>
    ''' Builds a two-row items sheet with MiniExcel and imports it. The second row has a quantity of
    ''' 0 and no barcode, yet must still come in.
    ''' </summary>
    <Fact>
    Public Sub ExcelImportBringsTheItemsIn()
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bd-items-import.xlsx")
        Dim Sheet As New DataTable
        For Each C In {"ItemID", "ItemName", "ItemNameEng", "PriceSales", "PriceCost", "MinPrice", "WholePrice", "Quantity", "UnitBarcode", "UnitName", "QtyFill", "GroupName"}
            Sheet.Columns.Add(C)
        Next
        Sheet.Rows.Add("IMP-1", "صنف مستورد 1", "Imported item 1", "12.5", "10", "11", "12", "4", "629000000001", "حبة", "1", "عام")
        Sheet.Rows.Add("IMP-2", "صنف مستورد 2", "Imported item 2", "20", "15", "18", "19", "0", "", "حبة", "1", "عام")
        ' MiniExcel is handed a path with no file on it, so any sheet left by an earlier run is
        ' deleted first.
        If IO.File.Exists(Path) Then IO.File.Delete(Path)
        MiniExcelLibs.MiniExcel.SaveAs(Path, Sheet)
        ' Removes any earlier import of the same two ids, so the asserts see rows written by this
        ' import.
        Scalar("Delete from Items where ItemID in (@p0,@p1)", "IMP-1", "IMP-2")
        Using Frm As New BasicData.FrmImportItems
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Label)(Frm, "TxtPath").Text = Path
            ' Both private steps run inside one AnswerDialogs, so any message either raises is
            ' answered instead of blocking the test.
            AnswerDialogs(Sub()
                               Run(Frm, "FillDataIems")
                               Run(Frm, "ReadExcelFile")
                           End Sub)
            ' Two grid rows, one for each sheet row, show the file was read before anything is
            ' saved.
            Assert.Equal(2, Ctl(Of DataGridView)(Frm, "DataGridView1").Rows.Count)
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnOkDevice").PerformClick())
        End Using
        Assert.Equal("Imported item 1", Scalar("Select ItemNameEng from Items where ItemID=@p0", "IMP-1"))
        Assert.Equal(1, CInt(Scalar("Select count(*) from Items where ItemID=@p0", "IMP-2")))
    End Sub
    ''' <summary>
    ''' A customer goes through its whole life on one screen: new, found by name, edited, found
    ''' again and deleted.
    ''' </summary>
    <Fact>
    Public Sub CustomerIsCreatedFoundEditedAndDeleted()
        Using Frm As New BasicData.FrmCustomers
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            ' The id is read right after New. It keys every later lookup and makes the name
            ' unique, so a search finds exactly this customer.
            Dim ID As String = Ctl(Of TextBox)(Frm, "TxtCustomerID").Text
            Ctl(Of TextBox)(Frm, "TxtCustomerNameArb").Text = "عميل اختبار " & ID
            Ctl(Of TextBox)(Frm, "TxtCustomerNameEng").Text = "Test customer " & ID
            ' Only when the screen proposes no account. PadLeft pads but never trims: ID "7" gives
            ' "1201007", while ID "1234" gives "12011234".
            If Ctl(Of TextBox)(Frm, "TxtAccountNo").Text = "" Then Ctl(Of TextBox)(Frm, "TxtAccountNo").Text = "1201" & ID.PadLeft(3, "0"c)
            Ctl(Of TextBox)(Frm, "TxtCustomerAddressArb").Text = "الرياض"
            Ctl(Of TextBox)(Frm, "TxtDist").Text = "العليا"
            Ctl(Of TextBox)(Frm, "TxtZip").Text = "12345"
            Ctl(Of TextBox)(Frm, "TxtBulidNo").Text = "1234"
            Ctl(Of TextBox)(Frm, "TxtSubNo").Text = "1234"
            Ctl(Of TextBox)(Frm, "TxtMobile").Text = "0500000001"
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal("Test customer " & ID, Scalar("Select PCNameEng from ProviderCustomers where ProviderCustomerID=@p0", CInt(ID)))

            ' Found through the search box, then edited.
            Ctl(Of ComboBox)(Frm, "CmbSearch").SelectedIndex = 1
            Ctl(Of TextBox)(Frm, "TxtSearch").Text = "عميل اختبار " & ID
            ' Lets the list that the search box fills be drawn before it is read.
            Application.DoEvents()
            Dim List = Ctl(Of ListBox)(Frm, "LisBSearch")
            Assert.Equal(1, List.Items.Count)
            List.SelectedIndex = 0
            Assert.Equal(ID, Ctl(Of TextBox)(Frm, "TxtCustomerID").Text)
            Ctl(Of Button)(Frm, "BtnEdit").PerformClick()
            Ctl(Of TextBox)(Frm, "TxtMobile").Text = "0500000002"
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal("0500000002", Scalar("Select Mobile from ProviderCustomers where ProviderCustomerID=@p0", CInt(ID)))

            ' Chosen again in the list (saving refreshes it), then deleted.
            Ctl(Of TextBox)(Frm, "TxtSearch").Text = ""
            Ctl(Of TextBox)(Frm, "TxtSearch").Text = "عميل اختبار " & ID
            ' List still refers to the same ListBox control, so no new lookup is needed.
            List.SelectedIndex = 0
            Assert.Equal(ID, Ctl(Of TextBox)(Frm, "TxtCustomerID").Text)
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnDelete").PerformClick(), DialogResult.Yes)
            Assert.Equal(0, CInt(Scalar("Select count(*) from ProviderCustomers where ProviderCustomerID=@p0", CInt(ID))))
        End Using
    End Sub
    ''' <summary>A customer shown on its card shows the debit limit and period of its account.</summary>
    <Fact>
    Public Sub CustomerShowsTheDebitLimitAndPeriodOfItsAccount()
        ' Puts known limits on account 110301. The test relies on the seed's customer 1 being tied
        ' to that account.
        Scalar("Update TreeAccount set MaxBalance=500, AccPeriod=30 where AccID='110301'")
        Using Frm As New BasicData.FrmCustomers
            Frm.Show()
            Application.DoEvents()
            Frm.ShowBranches("1")
            ' Both labels are compared as one array, so a failure shows the two values side by
            ' side.
            Assert.Equal({"500", "30"}, {Ctl(Of Label)(Frm, "LblMaxDebit").Text, Ctl(Of Label)(Frm, "lblDayNo").Text})
        End Using
    End Sub
    ''' <summary>
    ''' An item goes through its whole life on FrmItems: new, found through the search dialog,
    ''' edited and deleted. Group 901 and unit 902 are seeded only when missing.
    ''' </summary>
    <Fact>
    Public Sub ItemIsCreatedFoundEditedAndDeleted()
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='2' and MDCode=@p0", 901)) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,PerNo) values (@p0,@p1,@p2,'2',1,0)", 901, "مجموعة اختبار", "Test group")
        End If
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='1' and MDCode=@p0", 902)) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,PerNo) values (@p0,@p1,@p2,'1',1,0)", 902, "حبة", "Piece")
        End If
        ' The number comes from the clock, so reruns don't collide. For example, 14:05:09.123
        ' gives "T140509123".
        Dim No As String = "T" & DateTime.Now.ToString("HHmmssfff")
        Using Frm As New BasicData.FrmItems
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            Ctl(Of TextBox)(Frm, "TxtItemNo").Text = No
            Ctl(Of TextBox)(Frm, "TxtItemNameArb").Text = "صنف اختبار"
            Ctl(Of TextBox)(Frm, "TxtItemNameEng").Text = "Test item"
            Ctl(Of ComboBox)(Frm, "CmbGruopName").SelectedValue = 901
            Ctl(Of ComboBox)(Frm, "CmbUnitName").SelectedValue = 902
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal("Test item", Scalar("Select ItemNameEng from Items where ItemID=@p0", No))

            ' Found through the item search, then edited.
            Ctl(Of TextBox)(Frm, "TxtItemNo").Text = ""
            ' BtnFind opens FrmSearchItems. Once it shows, the handler types the number and runs
            ' ChooseRow, which hands the row back to FrmItems.
            AnswerDialog(Of BasicData.FrmSearchItems)(Sub(S)
                                                         Ctl(Of TextBox)(S, "TxtSearch").Text = No
                                                         Run(S, "ChooseRow")
                                                     End Sub, Sub() Ctl(Of Button)(Frm, "BtnFind").PerformClick())
            Assert.Equal(No, Ctl(Of TextBox)(Frm, "TxtItemNo").Text)
            Ctl(Of Button)(Frm, "BtnEdit").PerformClick()
            Ctl(Of TextBox)(Frm, "TxtItemNameEng").Text = "Test item edited"
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal("Test item edited", Scalar("Select ItemNameEng from Items where ItemID=@p0", No))
            ' The item found keeps its group and unit through the edit.
            Assert.Equal({901, 902}, {CInt(Scalar("Select MDCodeGroup from Items where ItemID=@p0", No)), CInt(Scalar("Select MDCodeUnit from Items where ItemID=@p0", No))})

            ' The confirmation is answered Yes. Without that answer the delete would not go ahead,
            ' and the count assert would fail.
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnDelete").PerformClick(), DialogResult.Yes)
            Assert.Equal(0, CInt(Scalar("Select count(*) from Items where ItemID=@p0", No)))
        End Using
    End Sub
    ''' <summary>
    ''' A new leave type is saved under the number that New puts in TxtDepNo.
    ''' </summary>
    <Fact>
    Public Sub LeaveTypeIsSaved()
        Using Frm As New BasicData.FrmTypeLeave
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            Dim ID As String = Ctl(Of TextBox)(Frm, "TxtDepNo").Text
            Ctl(Of TextBox)(Frm, "TxtNameArb").Text = "إجازة سنوية " & ID
            Ctl(Of TextBox)(Frm, "TxtNameEng").Text = "Annual leave " & ID
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal("Annual leave " & ID, Scalar("Select LeaveTypeNameEn from LeaveType where LeaveTypeID=@p0", CInt(ID)))
        End Using
    End Sub

    ''' <summary>
    ''' Setting a group's OrderG cell and saving writes that position into GroupOrder for branch 1.
    ''' Group 903 is seeded with an empty MNotes.
    ''' </summary>
    <Fact>
    Public Sub GroupOrderIsSavedForTheBranch()
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='2' and MDCode=@p0", 903)) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,PerNo,MNotes) values (@p0,@p1,@p2,'2',1,0,'')", 903, "مجموعة ترتيب", "Order group")
        End If
        Using Frm As New BasicData.FrmGroupOrder
            Frm.Show()
            Application.DoEvents()
            Dim Grid = Ctl(Of DataGridView)(Frm, "DGVINVOICE")
            ' First throws when group 903 is not in the grid, which fails the test before anything
            ' is saved.
            Dim Row = Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("MDCode").Value.ToString = "903")
            Row.Cells("OrderG").Value = 3
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
        End Using
        Assert.Equal(3, CInt(Scalar("Select GroupIndex from GroupOrder where BranchID=1 and MDCodeGroup=@p0", 903)))
    End Sub

    ''' <summary>
    ''' A description added to the stored list is handed back through Des when it is double-clicked.
    ''' </summary>
    <Fact>
    Public Sub StoredDescriptionIsAddedAndChosen()
        Using Frm As New BasicData.FrmDetailsDocments
            Frm.Frm = "GD"
            Frm.Show()
            Application.DoEvents()
            ' The clock makes the text unique, so SelectedItem matches only this entry and not one
            ' added by an earlier run.
            Dim Text As String = "Rent of " & DateTime.Now.ToString("HHmmssfff")
            Ctl(Of TextBox)(Frm, "TxtDes").Text = Text
            Ctl(Of Button)(Frm, "BtnAdd").PerformClick()
            Dim List = Ctl(Of ListBox)(Frm, "LstDes")
            List.SelectedItem = Text
            ' The double-click handler is private, so it is called by name with a sender and
            ' EventArgs.Empty, the two arguments of an event handler.
            Run(Frm, "LstDes_DoubleClick", Frm, EventArgs.Empty)
            Assert.Equal(Text, Frm.Des)
        End Using
    End Sub
    ''' <summary>
    ''' Imports one customer from a sheet and finds it in ProviderCustomers by its account number.
    ''' </summary>
    <Fact>
    Public Sub ExcelImportBringsTheCustomersIn()
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bd-customers-import.xlsx")
        ' For example, 14:05:09 gives the account "1209140509".
        Dim Acc As String = "1209" & DateTime.Now.ToString("HHmmss")
        Dim Sheet As New DataTable
        For Each C In {"AccountNo", "CustomerName", "CustomerNameEng", "Person", "Phone", "Fax", "Mobile", "Address", "Email", "TaxNo", "OpenBalance"}
            Sheet.Columns.Add(C)
        Next
        Sheet.Rows.Add(Acc, "عميل مستورد", "Imported customer", "", "", "", "0500000003", "جدة", "", "", "0")
        If IO.File.Exists(Path) Then IO.File.Delete(Path)
        MiniExcelLibs.MiniExcel.SaveAs(Path, Sheet)
        Using Frm As New BasicData.FrmImportCustomer
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Label)(Frm, "TxtPath").Text = Path
            AnswerDialogs(Sub()
                               Run(Frm, "FillDataCustomer")
                               Run(Frm, "ReadExcelFile")
                           End Sub)
            Assert.Contains(Ctl(Of DataGridView)(Frm, "DataGridView1").Rows.Cast(Of DataGridViewRow), Function(r) r.Cells("AccID").Value.ToString = Acc)
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnOkDevice").PerformClick())
        End Using
        Assert.Equal("Imported customer", Scalar("Select PCNameEng from ProviderCustomers where AccID=@p0", Acc))
    End Sub
    ''' <summary>
    ''' Rows chosen in the all-items search are added to the table TbI("T") with the warehouse they
    ''' come from and the quantity typed. Item SRCH-1 is seeded with 5 in warehouse 2.
    ''' </summary>
    <Fact>
    Public Sub ItemSearchAddsTheChosenRowsWithTheirQuantity()
        If CInt(Scalar("Select count(*) from Items where ItemID=@p0", "SRCH-1")) = 0 Then
            Scalar("Insert into Items (ItemID,ItemName,ItemNameEng,TypeItems) values (@p0,@p1,@p2,0)", "SRCH-1", "صنف بحث", "Search item")
            Scalar("Insert into UnitsItems (ItemID,UnitID,Qty,BranchID,UnitDefaut) values (@p0,1,1,1,'True')", "SRCH-1")
            Scalar("Insert into Quantity (WareHouseID,ItemID,BranchID,QuantityAv,BatchNo) values (2,@p0,1,5,'')", "SRCH-1")
        End If
        Using Frm As New BasicData.FrmSearchItemsAll
            ' Called before Show, with an empty first argument, so the grid opens on SRCH-1 alone.
            Frm.GETITEMSNO("", "SRCH-1")
            Frm.Show()
            Application.DoEvents()
            Dim Grid = Ctl(Of DataGridView)(Frm, "DGV")
            ' Exactly one row, so the selection below can only pick SRCH-1.
            Assert.Equal(1, Grid.Rows.Count)
            Grid.Rows(0).Selected = True
            Ctl(Of TextBox)(Frm, "TxtQty").Text = "3"
            Frm.BInAddOnly.PerformClick()
            Dim T = Frm.TbI.Tables("T")
            Assert.Equal(1, T.Rows.Count)
            Assert.Equal("SRCH-1", T.Rows(0)("ItemIDI").ToString)
            Assert.Equal("2", T.Rows(0)("WarehouseIDI").ToString)
            Assert.Equal(3, CInt(T.Rows(0)("QtyI")))
        End Using
    End Sub
    ''' <summary>
    ''' A production cost is saved under the number that New proposes, with the account typed into
    ''' the first row of its grid.
    ''' </summary>
    <Fact>
    Public Sub ProductionCostIsSavedWithItsAccount()
        Using Frm As New BasicData.FrmCostProduction
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            Dim CostValue As String = Ctl(Of TextBox)(Frm, "TxtCostValue").Text
            Ctl(Of TextBox)(Frm, "TxtUnitArb").Text = "تكلفة كهرباء " & CostValue
            Ctl(Of TextBox)(Frm, "TxtUnitEng").Text = "Power cost " & CostValue
            Ctl(Of DataGridView)(Frm, "DataGridView2").Rows(0).Cells("AccountID").Value = "5101"
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            ' CostValue is used as the key, so it must be numeric.
            Assert.Equal("5101", Scalar("Select AccID from CostProduction where CostValue=@p0", CInt(CostValue)))
            Assert.Equal("Power cost " & CostValue, Scalar("Select CostNameEng from CostProduction where CostValue=@p0", CInt(CostValue)))
        End Using
    End Sub
    ''' <summary>
    ''' A holiday from the 10th to the 12th counts 3 days, both ends included, and is saved with
    ''' that count.
    ''' </summary>
    <Fact>
    Public Sub HolidayIsSavedWithItsDayCount()
        ' Years 2100 to 2899. For example, Ticks Mod 800 = 37 gives 2137-03-10. This stays clear
        ' of the fixed 2950 and 2960 holidays of other tests, and makes overlaps between reruns
        ' unlikely.
        Dim Start As New Date(2100 + CInt(DateTime.Now.Ticks Mod 800), 3, 10)
        Using Frm As New BasicData.FrmLeaveYear
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            Ctl(Of TextBox)(Frm, "TxtNameComp").Text = "Test holiday"
            Ctl(Of DateTimePicker)(Frm, "DtStartDate").Text = Start.ToString("yyyy/MM/dd")
            Ctl(Of DateTimePicker)(Frm, "DTEndDate").Text = Start.AddDays(2).ToString("yyyy/MM/dd")
            ' The day count is shown on the screen before saving: 10, 11 and 12 make 3.
            Assert.Equal("3", Ctl(Of TextBox)(Frm, "TxtNoL").Text)
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
        End Using
        ' Holidays are looked up by the start date written as text in the same yyyy/MM/dd form.
        Assert.Equal(3, CInt(Scalar("Select NoOfDays from Holidays where StartDate=@p0", Start.ToString("yyyy/MM/dd"))))
    End Sub
    ''' <summary>Undo after editing a holiday shows the saved holiday again.</summary>
    <Fact>
    Public Sub UndoShowsTheSavedHolidayAgain()
        Scalar("Insert into Holidays (StartDate,EndDate,NoOfDays,LeName) values ('2960/05/01','2960/05/02',2,'Saved holiday')")
        Dim ID As Integer = CInt(Scalar("Select ID from Holidays where LeName='Saved holiday'"))
        Using Frm As New BasicData.FrmLeaveYear
            Frm.Show()
            Application.DoEvents()
            Dim Grid = Ctl(Of DataGridView)(Frm, "DataGridView1")
            ' The saved row is made current and then shown, so Edit and Undo work on the saved
            ' holiday.
            Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow).First(Function(R) CInt(R.Cells("ID").Value) = ID).Cells("ID")
            Frm.ShowConData(ID.ToString)
            Ctl(Of Button)(Frm, "BtnEdit").PerformClick()
            Ctl(Of TextBox)(Frm, "TxtNameComp").Text = "Discarded name"
            Ctl(Of Button)(Frm, "BtnUndo").PerformClick()
            Assert.Equal("Saved holiday", Ctl(Of TextBox)(Frm, "TxtNameComp").Text)
        End Using
    End Sub
    ''' <summary>
    ''' Imports one employee from a sheet and finds them by code.
    ''' </summary>
    <Fact>
    Public Sub ExcelImportBringsTheEmployeesIn()
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bd-employees-import.xlsx")
        ' For example, "E140509123" gives the account "2201140509", since Substring(1, 6) takes
        ' the HHmmss digits.
        Dim Code As String = "E" & DateTime.Now.ToString("HHmmssfff")
        Dim Sheet As New DataTable
        For Each C In {"EmployeeCode", "AccountNo", "EmployeeNameA", "EmployeeNameE", "DateBirth", "Address", "Phone", "Mobile", "Email", "PassportNo", "ResidenceNo", "Salary"}
            Sheet.Columns.Add(C)
        Next
        Sheet.Rows.Add(Code, "2201" & Code.Substring(1, 6), "موظف مستورد", "Imported employee", "1990/01/15", "الرياض", "", "0500000004", "", "", "", "5000")
        If IO.File.Exists(Path) Then IO.File.Delete(Path)
        MiniExcelLibs.MiniExcel.SaveAs(Path, Sheet)
        Using Frm As New BasicData.FrmImportEmployees
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Label)(Frm, "TxtPath").Text = Path
            AnswerDialogs(Sub()
                               Run(Frm, "FillDatamployees")
                               Run(Frm, "ReadExcelFile")
                           End Sub)
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnOkDevice").PerformClick())
        End Using
        Assert.Equal("Imported employee", Scalar("Select EmployeeNameE from EmployeesDetails where EmployeeCode=@p0", Code))
    End Sub
    <Fact>
    Public Sub ItemNumberAlreadyTakenIsRefused()
        If CInt(Scalar("Select count(*) from Items where ItemID=@p0", "DUP-1")) = 0 Then
            Scalar("Insert into Items (ItemID,ItemName,ItemNameEng) values (@p0,@p1,@p2)", "DUP-1", "صنف قائم", "Existing item")
        End If
        Using Frm As New BasicData.FrmItems
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            Ctl(Of TextBox)(Frm, "TxtItemNo").Text = "DUP-1"
            Ctl(Of TextBox)(Frm, "TxtItemNameArb").Text = "صنف مكرر"
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.True(Ctl(Of Button)(Frm, "BtnSave").Enabled)
        End Using
        Assert.Equal(1, CInt(Scalar("Select count(*) from Items where ItemID=@p0", "DUP-1")))
        Assert.Equal("صنف قائم", Scalar("Select ItemName from Items where ItemID=@p0", "DUP-1"))
    End Sub
    <Fact>
    Public Sub ItemIsSavedWithItsUnitPriceAndOpeningStock()
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='1' and MDCode=@p0", 902)) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,PerNo) values (@p0,@p1,@p2,'1',1,0)", 902, "حبة", "Piece")
        End If
        ' The colour and size lists start with "none" (code 0), which a new item takes.
        For Each Kind In {"18", "19"}
            If CInt(Scalar("Select count(*) from MainData where MFrmValue=@p0 and MDCode=0", Kind)) = 0 Then
                Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,PerNo) values (0,N'بدون','None',@p0,1,0)", Kind)
            End If
        Next
        Dim No As String = "U" & DateTime.Now.ToString("HHmmssfff")
        Using Frm As New BasicData.FrmItems
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            Ctl(Of TextBox)(Frm, "TxtItemNo").Text = No
            Ctl(Of TextBox)(Frm, "TxtItemNameArb").Text = "صنف بوحدة"
            Ctl(Of ComboBox)(Frm, "CmbUnitName").SelectedValue = 902
            Ctl(Of ComboBox)(Frm, "CmbUnitItems").SelectedValue = 902
            Ctl(Of TextBox)(Frm, "TxtFillQty").Text = "1"
            Ctl(Of TextBox)(Frm, "TxtUPrice").Text = "12.5"
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnAddUnit").PerformClick())
            Ctl(Of TabControl)(Frm, "TabControl1").SelectedIndex = 1
            Application.DoEvents()
            Dim Ware = Ctl(Of ComboBox)(Frm, "CmbWarehouseNAme")
            Assert.True(Ware.Items.Count > 0)
            Ware.SelectedIndex = 0
            Dim WareID As Integer = CInt(Ware.SelectedValue)
            Ctl(Of TextBox)(Frm, "TxtQtyOpen").Text = "5"
            Ctl(Of TextBox)(Frm, "TxtQtyAv").Text = "5"
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnAddWare").PerformClick())
            Assert.Equal(1, Ctl(Of DataGridView)(Frm, "DataGridView1").Rows.Count)
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal(12.5, CDbl(Scalar("Select UnitSalesPrice from UnitsItems where ItemID=@p0 and UnitID=902 and BranchID=1 and UnitSalesPrice>0", No)))
            Assert.Equal(5, CDbl(Scalar("Select QuantityIn from Quantity where ItemID=@p0 and BranchID=1 and WareHouseID=@p1", No, WareID)))
        End Using
    End Sub
    ''' <summary>Clicks the Print button of the report window that the screen opened (the Crystal stand-in's viewer), which
    ''' writes the report into a fresh print folder; the text of the one file printed there.</summary>
    Private Shared Function PrintOpenReport(Folder As String) As String
        ' A fresh folder each time, so the single file found afterwards is this print and no
        ' earlier one.
        Dim Prints = IO.Path.Combine(IO.Path.GetTempPath(), Folder)
        If IO.Directory.Exists(Prints) Then IO.Directory.Delete(Prints, True)
        Environment.SetEnvironmentVariable("CRYSTAL_PRINT_DIR", Prints)
        ' Last picks the report window opened most recently, the one the screen's Print just
        ' opened.
        Dim Report = Application.OpenForms.OfType(Of Reports.FrmMainReport)().Last()
        Try
            ' A breadth-first walk of every control under the report. Children are appended while
            ' the index moves forward, so the loop ends once i catches up with the grown list.
            Dim Controls As New List(Of Control) From {Report}
            For i = 0 To Integer.MaxValue
                If i >= Controls.Count Then Exit For
                Controls.AddRange(Controls(i).Controls.Cast(Of Control))
            Next
            ' First throws when no tool strip holds a "Print" item.
            Controls.OfType(Of ToolStrip).SelectMany(Function(T) T.Items.Cast(Of ToolStripItem)).First(Function(I) I.Text = "Print").PerformClick()
        Finally
            ' Closed in Finally, so a failed search does not leave the report window open for
            ' later tests.
            Report.Close()
        End Try
        ' Single throws unless the print wrote exactly one file into the folder.
        Return IO.File.ReadAllText(IO.Directory.GetFiles(Prints).Single())
    End Function

    ''' <summary>
    ''' Record counts match the tables, and their print names the data set and the items label.
    ''' </summary>
    <Fact>
    Public Sub RecordCountsShowTheCountsAndPrintThem()
        MakeItem("CNT1", 5)
        ' Two log rows for CNT1, one with NameButton 0 and one with 1. Only the NameButton 0 rows
        ' feed AddRow1.
        Scalar("Insert into AllTransUser (TypeForm,NameButton,BranchID,No) Values (5,0,1,'CNT1'),(5,1,1,'CNT1')")
        Using Frm As New BasicData.FrmCountAllData
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnDetails").PerformClick()
            Dim Items = Ctl(Of DataGridView)(Frm, "D2").Rows.Cast(Of DataGridViewRow).Single(Function(R) R.Cells("Frm").Value.ToString = "IT")
            ' Compared with live counts, not fixed numbers, because other tests of the class add
            ' items to the shared database.
            Assert.Equal(CInt(Scalar("Select count(*) from Items")), CInt(Items.Cells("CountRow1").Value))
            Assert.Equal(CInt(Scalar("Select count(*) from AllTransUser where TypeForm=5 and NameButton=0")), CInt(Items.Cells("AddRow1").Value))
            Ctl(Of Button)(Frm, "BtnPrint").PerformClick()
            Application.DoEvents()
            Dim Printed = PrintOpenReport("CountAllDataPrints")
            Assert.Contains("CountsData", Printed)
            Assert.Contains(Classes.ClsClasses.GetMsg("ItemsRecord"), Printed)
        End Using
    End Sub

    ''' <summary>
    ''' An employee with 30 leave days a year and a done leave of 5 days shows 30 days due, 5 used
    ''' and 25 left, with the period ending at 2026-01-01.
    ''' </summary>
    <Fact>
    Public Sub LeaveSummaryShowsTheLeaveOfAPeriodAndPrintsIt()
        Scalar("Delete from EmployeesDetails where EmployeeCode='9301'")
        Scalar("Insert into EmployeesDetails (EmployeeCode,EmployeeNameA,EmployeeNameE,Status,BranchID,HireDate) values ('9301',N'موظف الإجازات','Leave employee',1,1,'2025/01/01')")
        Scalar("Insert into Contracts (ContractID,EmployeeCode,ContractStart,NoOfVacationDay) values (9301,'9301','2025/01/01',30)")
        Scalar("Insert into LeaveOrder (LeaveOrderNo,EmployeeCode,TypeLeaveID,LeaveStart,LeaveDone,CountDayLeave) values (9301,'9301',0,'2025/06/01',1,5)")
        Using Frm As New BasicData.FrmReportLeaveSum
            Frm.Show()
            Application.DoEvents()
            ' The period ends after the June 2025 leave, so that leave falls inside it.
            Ctl(Of DateTimePicker)(Frm, "DTTo").Value = New Date(2026, 1, 1)
            Ctl(Of Button)(Frm, "BtnDetails").PerformClick()
            Dim Row = Ctl(Of DataGridView)(Frm, "DataGridView2").Rows.Cast(Of DataGridViewRow).Single(Function(R) R.Cells("EmployeeCode1").Value.ToString = "9301")
            Assert.Equal(30.0, CDbl(Row.Cells("LeaveEmp").Value))
            Assert.Equal(5.0, CDbl(Row.Cells("LeaveUsed").Value))
            ' 30 due minus 5 used.
            Assert.Equal(25.0, CDbl(Row.Cells("RemainLeave").Value))
            Ctl(Of Button)(Frm, "BtnPrint").PerformClick()
            Application.DoEvents()
            Dim Printed = PrintOpenReport("LeaveSumPrints")
            Assert.Contains("ViewLeave1", Printed)
            Assert.Contains("موظف الإجازات", Printed)
        End Using
    End Sub

    ''' <summary>A user without the delete permission who saves a new cost type still cannot delete.</summary>
    <Fact>
    Public Sub CostTypeSavedWithoutDeletePermissionKeepsDeleteOff()
        ' Switches permission 439 off. The earlier string is kept so that Finally can put it back.
        Dim Before = SetPermission(439, "0"c)
        ' Clears the table, so the name NoDelete matches one row only.
        Scalar("Delete from CostProduction")
        Try
            Using Frm As New BasicData.FrmCostProduction
                Frm.Show()
                Application.DoEvents()
                Ctl(Of Button)(Frm, "BtnNew").PerformClick()
                Ctl(Of TextBox)(Frm, "TxtUnitArb").Text = "NoDelete"
                Ctl(Of DataGridView)(Frm, "DataGridView2").Rows(0).Cells("AccountID").Value = "5101"
                AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
                Assert.Equal("5101", Scalar("Select AccID from CostProduction where CostName='NoDelete'"))
                Assert.False(Ctl(Of Button)(Frm, "BtnDelete").Enabled)
            End Using
        Finally
            Scalar("Update UserDataPermission set PermssisonString=@p0 where UserID=1 and BranchID=1", Before)
        End Try
    End Sub

    ''' <summary>A new customer given a number already taken in the branch is refused.</summary>
    <Fact>
    Public Sub NewCustomerWithATakenNumberIsRefused()
        ' The highest code already used in branch 1 is given to the new customer on purpose.
        Dim Code = Scalar("Select Max(ProviderCustomerCode) from ProviderCustomers where FrmValueCust=0 and BranchID=1")
        Using Frm As New BasicData.FrmCustomers
            Frm.Show()
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            For Each F In "TxtCustomerNo,TxtCustomerNameArb,TxtCustomerNameEng,TxtCustomerAddressArb,TxtDist,TxtZip,TxtBulidNo,TxtSubNo".Split(","c)
                ' TxtCustomerNo gets the taken code, TxtZip gets "12345", and every other field
                ' gets "1234".
                Ctl(Of TextBox)(Frm, F).Text = If(F = "TxtCustomerNo", Code.ToString, If(F = "TxtZip", "12345", "1234"))
            Next
            AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
        End Using
        ' Still exactly one customer with that code, so the second one was not saved.
        Assert.Equal(1, CInt(Scalar("Select count(*) from ProviderCustomers where FrmValueCust=0 and BranchID=1 and ProviderCustomerCode=@p0", Code)))
    End Sub

    ''' <summary>An employee imported with a salary of 2500.75 gets a contract of 2500.75.</summary>
    <Fact>
    Public Sub ImportedEmployeeKeepsTheSalaryFraction()
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bd-salary.xlsx"), Sheet As New DataTable
        For Each C In "EmployeeCode,AccountNo,EmployeeNameA,EmployeeNameE,DateBirth,Address,Phone,Mobile,Email,PassportNo,ResidenceNo,Salary".Split(","c)
            Sheet.Columns.Add(C)
        Next
        Sheet.Rows.Add("9401", "2201940", "Salaried", "Salaried", "", "", "", "", "", "", "", "2500.75")
        ' overwriteFile replaces any sheet left by an earlier run, instead of deleting it first.
        MiniExcelLibs.MiniExcel.SaveAs(Path, Sheet, overwriteFile:=True)
        Using Frm As New BasicData.FrmImportEmployees
            Frm.Show()
            Ctl(Of Label)(Frm, "TxtPath").Text = Path
            ' Reading and saving run inside one AnswerDialogs, so every message of the three steps
            ' is answered.
            AnswerDialogs(Sub()
                              Run(Frm, "FillDatamployees") : Run(Frm, "ReadExcelFile")
                              Ctl(Of Button)(Frm, "BtnOkDevice").PerformClick()
                          End Sub)
        End Using
        ' 2500.75 must come back exactly; a salary rounded to a whole number would fail here.
        Assert.Equal(2500.75, CDbl(Scalar("Select BasicSalary from Contracts where EmployeeCode='9401'")))
    End Sub

    ''' <summary>A new holiday whose range encloses a saved one (starts before it, ends after it), or that ends before it
    ''' starts (no days), is refused.</summary>
    <Fact>
    Public Sub HolidayEnclosingAnotherOrEndingBeforeItStartsIsRefused()
        ' Clears every 2950 holiday, so "Inner" is the only one the new ranges are checked
        ' against.
        Scalar("Delete from Holidays where StartDate like '2950/%'")
        Scalar("Insert into Holidays (StartDate,EndDate,NoOfDays,LeName) values ('2950/03/10','2950/03/12',3,'Inner')")
        ' Outer runs from 03/09 to 03/13 and so encloses Inner (03/10 to 03/12). Backwards ends on
        ' 04/10, two days before it starts on 04/12.
        For Each Holiday In {({"Outer", "2950/03/09", "2950/03/13"}), ({"Backwards", "2950/04/12", "2950/04/10"})}
            Using Frm As New BasicData.FrmLeaveYear
                Frm.Show()
                Application.DoEvents()
                Ctl(Of Button)(Frm, "BtnNew").PerformClick()
                Ctl(Of TextBox)(Frm, "TxtNameComp").Text = Holiday(0)
                Ctl(Of DateTimePicker)(Frm, "DtStartDate").Text = Holiday(1)
                Ctl(Of DateTimePicker)(Frm, "DTEndDate").Text = Holiday(2)
                ' Each refusal raises exactly one message.
                Assert.Single(AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick()))
            End Using
            ' Nothing was saved under the refused name.
            Assert.Equal(0, CInt(Scalar("Select count(*) from Holidays where LeName=@p0", Holiday(0))))
        Next
    End Sub

    ''' <summary>A user who may not mark leave done (HR permission 256) views a done order, then saves a new one:
    ''' the new order is not done.</summary>
    <Fact>
    Public Sub NewLeaveOrderOfAUserWhoMayNotMarkDoneIsNotDone()
        Scalar("Delete from EmployeesDetails where EmployeeCode='9311'")
        Scalar("Insert into EmployeesDetails (EmployeeCode,EmployeeNameA,EmployeeNameE,Status,BranchID) values ('9311',N'موظف','Done check',1,1)")
        Scalar("Delete from LeaveType where LeaveTypeID=92")
        Scalar("Insert into LeaveType (LeaveTypeID,LeaveTypeNameAr,LeaveTypeNameEn,ChLeaveYear,ChLeavePayroall) values (92,N'إجازة','Check leave',0,0)")
        Scalar("Delete from LeaveOrder where EmployeeCode='9311'")
        ' An existing order marked done (LeaveDone 1). It is shown first, so that its done mark is
        ' on the screen when New is clicked.
        Scalar("Insert into LeaveOrder (LeaveOrderNo,EmployeeCode,TypeLeaveID,LeaveOrderDate,LeaveStart,LeaveEnd,ReDate,LeaveDone,RetLeaveDone,CountDayLeave,TypePaymentID,DateAddPayment) values (9311,'9311',92,'2026/01/10','2026/01/10','2026/01/11','2026/01/12',1,0,2,0,'2026/01/01')")
        Dim Before = Scalar("Select PermssisonString from UserDataPermissionHR where UserID=1 and BranchID=1").ToString
        ' Index 255 is the 256th character of the string, the HR permission 256 being taken away.
        ' A string shorter than 256 characters would throw here.
        Dim Chars = Before.ToCharArray() : Chars(255) = "0"c
        Scalar("Update UserDataPermissionHR set PermssisonString=@p0 where UserID=1 and BranchID=1", New String(Chars))
        Try
            Using Frm As New BasicData.FrmLeaveOrder
                ' Set before Show, so the screen opens on the done order.
                Frm.LeaveID = "9311"
                ' Opening the done order must raise no message at all.
                Assert.Empty(AnswerDialogs(Sub() Frm.Show()))
                Application.DoEvents()
                Assert.True(Ctl(Of CheckBox)(Frm, "ChkLeave").Checked)
                Ctl(Of Button)(Frm, "BtnNew").PerformClick()
                Dim OrderNo As String = Ctl(Of TextBox)(Frm, "TxtOrderNo").Text
                Ctl(Of ComboBox)(Frm, "CmTypeLeave").SelectedValue = 92
                AnswerDialogs(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
                ' The new order must not carry over the done mark of the order viewed before it.
                Assert.False(CBool(Scalar("Select LeaveDone from LeaveOrder where LeaveOrderNo=@p0 and EmployeeCode='9311'", CInt(OrderNo))))
            End Using
        Finally
            ' Restores the user's HR permission string even when an assert above failed.
            Scalar("Update UserDataPermissionHR set PermssisonString=@p0 where UserID=1 and BranchID=1", Before)
        End Try
    End Sub

End Class
