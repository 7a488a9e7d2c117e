Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The BasicData part (004): search lists, countries and cities, leave screens, imports, items and
''' customers. The screens run against the SQL Server replacement (SQL_PORT, default 1433) in
''' branch 1, year 1, user 1 of the seed.
''' </summary>
Public Class BasicDataTests

    Shared Sub New()
        Dim Port As String = If(Environment.GetEnvironmentVariable("SQL_PORT"), "1433")
        Dim DbName As String = If(Environment.GetEnvironmentVariable("DB_NAME"), "InventoryAccount")
        Classes.SqlConstring = "Data Source=127.0.0.1," & Port & ";Initial Catalog=" & DbName & ";User ID=sa;Password=;"
        Classes.BranchID = "1"
        Classes.FinancialID = "1"
        Classes.UserLoginID = "1"
        Classes.currentLanguage = "ar-Sa"
    End Sub

    Private Shared Function Scalar(Sql As String, ParamArray Values() As Object) As Object
        Using Con As New SqlConnection(Classes.SqlConstring)
            Con.Open()
            Using Cmd As New SqlCommand(Sql, Con)
                For i As Integer = 0 To Values.Length - 1
                    Cmd.Parameters.AddWithValue("@p" & i, Values(i))
                Next
                Return Cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>A control of a screen by its field name (the screens keep their controls Friend).</summary>
    Private Shared Function Ctl(Of T)(Frm As Object, Name As String) As T
        Dim P = Frm.GetType().GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        Return CType(P.GetValue(Frm), T)
    End Function

    ''' <summary>
    ''' Runs a screen's step that shows message boxes (the program's notices and confirmations) and
    ''' answers each with its first button (OK, or Yes), as a user going on would.
    ''' </summary>
    Private Shared Sub AnswerMessages(Action As Action)
        Dim T As New Timer With {.Interval = 200}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not F.GetType().Name.Contains("MessageBox") Then Continue For
                                   Dim B = F.Controls.OfType(Of Button)().OrderBy(Function(x) x.TabIndex).FirstOrDefault()
                                   If B IsNot Nothing Then B.PerformClick() Else F.Close()
                               Next
                           End Sub
        T.Start()
        Try
            Action()
        Finally
            T.Stop()
        End Try
    End Sub

    ''' <summary>Runs a step that opens the dialog T, and works that dialog as a user would once it shows.</summary>
    Private Shared Sub AnswerDialog(Of T As Form)(OnDialog As Action(Of T), Action As Action)
        Dim Tm As New Timer With {.Interval = 200}
        AddHandler Tm.Tick, Sub()
                                For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If TypeOf F Is T AndAlso F.Visible Then Tm.Stop() : OnDialog(CType(F, T)) : Exit For
                                Next
                            End Sub
        Tm.Start()
        Try
            Action()
        Finally
            Tm.Stop()
        End Try
    End Sub

    ''' <summary>Calls a screen's own step by name (the steps the file dialogs lead to are Private).</summary>
    Private Shared Function Run(Frm As Object, Name As String, ParamArray Args() As Object) As Object
        Return Frm.GetType().GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(Frm, Args)
    End Function

    <Fact>
    Public Sub SearchListHandsBackTheChosenBranch()
        Using Frm As New BasicData.FrmSearchData
            Frm.Frm = "16"
            Frm.Show()
            Application.DoEvents()
            Dim Grid = Ctl(Of DataGridView)(Frm, "DGV")
            Assert.True(Grid.Rows.Count >= 1)
            Grid.CurrentCell = Grid.Rows(0).Cells(0)
            Dim Code As String = Grid.Rows(0).Cells("Code").Value.ToString
            Ctl(Of Button)(Frm, "BtnOk").PerformClick()
            Assert.Equal(Code, Frm.NOR)
            Assert.NotEqual("0", Frm.NOR)
        End Using
    End Sub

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

    <Fact>
    Public Sub CountryAddedOnItsScreenIsHandedBack()
        Using Frm As New BasicData.FrmCountries
            Frm.Show()
            Application.DoEvents()
            Ctl(Of TextBox)(Frm, "TxtNameArb").Text = "بلد اختبار"
            Ctl(Of TextBox)(Frm, "TxtNameEng").Text = "Test country"
            Ctl(Of Button)(Frm, "BtnSave").PerformClick()
            Assert.NotEqual("", Frm.COID)
            Assert.Equal("Test country", Scalar("Select CConNameEng from Country where CountryID=@p0", CInt(Frm.COID)))
        End Using
    End Sub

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
            Ctl(Of ComboBox)(Frm, "CmbEmpNo").SelectedValue = "9001"
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            Dim OrderNo As String = Ctl(Of TextBox)(Frm, "TxtOrderNo").Text
            Ctl(Of ComboBox)(Frm, "CmTypeLeave").SelectedValue = 91
            Ctl(Of TextBox)(Frm, "TxtMobile").Text = "0500000000"
            Ctl(Of Button)(Frm, "BtnSave").PerformClick()
            Assert.Equal("9001", Scalar("Select EmployeeCode from LeaveOrder where LeaveOrderNo=@p0", CInt(OrderNo)))
            Assert.Equal(91, CInt(Scalar("Select TypeLeaveID from LeaveOrder where LeaveOrderNo=@p0", CInt(OrderNo))))
        End Using
    End Sub
    <Fact>
    Public Sub ExcelImportBringsTheItemsIn()
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bd-items-import.xlsx")
        Dim Sheet As New DataTable
        For Each C In {"ItemID", "ItemName", "ItemNameEng", "PriceSales", "PriceCost", "MinPrice", "WholePrice", "Quantity", "UnitBarcode", "UnitName", "QtyFill", "GroupName"}
            Sheet.Columns.Add(C)
        Next
        Sheet.Rows.Add("IMP-1", "صنف مستورد 1", "Imported item 1", "12.5", "10", "11", "12", "4", "629000000001", "حبة", "1", "عام")
        Sheet.Rows.Add("IMP-2", "صنف مستورد 2", "Imported item 2", "20", "15", "18", "19", "0", "", "حبة", "1", "عام")
        If IO.File.Exists(Path) Then IO.File.Delete(Path)
        MiniExcelLibs.MiniExcel.SaveAs(Path, Sheet)
        Scalar("Delete from Items where ItemID in (@p0,@p1)", "IMP-1", "IMP-2")
        Using Frm As New BasicData.FrmImportItems
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Label)(Frm, "TxtPath").Text = Path
            AnswerMessages(Sub()
                               Run(Frm, "FillDataIems")
                               Run(Frm, "ReadExcelFile")
                           End Sub)
            Assert.Equal(2, Ctl(Of DataGridView)(Frm, "DataGridView1").Rows.Count)
            AnswerMessages(Sub() Ctl(Of Button)(Frm, "BtnOkDevice").PerformClick())
        End Using
        Assert.Equal("Imported item 1", Scalar("Select ItemNameEng from Items where ItemID=@p0", "IMP-1"))
        Assert.Equal(1, CInt(Scalar("Select count(*) from Items where ItemID=@p0", "IMP-2")))
    End Sub
    <Fact>
    Public Sub CustomerIsCreatedFoundEditedAndDeleted()
        Using Frm As New BasicData.FrmCustomers
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            Dim ID As String = Ctl(Of TextBox)(Frm, "TxtCustomerID").Text
            Ctl(Of TextBox)(Frm, "TxtCustomerNameArb").Text = "عميل اختبار " & ID
            Ctl(Of TextBox)(Frm, "TxtCustomerNameEng").Text = "Test customer " & ID
            If Ctl(Of TextBox)(Frm, "TxtAccountNo").Text = "" Then Ctl(Of TextBox)(Frm, "TxtAccountNo").Text = "1201" & ID.PadLeft(3, "0"c)
            Ctl(Of TextBox)(Frm, "TxtCustomerAddressArb").Text = "الرياض"
            Ctl(Of TextBox)(Frm, "TxtDist").Text = "العليا"
            Ctl(Of TextBox)(Frm, "TxtZip").Text = "12345"
            Ctl(Of TextBox)(Frm, "TxtBulidNo").Text = "1234"
            Ctl(Of TextBox)(Frm, "TxtSubNo").Text = "1234"
            Ctl(Of TextBox)(Frm, "TxtMobile").Text = "0500000001"
            AnswerMessages(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal("Test customer " & ID, Scalar("Select PCNameEng from ProviderCustomers where ProviderCustomerID=@p0", CInt(ID)))

            ' Found through the search box, then edited.
            Ctl(Of ComboBox)(Frm, "CmbSearch").SelectedIndex = 1
            Ctl(Of TextBox)(Frm, "TxtSearch").Text = "عميل اختبار " & ID
            Application.DoEvents()
            Dim List = Ctl(Of ListBox)(Frm, "LisBSearch")
            Assert.Equal(1, List.Items.Count)
            List.SelectedIndex = 0
            Assert.Equal(ID, Ctl(Of TextBox)(Frm, "TxtCustomerID").Text)
            Ctl(Of Button)(Frm, "BtnEdit").PerformClick()
            Ctl(Of TextBox)(Frm, "TxtMobile").Text = "0500000002"
            AnswerMessages(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal("0500000002", Scalar("Select Mobile from ProviderCustomers where ProviderCustomerID=@p0", CInt(ID)))

            AnswerMessages(Sub() Ctl(Of Button)(Frm, "BtnDelete").PerformClick())
            Assert.Equal(0, CInt(Scalar("Select count(*) from ProviderCustomers where ProviderCustomerID=@p0", CInt(ID))))
        End Using
    End Sub
    <Fact>
    Public Sub ItemIsCreatedFoundEditedAndDeleted()
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='2' and MDCode=@p0", 901)) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,PerNo) values (@p0,@p1,@p2,'2',1,0)", 901, "مجموعة اختبار", "Test group")
        End If
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='1' and MDCode=@p0", 902)) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,PerNo) values (@p0,@p1,@p2,'1',1,0)", 902, "حبة", "Piece")
        End If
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
            AnswerMessages(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal("Test item", Scalar("Select ItemNameEng from Items where ItemID=@p0", No))

            ' Found through the item search, then edited.
            Ctl(Of TextBox)(Frm, "TxtItemNo").Text = ""
            AnswerDialog(Of BasicData.FrmSearchItems)(Sub(S)
                                                         Ctl(Of TextBox)(S, "TxtSearch").Text = No
                                                         Run(S, "ChooseRow")
                                                     End Sub, Sub() Ctl(Of Button)(Frm, "BtnFind").PerformClick())
            Assert.Equal(No, Ctl(Of TextBox)(Frm, "TxtItemNo").Text)
            Ctl(Of Button)(Frm, "BtnEdit").PerformClick()
            Ctl(Of TextBox)(Frm, "TxtItemNameEng").Text = "Test item edited"
            AnswerMessages(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal("Test item edited", Scalar("Select ItemNameEng from Items where ItemID=@p0", No))

            AnswerMessages(Sub() Ctl(Of Button)(Frm, "BtnDelete").PerformClick())
            Assert.Equal(0, CInt(Scalar("Select count(*) from Items where ItemID=@p0", No)))
        End Using
    End Sub
    <Fact>
    Public Sub LeaveTypeIsSaved()
        Using Frm As New BasicData.FrmTypeLeave
            Frm.Show()
            Application.DoEvents()
            Ctl(Of Button)(Frm, "BtnNew").PerformClick()
            Dim ID As String = Ctl(Of TextBox)(Frm, "TxtDepNo").Text
            Ctl(Of TextBox)(Frm, "TxtNameArb").Text = "إجازة سنوية " & ID
            Ctl(Of TextBox)(Frm, "TxtNameEng").Text = "Annual leave " & ID
            AnswerMessages(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal("Annual leave " & ID, Scalar("Select LeaveTypeNameEn from LeaveType where LeaveTypeID=@p0", CInt(ID)))
        End Using
    End Sub

    <Fact>
    Public Sub GroupOrderIsSavedForTheBranch()
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='2' and MDCode=@p0", 903)) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,PerNo,MNotes) values (@p0,@p1,@p2,'2',1,0,'')", 903, "مجموعة ترتيب", "Order group")
        End If
        Using Frm As New BasicData.FrmGroupOrder
            Frm.Show()
            Application.DoEvents()
            Dim Grid = Ctl(Of DataGridView)(Frm, "DGVINVOICE")
            Dim Row = Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("MDCode").Value.ToString = "903")
            Row.Cells("OrderG").Value = 3
            AnswerMessages(Sub() Ctl(Of Button)(Frm, "BtnSave").PerformClick())
        End Using
        Assert.Equal(3, CInt(Scalar("Select GroupIndex from GroupOrder where BranchID=1 and MDCodeGroup=@p0", 903)))
    End Sub

    <Fact>
    Public Sub StoredDescriptionIsAddedAndChosen()
        Using Frm As New BasicData.FrmDetailsDocments
            Frm.Frm = "GD"
            Frm.Show()
            Application.DoEvents()
            Dim Text As String = "Rent of " & DateTime.Now.ToString("HHmmssfff")
            Ctl(Of TextBox)(Frm, "TxtDes").Text = Text
            Ctl(Of Button)(Frm, "BtnAdd").PerformClick()
            Dim List = Ctl(Of ListBox)(Frm, "LstDes")
            List.SelectedItem = Text
            Run(Frm, "LstDes_DoubleClick", Frm, EventArgs.Empty)
            Assert.Equal(Text, Frm.Des)
        End Using
    End Sub
    <Fact>
    Public Sub ExcelImportBringsTheCustomersIn()
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "bd-customers-import.xlsx")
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
            AnswerMessages(Sub()
                               Run(Frm, "FillDataCustomer")
                               Run(Frm, "ReadExcelFile")
                           End Sub)
            Assert.Equal(1, Ctl(Of DataGridView)(Frm, "DataGridView1").Rows.Count)
            AnswerMessages(Sub() Ctl(Of Button)(Frm, "BtnOkDevice").PerformClick())
        End Using
        Assert.Equal("Imported customer", Scalar("Select PCNameEng from ProviderCustomers where AccID=@p0", Acc))
    End Sub
    <Fact>
    Public Sub ItemSearchAddsTheChosenRowsWithTheirQuantity()
        If CInt(Scalar("Select count(*) from Items where ItemID=@p0", "SRCH-1")) = 0 Then
            Scalar("Insert into Items (ItemID,ItemName,ItemNameEng,TypeItems) values (@p0,@p1,@p2,0)", "SRCH-1", "صنف بحث", "Search item")
            Scalar("Insert into UnitsItems (ItemID,UnitID,Qty,BranchID,UnitDefaut) values (@p0,1,1,1,'True')", "SRCH-1")
            Scalar("Insert into Quantity (WareHouseID,ItemID,BranchID,QuantityAv,BatchNo) values (2,@p0,1,5,'')", "SRCH-1")
        End If
        Using Frm As New BasicData.FrmSearchItemsAll
            Frm.GETITEMSNO("", "SRCH-1")
            Frm.Show()
            Application.DoEvents()
            Dim Grid = Ctl(Of DataGridView)(Frm, "DGV")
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
End Class
