' Loads, shows and browses stored order documents, and sets up the lookup lists, permissions and
' input rules on the form around them. The navigation buttons move the selection in LisNo, and
' GetInvoiceShow copies the selected code into TxtID. LoadDispayInvoices then reads the header row
' from AllInvoices and fills TbD, which is bound to DGVINVOICE, through FillGridAdju. SumUnitItems
' totals the grid's quantities per unit and names each unit from Tb2, so FillGridUnit must have
' filled Tb2 first. Fields such as FYear, ProTax, CustOffer and the PasswordChar masks carry state
' between these routines and the event handlers.
Imports System.Data.SqlClient
Partial Public Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the salesman, cost center, car, carrier and payment policy lists. Each query selects a
    ''' code column followed by an Arabic and an English display column and hands it to
    ''' Clsmain.filldataset with "2", and each combo's SelectedValue is then set to 0.
    ''' </summary>
    Public Sub FillComboBoxes()
        '=========Salesman
        Dim SalesManName As New DataSet
        Dim SqlQuery As String = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where  BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, SalesManName, SqlQuery, "2")
        CmbNameSalesman.SelectedValue = 0
        '=========CostCenter
        Dim CatTbCostCenter As New DataSet
        ' Keeps only entries of this branch whose code does not appear as the PerNo of another
        ' entry with the same MFrmValue, so entries that others point to are left out.
        Dim SqlQuery3 As String = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & BranchID & " )"
        Clsmain.filldataset(CmbCostCenter, CatTbCostCenter, SqlQuery3, "2")
        CmbCostCenter.SelectedValue = 0
        'Car
        Dim CarTB As New DataSet
        Dim sqlCar As String
        ' Both display columns hold the same text, made from type and plate, e.g. TypeCar "Van"
        ' and PlantNo "123" give "Van | 123".
        sqlCar = "SELECT NoID,TypeCar + ' | ' + PlantNo as MA,TypeCar + ' | ' + PlantNo as ME FROM CarsData"
        Clsmain.filldataset(CmbCarName, CarTB, sqlCar, "2")
        CmbCarName.SelectedValue = 0
        '====================Carrirgood====================
        Dim CatTbCarGoods As New DataSet
        Dim SqlQuery4 As String = "SELECT CaNo,CaNameArb,CaNameEng FROM CarrierGood Where CaFrmValue=1"
        Clsmain.filldataset(CmbCarrirGoods, CatTbCarGoods, SqlQuery4, "2")
        CmbCarrirGoods.SelectedValue = 0
        '========================PaymentPolicy ================
        Dim CatTbPolicy As New DataSet
        ' The pay count is cast to text and appended, e.g. PolicyPayCountNo 3 gives "<name> ( 3 )
        ' Pay" in either language.
        Dim SqlQuery8 As String = "SELECT PolicyNo,PolicyNameArb + ' ( ' + CAST(PolicyPayCountNo as varchar(10)) + ' ) Pay'  As PA,PolicyNameEng + ' ( ' + CAST(PolicyPayCountNo as varchar(10)) + ' ) Pay'  As PE FROM PaymentPolicy"
        Clsmain.filldataset(CmbPolicy, CatTbPolicy, SqlQuery8, "2")
        CmbPolicy.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Loads the unit names (MainData rows with MFrmValue 1) into Tb2, which SumUnitItems searches;
    ''' Tb2 is cleared first so a reload does not duplicate rows.
    ''' </summary>
    Private Sub FillGridUnit()
        Try
            Ad2 = New SqlDataAdapter("Select MDCode,MName,MNameEng from MainData where MFrmValue= 1", SqlConstring)
            cmd2 = New SqlCommandBuilder(Ad2)
            Tb2.Clear()
            Ad2.Fill(Tb2)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Groups the grid's quantities by UnitID, skipping the new-row placeholder, and writes one
    ''' line per unit to LblQtyUnit. Val turns a blank cell into 0, so rows without a unit fall
    ''' under key 0. E.g. rows (unit 3, qty 2), (unit 3, qty 1.5) and (unit 7, qty 4) give "3.5
    ''' &lt;name of 3&gt;" and "4 &lt;name of 7&gt;" on separate lines.
    ''' </summary>
    Public Sub SumUnitItems()
        Try
            Dim UnitList As String = ""
            Dim LanguageNameCol As String


            ' Any language other than "en-Us" uses the Arabic name column.
            If ModPointOfSales.currentLanguage = "en-Us" Then
                LanguageNameCol = "MNameEng"
            Else
                LanguageNameCol = "MName"
            End If
            Dim QtySummary As New Dictionary(Of Integer, Decimal)


            For i As Integer = 0 To DGVINVOICE.Rows.Count - 1
                If Not DGVINVOICE.Rows(i).IsNewRow Then
                    Dim itemUnit As Integer = Val(DGVINVOICE.Rows(i).Cells("UnitID").Value)
                    Dim itemQty As Decimal = Val(DGVINVOICE.Rows(i).Cells("Quantity").Value)


                    If QtySummary.ContainsKey(itemUnit) Then
                        QtySummary(itemUnit) += itemQty
                    Else
                        QtySummary.Add(itemUnit, itemQty)
                    End If
                End If
            Next


            For Each unit As Integer In QtySummary.Keys
                Dim unitName As String = ""


                If Tb2.Rows.Count > 0 Then
                    ' Compute returns DBNull when no row has this MDCode, and its ToString is an
                    ' empty string, so the line then shows the quantity with no name.
                    unitName = Tb2.Compute("Min(" & LanguageNameCol & ")", "MDCode='" & unit & "'").ToString()
                End If


                ' Math.Round uses round-half-to-even on the Decimal, e.g. 2.345 becomes 2.34 and
                ' 2.355 becomes 2.36.
                Dim unitText As String = Math.Round(QtySummary(unit), 2) & " " & unitName


                If UnitList = "" Then
                    UnitList = unitText
                Else
                    UnitList &= vbCrLf & unitText
                End If
            Next


            LblQtyUnit.Text = UnitList


        Catch ex As Exception
        End Try
    End Sub
    '========================================================================================
    '='==================================================  Flip 
    Sub flipflop()
        ' Mirrors the layout horizontally. Each control moves to parentWidth − (left + width),
        ' e.g. left 20 and width 100 in a 500-wide parent gives a new left of 380. The mirror
        ' reaches children of TabPages one level below the form, children of Panels on those
        ' pages, and children of Panels placed directly on the form. Running it twice restores the
        ' original positions if no width has changed.
        For Each ctltab As Control In Me.Controls
            Dim objtab As Control = ctltab
            objtab = Nothing
            For Each ctlPage As Control In ctltab.Controls
                If TypeOf ctlPage Is TabPage Then
                    For Each objText As Control In ctlPage.Controls
                        Dim obj As Control = objText
                        obj.Location = New Point(Val(ctlPage.Width - (objText.Left + objText.Width)), objText.Top)
                        obj = Nothing
                        If TypeOf objText Is Panel Then
                            For Each SubObjText As Control In objText.Controls
                                Dim SubObj As Control = SubObjText
                                SubObj.Location = New Point(Val(objText.Width - (SubObjText.Left + SubObjText.Width)), SubObjText.Top)
                                SubObj = Nothing
                            Next
                        End If

                    Next
                End If
            Next
            If TypeOf ctltab Is Panel Then
                For Each objText As Control In ctltab.Controls
                    Dim obj As Control = objText
                    obj.Location = New Point(Val(ctltab.Width - (objText.Left + objText.Width)), objText.Top)
                    obj = Nothing
                Next
            End If
        Next
    End Sub
    '========================================================================================Document Order=====================
    Private Sub FrmPreparationOrder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Asks for confirmation only while BtnSave is enabled. Any answer but Yes cancels the
            ' close.
            If BtnSave.Enabled = True Then
                If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), System.Windows.Forms.MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
                Else
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' Opens the item form for the current row's ItemID only when BtnSave is disabled and
        ' permission 22 is granted.
        If BtnSave.Enabled = False Then
            If ClsPer.HasPermission(ModPointOfSales.PermissionString, 22) = True Then
                Dim _items As BasicData.FrmItems
                _items = New BasicData.FrmItems
                _items.MdiParent = Me.MdiParent
                _items.GetItemNo(DGVINVOICE.CurrentRow.Cells("ItemID").Value)
                _items.Show()
            End If
        End If
    End Sub

    Private Sub DGVINVOICE_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            ' Once PriceType has masked TxtPrice, the Price and NetDetails cells show one asterisk
            ' per character of their text, e.g. "12.50" becomes "*****". Only the displayed value
            ' changes, not the bound data.
            If TxtPrice.PasswordChar = "*" Then
                If DGVINVOICE.Columns(e.ColumnIndex).Name.Equals("Price") Or DGVINVOICE.Columns(e.ColumnIndex).Name.Equals("NetDetails") Then
                    If Not e.Value Is Nothing Then
                        e.Value = New String("*"c, e.Value.ToString().Length)
                    End If
                End If
            End If
            ' Colours the S column cell of the row being formatted on every formatting pass.
            DGVINVOICE.Item(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
            DGVINVOICE.Item(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.ForeColor = Color.White
        Catch ex As Exception

        End Try
    End Sub
    Sub PriceType()
        ' For price types 1 and 2, users without permission 344 get the four amount boxes masked.
        ' If the permission is granted, nothing is changed, so a mask set earlier stays. Any other
        ' price type removes the masks.
        If CmbPrice.SelectedIndex = 2 Or CmbPrice.SelectedIndex = 1 Then
            If ClsPer.HasPermission(ModPointOfSales.PermissionString, 344) = True Then
            Else
                TxtPrice.PasswordChar = "*"
                TxtTotals.PasswordChar = "*"
                TxtNet.PasswordChar = "*"
                TxtNetItems.PasswordChar = "*"
            End If
        Else
            TxtPrice.PasswordChar = ""
            TxtTotals.PasswordChar = ""
            TxtNet.PasswordChar = ""
            TxtNetItems.PasswordChar = ""
        End If
    End Sub
    ''' <summary>
    ''' The order matters. RecordCount may set FYear, and ArchiveFiles reads FYear right after, so
    ''' swapping them would lock the buttons one record late.
    ''' </summary>
    Sub GetInvoiceShow()
        Try
            TxtID.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            ArchiveFiles()
        Catch ex As Exception

        End Try
    End Sub
    Sub ArchiveFiles()
        ' Only disables buttons. When FYear is False, the buttons keep whatever state they already
        ' had.
        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub
    '============MyPermission============================

    Private Sub SetThisFormPermissions()
        ' Each toolbar button follows its own permission number directly.
        BtnNew.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 805)
        BtnEdit.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 806)
        BtnDelete.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 807)
        BtnPrint.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 808)
        BtnTransfer.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 171)
        BtnFind.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 801)

        ' TxtNetItems is editable only with permission 608.
        If ClsPer.HasPermission(ModPointOfSales.PermissionString, 608) = True Then
            TxtNetItems.ReadOnly = False
        Else
            TxtNetItems.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' Stores both arguments in ItemDocRNo and DocNoR for use elsewhere on the form and does
    ''' nothing else.
    ''' </summary>
    Function GetTypeAddj(ByVal ItemDocNo As String, ByVal DocNo As String)
        ItemDocRNo = ItemDocNo
        DocNoR = DocNo
    End Function
    ''' <summary>
    ''' Reads the header whose InvoiceCode equals TxtID, limited to the current branch, financial
    ''' period and FrmValue 38. If no row matches, the header fields keep their old values, but the
    ''' grid, totals and unit summary are still reloaded from TbD. Any error is shown in a message
    ''' box.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try
            Dim InvoiceNoStr As String = ""
            Using Con As New SqlConnection(SqlConstring)
                Con.Open()
                Dim cmd As New SqlCommand
                cmd.Connection = Con
                cmd.CommandText = "Select * from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=38 and InvoiceCode=@InvoiceCode"
                cmd.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                Dim myReader As SqlDataReader = cmd.ExecuteReader()
                If myReader.Read = True Then
                    TxtID.Text = myReader("InvoiceCode").ToString
                    TxtInvoiceNo.Text = myReader("InvoiceID").ToString
                    DTInvoice.Text = myReader("DateGr").ToString
                    TxtNote.Text = myReader("Note").ToString
                    TxtTime.Text = myReader("TimeIN").ToString
                    ' The text value is converted implicitly to the integer index.
                    CmbPrice.SelectedIndex = myReader("PriceID").ToString
                    CmbTypeInvoice.SelectedIndex = myReader("PayType").ToString
                    CmbNameCustomers.SelectedValue = myReader("PrCuID").ToString
                    ' With a customer account (PrCuID not 0), the details come from ClsCust. With
                    ' PrCuID 0, they come from the columns stored on the invoice row itself.
                    If myReader("PrCuID").ToString <> 0 Then
                        ClsCust.GetAccountsTree(myReader("PrCuID").ToString, "0", BranchID)
                        ProTax = ClsCust.CustomerTypeTax
                        CustOffer = ClsCust.CustomerSpOffersID
                        CmbNameCustomers.Text = ClsCust.CustomerName
                        LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
                        TxtPerCu.Text = ClsCust.CustomerPerDis
                        TxtMobielNo.Text = ClsCust.CustomerMobileNo
                        TxtAddress.Text = ClsCust.CustomerAddress
                        TxtTaxNo.Text = ClsCust.CustomerTaxNo
                        TxtEmailCus.Text = ClsCust.CustomerEmail
                        TxtIdNo.Text = ClsCust.CustomerIdnNo
                        TxtCardNo.Text = ClsCust.CustomerBarcodeNo
                        TxtBulidNo.Text = ClsCust.CustomerBulidNo
                        TxtSubNo.Text = ClsCust.CustomerExtraNo
                        TxtDist.Text = ClsCust.CustomerDistrict
                        TxtZip.Text = ClsCust.CustomerZip
                        TxtCountryID.Text = ClsCust.CustomerCountryID
                        TxtCityID.Text = ClsCust.CustomerCityID
                        TxtTypeIdnitityNo.Text = ClsCust.CustomerTypeIdNo
                        ' The balance label's colour follows the Boolean returned by
                        ' Clsmain.GetBalanceAcc for the customer's account.
                        If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, ModPointOfSales.PermissionStringAcc) = True Then
                            LblCustomerBalance.ForeColor = Color.White
                        Else
                            LblCustomerBalance.ForeColor = Color.Navy
                        End If
                    Else
                        CmbNameCustomers.Text = myReader("CustomerName").ToString
                        TxtMobielNo.Text = myReader("MobileCustomer").ToString
                        TxtAddress.Text = myReader("AddressCustomer").ToString
                        TxtTaxNo.Text = myReader("PCTaxNo").ToString
                        TxtEmailCus.Text = myReader("EmailCustomer").ToString
                        TxtIdNo.Text = myReader("IdentNoCustomer").ToString
                        TxtCardNo.Text = myReader("CardNoCustomer").ToString
                        TxtBulidNo.Text = myReader("PCBulidNo").ToString
                        TxtSubNo.Text = myReader("PCExtraNo").ToString
                        TxtDist.Text = myReader("PCIDistrict").ToString
                        TxtZip.Text = myReader("Zip").ToString
                        ' A null or zero country or city is shown as "0".
                        If IsDBNull(myReader("CountryID")) = True OrElse Val(myReader("CountryID").ToString) = 0 Then
                            TxtCountryID.Text = "0"
                        Else
                            TxtCountryID.Text = myReader("CountryID").ToString
                        End If
                        If IsDBNull(myReader("CityID")) = True OrElse Val(myReader("CityID").ToString) = 0 Then
                            TxtCityID.Text = "0"
                        Else
                            TxtCityID.Text = myReader("CityID").ToString
                        End If
                        TxtTypeIdnitityNo.Text = Val(myReader("TypeIdnitityNo").ToString).ToString
                        LblCustomerBalance.Text = 0
                        TxtPerCu.Text = 0
                        ' Without an account, the tax factor is 1, so the unit handler keeps item
                        ' tax percents unscaled, and no special offer applies.
                        ProTax = 1
                        CustOffer = "0"
                    End If
                    ' The customer's branch list is refilled before the branch value is chosen
                    ' from the row.
                    FillCustomerBranch(myReader("PrCuID").ToString)
                    CmbBranchCustomer.SelectedValue = myReader("CustomerBranchID").ToString
                    CmbFund.SelectedValue = myReader("CashierID").ToString
                    CmbNameSalesman.SelectedValue = myReader("SalesManCode").ToString
                    TxtSalesmanNo.Text = myReader("ProvInvNo").ToString
                    DTSalesman.Text = myReader("ProvInvDate").ToString
                    CmbCostCenter.SelectedValue = myReader("CostCenterID").ToString
                    CmbCarName.SelectedValue = myReader("CarID").ToString
                    CmbCarrirGoods.SelectedValue = myReader("CarrierGoodID").ToString
                    TxtRefNo.Text = myReader("ReferenceNo").ToString
                    TxtQutNo.Text = Val(myReader("QutationID").ToString)
                    TxtContractNo.Text = myReader("ContractNo").ToString
                    TxtContractDetail.Text = myReader("ContractDetails").ToString
                    CmbPolicy.SelectedValue = myReader("PaymentPolicyID").ToString
                    ' Totals are rounded to 2 decimals, and the gross and net amounts also pass
                    ' through Clsmain.GetDis before display.
                    TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(myReader("TotalInv").ToString), 2))
                    TxtDiscountAmount.Text = Math.Round(Val(myReader("DiscountInv").ToString), 2)
                    TxtTaxTotal.Text = Math.Round(Val(myReader("TaxAmount").ToString), 2)
                    TxtNet.Text = Clsmain.GetDis(Math.Round(Val(myReader("NetInv").ToString), 2))

                    ' ApprovalsID 1 shows a green "Done" label and lets permission 171 enable
                    ' transfer. Any other value shows red and disables transfer.
                    If Val(myReader("ApprovalsID").ToString) = 1 Then
                        LblPost.BackColor = Color.Green
                        LblPost.Text = Clsmain.GetMsg("Done")
                        BtnTransfer.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 171)
                    Else
                        LblPost.BackColor = Color.Red
                        LblPost.Text = Clsmain.GetMsg("NotDone")
                        BtnTransfer.Enabled = False
                    End If
                    ' Keeps the saving user's ID and puts that user's name into the window title.
                    UserOldNo = myReader("UserID").ToString
                    PostGaid(myReader("UserID").ToString)
                End If
                myReader.Close()
                cmd.Dispose()
            End Using
            FillGridAdju()
            SUMTotal()
            FillData()
            SumUnitItems()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Sub PostGaid(ByVal UserIDR As String)
        Try
            ' Updates the title only when an invoice number is loaded. The user name is looked up
            ' in UsersData by UserID.
            If TxtInvoiceNo.Text <> "" Then
                Me.Text = Clsmain.GetMsg("PreparationOrder") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Loads the detail lines of TxtID into TbD in ID order and binds them to the grid. The item
    ''' name follows the language, with " # " and the batch appended when BatchNo is not empty, e.g.
    ''' "Milk" with batch "B7" gives "Milk # B7". The command builder lets Ad write TbD changes back
    ''' later.
    ''' </summary>
    Private Sub FillGridAdju()
        Dim LanguageName As String = ""
        If ModPointOfSales.currentLanguage = "ar-Sa" Then
            LanguageName = "ItemName"
        ElseIf ModPointOfSales.currentLanguage = "en-Us" Then
            LanguageName = "ItemNameEng"
        End If
        Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo =''" & " then  " & LanguageName & " else " & LanguageName & " +' # '+ BatchNo end  " & "as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem,EmployeeID,ItemSpID,UnitSpID,SpeciaQty,TaxCode,AmountVan,ItemTaxCode from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=" & BranchID & " Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd = New SqlCommandBuilder(Ad)
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
    End Sub
    '=========================================================
    Private Sub BtnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub

    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub
    Private Sub BtnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub

    Private Sub BTNFIRSTRECORD()
        ' RecordCount disables First and Previous at index 0, and Next and Last at the last index,
        ' which keeps these index steps inside the list.
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub

    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        GetInvoiceShow()
    End Sub

    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        GetInvoiceShow()
    End Sub

    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub

    ''' <summary>
    ''' Shows the position as "From n To total", e.g. index 4 of 10 items gives 5 of 10. With an
    ''' empty list, the position is 0, all four buttons are disabled and the form is cleared.
    ''' Outside demo mode, more than 100 entries set FYear, which ArchiveFiles then uses to lock the
    ''' edit buttons.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim myBool As Boolean = False
            Dim myBool2 As Boolean = False
            Dim MaxRowIndex As Integer = LisNo.Items.Count
            Dim CurrentRecord As Integer = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") + CurrentRecord.ToString + Clsmain.GetMsg("ToN") + MaxRowIndex.ToString
            If LisNo.SelectedIndex > 0 Then myBool = True
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then myBool2 = True
            BtnFirst.Enabled = myBool
            BtnPrevious.Enabled = myBool
            BtnNext.Enabled = myBool2
            BtnLast.Enabled = myBool2
            If MaxRowIndex = 0 Then CLEARDATA()
            If Demo <> "1" Then
                If Val(MaxRowIndex) > 100 Then
                    FYear = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub

    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub

    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub
    Private Sub TxtDiscountItems_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtDiscountItems.KeyPress
        ' Accepts digits (ASCII 48–57), the decimal point (46), backspace (8) and the percent sign
        ' (37). Setting e.Handled drops every other key.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        Else
            If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
                Return
            ElseIf Asc(e.KeyChar) = 37 Then
                Return
            Else
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub TxtQty_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtQty.KeyPress, TxtTaxItem.KeyPress, TxtNetItems.KeyPress, TxtTaxPerItem.KeyPress, TxtPrice.KeyPress
        ' Same filter as the discount box but without the percent sign, shared by five amount and
        ' quantity boxes.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        Else
            If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
                Return
            Else
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub CmbUnitName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        ' Reloads the fill quantity, price, cost and tax code for the chosen unit at the current
        ' price type. Price and cost are rounded to 4 decimals.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, CmbPrice.SelectedIndex, "5")
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        TaxPerOld = Val(ClsItem.ItemTaxPer)
        ' TaxPerOld keeps the item's own percent, and the shown percent is scaled by the customer
        ' and branch factors, e.g. 15 × 1 × 1 = 15, while 15 × 0 × 1 gives 0.
        TxtTaxPerItem.Text = Val(ClsItem.ItemTaxPer) * Val(ProTax) * Val(BranchProTax)
        ' Price type 5 replaces the unit price with the customer-specific price for this item,
        ' unit and branch.
        If CmbPrice.SelectedIndex = 5 Then
            TxtPrice.Text = Math.Round(Val(Clsmain.PricsCustomerItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, CmbNameCustomers.SelectedValue)), 4)
        End If
    End Sub
End Class
