' Loads a saved job-order invoice into the form and lets the user move between invoices listed in
' LisNo. GetInvoiceShow is the entry point: it takes the selected list value into TxtID, and
' LoadDispayInvoices reads the header and customer, fills both detail grids, applies permissions
' and highlights a row. RecordCount and ArchiveFiles then set which buttons are enabled. The
' adapter Ad, the command builder cmd, the tables TbD and TbR, and values such as ProTax and
' ItemDocRNo are form-level state shared with the rest of the class. GetSetting and FillComboBoxes
' prepare formats and lookup lists that the load relies on.
Imports System.ComponentModel
Imports System.IO.Ports
Imports Classes
Imports System.Drawing.Printing
Imports System.Drawing.Text
Partial Public Class FrmInvoiceJobOrder
    Inherits Form
    ''' <summary>
    ''' Reads only the first row of SettingSystem into form-level settings, then applies the decimal
    ''' count to three grid columns, so DGVINVOICE must already have those columns.
    ''' </summary>
    Public Sub GetSetting()
        Using CN As New SqlClient.SqlConnection(SqlConstring)
            CN.Open()
            Using CMD As New SqlClient.SqlCommand("SELECT * FROM SettingSystem", CN)
                Using dr As SqlClient.SqlDataReader = CMD.ExecuteReader()
                    If dr.Read Then
                        CalnderID = Val(dr("TypeCalendarNo").ToString())
                        PriceSalesman = Val(dr("SalesmanPrice").ToString())
                        PostDayNo = Val(dr("DayNoEditInvoice").ToString())
                        ChangeUserNo = dr("ChangeUserDoc").ToString()
                        CloseOrder = dr("CashierUnder").ToString()
                        SelectCostCenterID = dr("ChCostCenter").ToString()
                        Price3 = dr("PriceDeci").ToString()
                        ' The decimal count is the length of PriceDeci minus two; for example
                        ' "0.000" has length 5, giving 3 and the format "N3".
                        Price3D = Val(Len(Price3)) - 2
                    End If
                End Using
            End Using
        End Using
        DGVINVOICE.Columns("Price").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("TaxDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D
    End Sub
    Public Sub FillComboBoxes()
        '------------------------------------------------------------------------------
        Dim dtSales As New DataSet
        ' Each lookup is bound through filldataset with the mode "2", and SelectedValue is then
        ' set to 0 so no real entry is preselected.
        Dim StrSeeles As String = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where  BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, dtSales, StrSeeles, "2")
        CmbNameSalesman.SelectedValue = 0
        '------------------------------------------------------------------------------
        Dim dtcostcenter As New DataSet
        ' Cost centers are the MainData rows with MFrmValue=5 in this branch, excluding any MDCode
        ' that also appears as PerNo in such a row.
        Dim StrCostCenter As String = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & BranchID & " )"
        Clsmain.filldataset(CmbCostCenter, dtcostcenter, StrCostCenter, "2")
        CmbCostCenter.SelectedValue = 0
        '------------------------------------------------------------------------------
        Dim dtPolicy As New DataSet
        ' The display text appends the pay count to the policy name, so a policy with 3 payments
        ' shows as "name ( 3 ) Pay".
        Dim StrPolicy As String = "SELECT PolicyNo,PolicyNameArb + ' ( ' + CAST(PolicyPayCountNo as varchar(10)) + ' ) Pay'  As PA,PolicyNameEng + ' ( ' + CAST(PolicyPayCountNo as varchar(10)) + ' ) Pay'  As PE FROM PaymentPolicy"
        Clsmain.filldataset(CmbPolicy, dtPolicy, StrPolicy, "2")
        CmbPolicy.SelectedValue = 0
        '------------------------------------------------------------------------------
        Dim dtCars As New DataSet
        ' Both language columns hold the same "TypeCar | PlantNo" text, so the car list does not
        ' change with the language.
        Dim StrCars As String = "SELECT NoID,TypeCar + ' | ' + PlantNo as MA,TypeCar + ' | ' + PlantNo as ME FROM CarsData"
        Clsmain.filldataset(CmbCarName, dtCars, StrCars, "2")
        CmbCarName.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Mirrors control positions horizontally: new Left = container width − (Left + Width). For
    ''' example, on a page 800 wide, a control at Left 10 with Width 100 moves to 690. Only controls
    ''' on TabPages that are direct children of the form's controls, plus one level inside Panels on
    ''' those pages, are moved. Running it twice with unchanged sizes restores the layout.
    ''' </summary>
    Public Sub flipflop()
        '---------------------------------------
        For Each ctl As Control In Me.Controls
            For Each tbpage As Control In ctl.Controls
                If TypeOf tbpage Is TabPage Then
                    For Each tbctl As Control In tbpage.Controls
                        With tbctl
                            .Location = New Point(Val(tbpage.Width - (tbctl.Left + tbctl.Width)), tbctl.Top)
                        End With
                        If TypeOf tbctl Is Panel Then
                            For Each pnlctl As Control In tbctl.Controls
                                With pnlctl
                                    .Location = New Point(Val(tbctl.Width - (pnlctl.Left + pnlctl.Width)), pnlctl.Top)
                                End With
                            Next
                        End If
                    Next
                End If
            Next
        Next
        '-----------------------------------------------------------------------
    End Sub
    Public Sub GetInvoiceShow()
        Try
            ' TxtID must hold the selected code before loading, because every query below filters
            ' on TxtID.Text.
            TxtID.Text = LisNo.SelectedValue
            ' An exception here skips the later steps without showing a message.
            Call LoadDispayInvoices()
            Call FillGridSalesInvoice()
            Call RecordCount()
            ' Runs last, so for a closed financial year it overrides the button states that
            ' SetThisFormPermissions set during the load.
            Call ArchiveFiles()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ArchiveFiles()
        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub

    Private Sub SetThisFormPermissions()
        ' Each button's Enabled state follows its own permission number in PermissionString.
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 556)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 557)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 558)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 559)
        BtnTransfer.Enabled = ClsPer.HasPermission(PermissionString, 171)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 560)
        If ClsPer.HasPermission(PermissionString, 608) = True Then
            TxtNetItems.ReadOnly = False
        Else
            TxtNetItems.ReadOnly = True
        End If
        '''''''''''''''''''''''''''
        If ClsPer.HasPermission(PermissionString, 337) = False Then
            LblProfit.Text = "****"
        End If
        ' Without permission 787, printing is disabled once the loaded invoice's copy count, taken
        ' from CopyNo, is above zero.
        If ClsPer.HasPermission(PermissionString, 787) = False Then
            If Val(LblCopyNo.Text) > 0 Then
                BtnPrint.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the item and document numbers in form fields. LoadDispayInvoices later uses
    ''' ItemDocRNo to highlight the matching detail row.
    ''' </summary>
    Function GetTypeAddj(ItemDocNo As String, DocNo As String)
        ItemDocRNo = ItemDocNo
        DocNoR = DocNo
    End Function
    Private Sub LoadDispayInvoices()
        Try
            Dim Itemcode As String = ""
            Using CN As New SqlClient.SqlConnection(SqlConstring)
                If CN.State = ConnectionState.Closed Then CN.Open()
                Dim CMD As New SqlClient.SqlCommand
                CMD.Connection = CN
                ' Only invoices of this branch, this financial year and FrmValue 30 match; the
                ' code itself is passed as a parameter.
                CMD.CommandText = "Select * from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=30 and InvoiceCode=@InvoiceCode"
                CMD.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                Dim dr2 As SqlClient.SqlDataReader = CMD.ExecuteReader
                If dr2.Read Then
                    ' TxtID is rewritten with the stored code, so the value the later grid queries
                    ' use is the one from the database.
                    TxtID.Text = dr2("InvoiceCode").ToString
                    TxtInvoiceNo.Text = dr2("InvoiceID").ToString
                    DTInvoice.Text = dr2("DateGr").ToString
                    TxtNote.Text = dr2("Note").ToString
                    TxtTime.Text = dr2("TimeIN").ToString
                    ' PayType is converted implicitly to an index, so it must be a number within
                    ' the combo's item range.
                    CmbTypeInvoice.SelectedIndex = dr2("PayType").ToString
                    CmbNameCustomers.SelectedValue = dr2("PrCuID").ToString
                    ' A nonzero PrCuID means a registered customer, whose details and tax type
                    ' come from the accounts tree. Otherwise the invoice's own stored customer
                    ' fields are shown, and ProTax falls back to 1.
                    If Not dr2("PrCuID").ToString = 0 Then
                        ClsCust.GetAccountsTree(dr2("PrCuID").ToString, "0", BranchID)
                        ProTax = ClsCust.CustomerTypeTax
                        CmbNameCustomers.Text = ClsCust.CustomerName
                        LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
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
                        ' GetBalanceAcc decides the balance colour: white when it returns True,
                        ' navy otherwise.
                        If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) = True Then
                            LblCustomerBalance.ForeColor = Color.White
                        Else
                            LblCustomerBalance.ForeColor = Color.Navy
                        End If
                    Else
                        CmbNameCustomers.Text = dr2("CustomerName").ToString
                        TxtMobielNo.Text = dr2("MobileCustomer").ToString
                        TxtAddress.Text = dr2("AddressCustomer").ToString
                        TxtTaxNo.Text = dr2("PCTaxNo").ToString
                        TxtEmailCus.Text = dr2("EmailCustomer").ToString
                        TxtIdNo.Text = dr2("IdentNoCustomer").ToString
                        TxtCardNo.Text = dr2("CardNoCustomer").ToString
                        TxtBulidNo.Text = dr2("PCBulidNo").ToString
                        TxtSubNo.Text = dr2("PCExtraNo").ToString
                        TxtDist.Text = dr2("PCIDistrict").ToString
                        TxtZip.Text = dr2("Zip").ToString
                        ' A null or zero country or city is shown as "0", so these boxes never
                        ' stay empty.
                        If IsDBNull(dr2("CountryID")) OrElse Val(dr2("CountryID").ToString) = 0 Then
                            TxtCountryID.Text = "0"
                        Else
                            TxtCountryID.Text = dr2("CountryID").ToString
                        End If
                        If IsDBNull(dr2("CityID")) OrElse Val(dr2("CityID").ToString) = 0 Then
                            TxtCityID.Text = "0"
                        Else
                            TxtCityID.Text = dr2("CityID").ToString
                        End If
                        TxtTypeIdnitityNo.Text = Val(dr2("TypeIdnitityNo").ToString()).ToString
                        LblCustomerBalance.Text = 0
                        ProTax = 1
                    End If
                    CmbFund.SelectedValue = dr2("CashierID").ToString
                    CmbNameSalesman.SelectedValue = dr2("SalesManCode").ToString
                    CmbCarName.SelectedValue = dr2("CarID").ToString
                    ' Amounts are rounded to 2 places. Totals, net and BonusPercent also go
                    ' through GetDis, while tax and discount are shown as rounded numbers only.
                    TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(dr2("TotalInv").ToString), 2))
                    TxtTaxTotal.Text = Math.Round(Val(dr2("TaxAmount").ToString), 2)
                    TxtPayment.Text = Math.Round(Val(dr2("DiscountInv").ToString), 2)
                    TxtRemain.Text = Clsmain.GetDis(Math.Round(Val(dr2("NetInv").ToString), 2))
                    TxtLoan.Text = Clsmain.GetDis(Math.Round(Val(dr2("BonusPercent").ToString), 2))
                    CmbCostCenter.SelectedValue = dr2("CostCenterID").ToString
                    TxtSalesmanNo.Text = dr2("ProvInvNo").ToString
                    DTSalesman.Text = dr2("ProvInvDate").ToString
                    TxtContractNo.Text = dr2("ContractNo").ToString
                    TxtContractDetail.Text = dr2("ContractDetails").ToString
                    CmbPolicy.SelectedValue = dr2("PaymentPolicyID").ToString
                    LblCopyNo.Text = Val(dr2("CopyNo").ToString)
                    DTBook.Text = dr2("DateDelivery").ToString
                    TIBook.Text = dr2("TimeDelivery").ToString
                    ' The original creator's user ID is kept in UserOldNo and passed to PostGaid.
                    UserOldNo = dr2("UserID").ToString
                    PostGaid(dr2("UserID").ToString)
                End If
                CMD.Dispose()
                dr2.Close()
            End Using
            ' These steps run after the header is read. SetThisFormPermissions needs LblCopyNo,
            ' and the row selection needs DGVINVOICE already bound. After both fills, Ad and cmd
            ' hold the adapter for the FillGridMat query. With no order shown there is no date to check.
            If IsDate(DTInvoice.Text) Then PostDone()
            FillGridAdju()
            FillGridMat()
            SumTotal()
            FillData()
            Call SumUnitItems()
            Call SetThisFormPermissions()
            Call GetReturnNo()
            SelectFirstRowByItemNo(ItemDocRNo)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub SelectFirstRowByItemNo(itemNo As String)
        Try
            ' With no stored item number there is nothing to highlight, so the grid keeps its
            ' default selection.
            If String.IsNullOrEmpty(itemNo) Then Return
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If r.IsNewRow Then Continue For
                ' The match compares the ItemID cell as text, and the new-row placeholder is
                ' skipped because it holds no data.
                If r.Cells("ItemID").Value IsNot Nothing AndAlso r.Cells("ItemID").Value.ToString() = itemNo Then
                    DGVINVOICE.ClearSelection()
                    r.Selected = True
                    If r.Index >= 0 AndAlso r.Index < DGVINVOICE.Rows.Count Then
                        ' Scrolling puts the matched row at the top of the visible area before it
                        ' becomes the current row.
                        DGVINVOICE.FirstDisplayedScrollingRowIndex = r.Index
                        Try
                            ' حاول أيضاً تحريك الحالية إلى أول خلية مرئية في العمود 0 (اختياري)
                            DGVINVOICE.CurrentCell = r.Cells(0)
                        Catch ex As Exception
                        End Try
                    End If

                    Exit Sub ' نكتفي باختيار أول صف يطابق
                End If
            Next
        Catch ex As Exception
            ' لا نريد أن نوقف التحميل إن فشل التحديد
        End Try
    End Sub
    ''' <summary>
    ''' Loads the OfferItem=1 rows of the invoice into TbR for DGVINVOICER. The language picks which
    ''' name columns are used, and only "ar-Sa" and "en-Us" set them.
    ''' </summary>
    Private Sub FillGridMat()
        Dim CmbItemName As String = ""
        Dim CmbUnitName As String = ""
        Dim CmbWarehouseName As String = ""
        If currentLanguage = "ar-Sa" Then
            CmbItemName = "ItemName"
            CmbUnitName = "Unit"
            CmbWarehouseName = "Warehouse"
        ElseIf currentLanguage = "en-Us" Then
            CmbItemName = "ItemNameEng"
            CmbUnitName = "UnitEng"
            CmbWarehouseName = "WarehouseEng"
        End If
        '-----------------------------------------------------------------------
        Ad = New SqlClient.SqlDataAdapter("Select ItemID as ItemIDR,Case When  BatchNo ='' then " & CmbItemName & "  else " & CmbItemName & " +' # '+ BatchNo end  as ItemName,UnitID as UnitIDR," & CmbUnitName & " as Unit,WarehouseID as WarehouseIDR," & CmbWarehouseName & " as Warehouse,BatchNo as  BatchNoR ,Quantity as QuantityR,QuantityFull as QuantityFullR,0 as QuantityBounsR , OtherPrice as OtherPriceR,(Quantity-OtherPrice ) as QtyRemainR,SerialNo as SerialNoRe,NotesItem as NotesItemRe from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=" & BranchID & " and OfferItem=1", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        ' The command builder creates insert, update and delete commands from this select, so the
        ' adapter can write grid changes back.
        cmd = New SqlClient.SqlCommandBuilder(Ad)
        ' The table is cleared first so that rows from the previously shown invoice do not build
        ' up.
        TbR.Clear()
        Ad.Fill(TbR)
        DGVINVOICER.DataSource = TbR
    End Sub
    Private Sub FillGridAdju()
        Dim CmbItemName As String = ""
        If currentLanguage = "ar-Sa" Then
            CmbItemName = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            CmbItemName = "ItemNameEng"
        End If
        ' Loads the OfferItem=0 rows of the invoice, ordered by ID so lines keep their entry
        ' order, into TbD, which DGVINVOICE is bound to.
        Ad = New SqlClient.SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " & CmbItemName & " else " & CmbItemName & " +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,UnitSpID,SerialNo,NotesItem,TaxPerItem,ItemSpID,EmployeeID,SpeciaQty,TaxCode,AmountVan,ItemTaxCode from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=" & BranchID & " and OfferItem=0 Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd = New SqlClient.SqlCommandBuilder(Ad)
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
    End Sub
    Private Sub BtnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrevious.Click
        Call BTNPREVIETRECORD()
    End Sub
    Private Sub BtnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        Call BTNNEXTRECORD()
    End Sub
    Private Sub BtnLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnLast.Click
        Call BTNLASTRECORD()
    End Sub
    Private Sub BTNFIRSTRECORD()
        ' Moves to the first entry in LisNo and reloads; the other navigation methods follow the
        ' same pattern with a different index.
        LisNo.SelectedIndex = 0
        Call GetInvoiceShow()
    End Sub
    Private Sub BTNPREVIETRECORD()
        ' RecordCount disables Previous at index 0, so the buttons never step the index below the
        ' start.
        LisNo.SelectedIndex -= 1
        Call GetInvoiceShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex += 1
        Call GetInvoiceShow()
    End Sub
    Private Sub BTNLASTRECORD()
        ' With an empty list, this sets the index to -1.
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        Call GetInvoiceShow()
    End Sub
    Private Sub RecordCount()
        Try
            Dim MovePrevious As Boolean = False
            Dim MoveNext As Boolean = False
            Dim cont, rec As Integer
            cont = LisNo.Items.Count
            ' The position is 1-based; with 3 items and index 0, the label reads position 1 of 3,
            ' Previous and First are disabled, and Next and Last stay enabled.
            rec = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") & rec.ToString & Clsmain.GetMsg("ToN") & cont.ToString
            If LisNo.SelectedIndex > 0 Then
                MovePrevious = True
            End If
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
                MoveNext = True
            End If
            BtnFirst.Enabled = MovePrevious
            BtnPrevious.Enabled = MovePrevious
            BtnNext.Enabled = MoveNext
            BtnLast.Enabled = MoveNext
            ' When the list has no entries, the form is cleared instead of keeping the last
            ' invoice shown.
            If cont = 0 Then CLEARDATA()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnFirst.Click
        Call BTNFIRSTRECORD()
    End Sub
    ''' <summary>
    ''' Disables all four navigation buttons at once; BTNCONTRALTRUE below enables them all again.
    ''' </summary>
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
    Private Sub TxtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtQty.KeyPress, TxtPrice.KeyPress, TxtNetItems.KeyPress, TxtTaxItem.KeyPress, TxtTaxPerItem.KeyPress, TxtQtymr.KeyPress, TxtQtyJob.KeyPress
        ' Only digits (codes 48–57), the decimal point (46) and backspace (8) are accepted; any
        ' other key is marked handled so it does not reach the box.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub CmbUnitName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        ' Reads the price data for the item code and the newly chosen unit, using mode "5".
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, "5")
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        ' Price and cost are rounded to 4 places, more than the grid's display format.
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        ' The applied tax rate is the item rate × ProTax × BranchProTax. For example, a rate of 15
        ' with both factors at 1 gives 15, and a ProTax of 0 gives 0. TaxPerOld keeps the unscaled
        ' rate.
        TxtTaxPerItem.Text = Val(ClsItem.ItemTaxPer) * Val(ProTax) * Val(BranchProTax)
        TaxPerOld = Val(ClsItem.ItemTaxPer)
    End Sub
End Class
