' Loads a posted sales invoice so that its items can be returned at the cashier. It fills the
' customer fields either from the customer account or from the details saved on the invoice, and
' works out a loyalty-point rate. It also builds the table of items still open for return and
' spreads a header discount across the grid rows. Several methods reset the same shared state when
' a lookup fails: the invoice number, the card number, SalesInvoicePreparationID, PointPerDiscount
' and the TbD table. The remaining key handlers move focus between entry fields, or open search
' dialogs and copy the chosen values back into the form.
Imports System.Data.SqlClient
Imports System.Windows.Forms.ComboBox
Imports BasicData
Imports PointOfSales.ClsReports
Imports PointOfSales.Clsmain
Imports Accounting.ClsCustomers

Partial Public Class FrmReturnSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads at most one ViewAllInvoice row that matches the typed invoice number, the current
    ''' FinancialID and the current BranchID. It then fills the header and customer fields. Every
    ''' path, including failure, ends at Not11, so totals and FillData always rerun afterwards.
    ''' </summary>
    Private Sub LoadDispayInvoicesReturn()
        Try
            Using Connection As New SqlConnection(SqlConstring)
                Connection.Open()
                ' FrmValue=9 limits the lookup to the invoice rows themselves. Return lines are
                ' the rows with FrmValue=10 whose ReturnInvoiceID points back to this invoice
                ' number, as FillGridAdjuReturn counts them.
                Using command As New SqlCommand("Select * from ViewAllInvoice where InvoiceID=@InvoiceID And FinancialID=@FinancialID And BranchID=@BranchID and FrmValue=9", Connection)
                    command.Parameters.AddWithValue("@InvoiceID", TxtInvoiceSalesNo.Text)
                    command.Parameters.AddWithValue("@FinancialID", FinancialID)
                    command.Parameters.AddWithValue("@BranchID", BranchID)
                    Using reader As SqlDataReader = command.ExecuteReader()
                        If reader.Read Then
                            ' The string-to-number comparison relies on late conversion. A PayType
                            ' of 1 selects the first payment type, and any other value leaves
                            ' CmbTypePay unchanged.
                            If reader("PayType").ToString = 1 Then
                                CmbTypePay.SelectedIndex = 0
                            End If
                            ' GETRETURNSALES receives the invoice date, and the return goes ahead
                            ' only when it answers "YES". Any other answer takes the PeriodReturnN
                            ' branch below, which clears the form.
                            If GETRETURNSALES(reader("DateGr").ToString) = "YES" Then
                                ' A positive ChangeAmount on the original invoice blocks the
                                ' return unless the user holds permission 812.
                                If Val(reader("ChangeAmount").ToString()) > 0 Then
                                    If ClsPer.HasPermission(PermissionString, 812) = False Then
                                        MessageBox.Show(GetMsg("ReturnReplacementAgein"), GetMsg("HeaderRepN"))
                                        TxtInvoiceSalesNo.Text = ""
                                        TxtCardNo.Text = ""
                                        SalesInvoicePreparationID = 0
                                        TxtInvoiceSalesNo.Focus()
                                        TbD.Clear()
                                        ' Jumping to Not11 leaves the Using blocks, which still
                                        ' dispose the reader, the command and the connection.
                                        ' SUMTotal and FillData then run on the cleared table.
                                        GoTo Not11
                                    End If
                                End If
                                TxtCopenDiscount.Text = reader("CouponNo").ToString()
                                CmbNameSalesman.SelectedValue = reader("SalesManCode").ToString
                                SalesInvoicePreparationID = Val(reader("PreparationID").ToString())
                                ' The PayType value is used directly as a list index, so it must
                                ' be a valid position in CmbTypeInvoice. A change of index raises
                                ' CmbTypeInvoice_SelectedIndexChanged, which switches between
                                ' customer mode and fund mode.
                                CmbTypeInvoice.SelectedIndex = reader("PayType").ToString()
                                CmbNameCustomers.SelectedValue = reader("PrCuID").ToString
                                CmbTypeInvoiceVat.SelectedValue = reader("InvoiceTypeTax").ToString
                                ' A nonzero PrCuID means a registered customer, whose data comes
                                ' from ClsCust after GetAccountsTree loads it. A zero PrCuID means
                                ' a walk-in customer, whose details are taken from the columns
                                ' saved on the invoice, with ProTax forced to 1.
                                If Not reader("PrCuID").ToString = 0 Then
                                    ClsCust.GetAccountsTree(reader("PrCuID").ToString, "0", BranchID)
                                    CmbNameCustomers.Text = ClsCust.CustomerName
                                    TxtCustomerName.Text = ClsCust.CustomerName
                                    ProTax = ClsCust.CustomerTypeTax
                                    TxtMobileNo.Text = ClsCust.CustomerMobileNo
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
                                Else
                                    CmbNameCustomers.Text = reader("CustomerName").ToString
                                    TxtCustomerName.Text = reader("CustomerName").ToString
                                    TxtCardNo.Text = reader("CardNoCustomer").ToString
                                    TxtMobileNo.Text = reader("MobileCustomer").ToString
                                    TxtEmailCus.Text = reader("EmailCustomer").ToString
                                    TxtIdNo.Text = reader("IdentNoCustomer").ToString
                                    TxtAddress.Text = reader("AddressCustomer").ToString
                                    TxtBulidNo.Text = reader("PCBulidNo").ToString
                                    TxtSubNo.Text = reader("PCExtraNo").ToString
                                    TxtDist.Text = reader("PCIDistrict").ToString
                                    TxtZip.Text = reader("Zip").ToString
                                    ' A null or zero CountryID becomes "0", so the field always
                                    ' holds a number. CityID is handled the same way below.
                                    If IsDBNull(reader("CountryID")) OrElse Val(reader("CountryID").ToString) = 0 Then
                                        TxtCountryID.Text = "0"
                                    Else
                                        TxtCountryID.Text = reader("CountryID").ToString
                                    End If
                                    If IsDBNull(reader("CityID")) OrElse Val(reader("CityID").ToString) = 0 Then
                                        TxtCityID.Text = "0"
                                    Else
                                        TxtCityID.Text = reader("CityID").ToString
                                    End If
                                    ' Val turns an empty or null identity type into "0" and drops
                                    ' any trailing text, so "2A" becomes "2".
                                    TxtTypeIdnitityNo.Text = Val(reader("TypeIdnitityNo").ToString).ToString()
                                    ProTax = 1
                                End If
                                ' When a mobile number is already present it is locked. The field
                                ' stays editable only when the invoice carries no number.
                                If TxtMobileNo.Text = "" Then
                                    TxtMobileNo.ReadOnly = False
                                Else
                                    TxtMobileNo.ReadOnly = True
                                End If
                                ' The point rate is worked out only when a card number and nonzero
                                ' points are present. It is the points divided by the net of total
                                ' minus discount. Example: 50 points on a total of 1000 with a
                                ' discount of 100 gives 50/900 ≈ 0.0556. A net of zero skips the
                                ' division, and PointPerDiscount then keeps its earlier value.
                                If TxtCardNo.Text.Trim <> "" Then
                                    If Not Val(reader("CustPoint").ToString) = 0 Then
                                        If (Val(reader("TotalInv").ToString) - Val(reader("DiscountInv").ToString)) = 0 Then
                                        Else
                                            PointPerDiscount = Val(reader("CustPoint").ToString) / (Val(reader("TotalInv").ToString) - Val(reader("DiscountInv").ToString))
                                        End If
                                    End If
                                End If
                                ShoWItemsReturn()
                            Else
                                ' The return period is refused here. Clearing the number, card,
                                ' preparation ID, point rate and TbD leaves the form ready for
                                ' another invoice.
                                MessageBox.Show(GetMsg("PeriodReturnN"), GetMsg("HeaderRepN"))
                                TxtInvoiceSalesNo.Text = ""
                                TxtCardNo.Text = ""
                                SalesInvoicePreparationID = 0
                                TxtInvoiceSalesNo.Focus()
                                PointPerDiscount = 0
                                TbD.Clear()
                            End If
                        Else
                            ' The "not found" message appears only when a number was typed. An
                            ' empty box resets silently.
                            If TxtInvoiceSalesNo.Text <> "" Then
                                MessageBox.Show(GetMsg("ReturnInveNotFN") & TxtInvoiceSalesNo.Text, GetMsg("HeaderRepN"))
                            End If
                            TxtInvoiceSalesNo.Text = ""
                            TxtCardNo.Text = ""
                            SalesInvoicePreparationID = 0
                            TxtInvoiceSalesNo.Focus()
                            PointPerDiscount = 0
                            TbD.Clear()
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Any exception, whether from the database or from a failed conversion, shows its
            ' message and applies the same reset as a missing invoice.
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
            TxtInvoiceSalesNo.Text = ""
            TxtCardNo.Text = ""
            SalesInvoicePreparationID = 0
            TxtInvoiceSalesNo.Focus()
            PointPerDiscount = 0
            TbD.Clear()
        End Try
' Every branch reaches this label, so the totals and the data view always match whatever remains
' in TbD.
Not11:
        SUMTotal()
        FillData()
    End Sub

    ''' <summary>
    ''' ID is a comma-separated list of invoice detail row IDs. Matching detail lines are grouped
    ''' into one row per item, unit, batch, warehouse, special fields, product and offer flag. Each
    ''' row's quantity is reduced by what has already been returned, and rows with nothing left are
    ''' dropped.
    ''' </summary>
    Private Sub FillGridAdjuReturn(ID As String)
        Dim ItemNameInv As String = ""
        ' Picks the item-name column for the current UI language: ItemName for ar-Sa, ItemNameEng
        ' for en-Us.
        If currentLanguage = "ar-Sa" Then
            ItemNameInv = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            ItemNameInv = "ItemNameEng"
        End If

        Dim Warehouse As String = ""
        ' When a POS warehouse is configured, its ID is put into the SQL as a constant, so every
        ' row shows that warehouse. Otherwise each line keeps its own WarehouseID.
        If Not WarehousePosID = 0 Then
            Warehouse = WarehousePosID
        Else
            Warehouse = "WarehouseID"
        End If
        ' A correlated subquery sums the quantities already returned for the same item, unit,
        ' batch, product, special state and offer flag. It counts only FrmValue=10 rows in this
        ' branch that reference this invoice through ReturnInvoiceID, and isnull turns "no returns
        ' yet" into 0.
        Dim NewQuan As String = "isnull((select  sum(Quantity) from  ViewAllInvoice_InvoiceDetails As Av where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and UnitID=ViewAllInvoice_InvoiceDetails.UnitID and BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and ProductItem=ViewAllInvoice_InvoiceDetails.ProductItem and SpeciaState=ViewAllInvoice_InvoiceDetails.SpeciaState and OfferItem=ViewAllInvoice_InvoiceDetails.OfferItem and BranchID=@BranchID and ReturnInvoiceID=@ReturnInvoiceID and FrmValue=10),0)"
        ' Each ID becomes its own named parameter, so the IN list is never built from raw text.
        ' Example: "15, 16" yields @DetailID0='15' and @DetailID1='16', and the Trim below removes
        ' the space. A Nothing ID becomes a single empty parameter.
        Dim IdValues() As String = If(ID, "").Split(","c)
        Dim IdParams(IdValues.Length - 1) As String
        For i As Integer = 0 To IdValues.Length - 1
            IdParams(i) = "@DetailID" & i.ToString()
        Next
        ' The price is the summed total divided by the summed quantity, and PerDis is the summed
        ' discount as a percentage of the summed total. NULLIF/ISNULL give 0 instead of dividing
        ' by zero. Example: lines of qty 2/total 20/discount 2 and qty 3/total 30/discount 3, with
        ' 1 already returned, give Quantity 4, Price 10 and PerDis 10. The zeroed money columns
        ' are recalculated in the loop.
        Ad = New SqlDataAdapter("Select 0 as ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " & ItemNameInv & " else " & ItemNameInv & " +' # '+ BatchNo end  as CmbItemNameD,UnitID," & Warehouse & " as WarehouseID,BatchNo,Sum(Quantity)-" + NewQuan + " as Quantity, 0 as QuantityBouns, min(QuantityFull) as QuantityFull, Round(ISNULL(Sum(TotalDetails)/NULLIF(Sum(Quantity),0),0),4) as Price,0 as TotalDetails,Round(ISNULL((Sum(DiscountDetails)*100)/NULLIF(Sum(TotalDetails),0),0),5) as PerDis,0 as DiscountDetails,0 as TaxDetails, 0 as NetDetails, min(CostPrice) as CostPrice,min(OtherPrice) as OtherPrice,OfferItem,ProductItem,UnitSpID,'' as SerialNo,'' as ItemSpID,'' as NotesItem,Min(TaxPerItem) as TaxPerItem,Min(StatsTax) as StatsTax,SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,SpeciaState as St,Min(TaxCode) as TaxCode,Min(AmountVan) as AmountVan from ViewAllInvoice_InvoiceDetails where ID in " & "(" & String.Join(",", IdParams) & ")" & "  GROUP BY InvoiceCode, ItemID, UnitID ,BatchNo," & ItemNameInv & ",WarehouseID,SpecialNo,SpeciaQty,SpeciaPrice,SpeciaState,ProductItem,UnitSpID,OfferItem Order By Min(ID)", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        Ad.SelectCommand.Parameters.AddWithValue("@ReturnInvoiceID", TxtInvoiceSalesNo.Text)
        For i As Integer = 0 To IdValues.Length - 1
            Ad.SelectCommand.Parameters.AddWithValue(IdParams(i), IdValues(i).Trim())
        Next
        cmd = New SqlCommandBuilder(Ad)
        ' Clearing first makes the fill replace the table's rows instead of adding to them.
        TbD.Clear()
        Ad.Fill(TbD)

        ' The money columns are rebuilt from quantity, price, percentage discount and item tax.
        ' Continuing the example with 15% tax: total 40, discount 4, tax 5.4, net 41.4. Rows with
        ' no quantity left are only marked deleted, so the index-based loop stays valid until
        ' AcceptChanges removes them.
        For x As Integer = 0 To TbD.Rows.Count - 1
            If TbD.Rows(x)("Quantity") > 0 Then
                TbD.Rows(x)("TotalDetails") = Math.Round(Val(TbD.Rows(x)("Quantity")) * Val(TbD.Rows(x)("Price")), 4)
                TbD.Rows(x)("DiscountDetails") = Math.Round(Val(TbD.Rows(x)("PerDis")) * (Val(TbD.Rows(x)("TotalDetails")) * 0.01), 4)
                TbD.Rows(x)("TaxDetails") = Math.Round((Val(TbD.Rows(x)("TotalDetails")) - Val(TbD.Rows(x)("DiscountDetails"))) * Val(TbD.Rows(x)("TaxPerItem")) * Val(0.01), 4)
                TbD.Rows(x)("NetDetails") = Math.Round(Val(TbD.Rows(x)("TotalDetails")) - Val(TbD.Rows(x)("DiscountDetails")) + Val(TbD.Rows(x)("TaxDetails")), 4)
            Else
                TbD.Rows(x).BeginEdit()
                TbD.Rows(x).Delete()
            End If
        Next
        TbD.AcceptChanges()
        ' The return warehouses are applied only after the fully returned rows are gone, and
        ' before the grid is bound.
        ApplyReturnWarehousesToTable()
        DGVINVOICE.DataSource = TbD
        ' When IDs were given and no row survives, every item on those lines has already been
        ' returned, so the user is told and the form is reset.
        If Not ID = 0 Then
            If TbD.Rows.Count = 0 Then
                MessageBox.Show(GetMsg("ReturnAllItemsDone"), GetMsg("HeaderRepN"))
                TxtInvoiceSalesNo.Text = ""
                SalesInvoicePreparationID = 0
                TxtInvoiceSalesNo.Focus()
                TbD.Clear()
            End If
        End If
        FillData()
    End Sub

    ''' <summary>
    ''' Enter in the discount amount moves focus straight to the save button.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountAmount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Runs only while saving is enabled. The header discount amount is checked against the base
    ''' that GetDisNo returns for the totals text, then spread over the grid rows in proportion to
    ''' each row's total. Errors are swallowed, but SUMTotal always runs.
    ''' </summary>
    Private Sub GetDiscountAmount()
        Try
            If Me.BtnSave.Enabled = True Then
                Dim DisCount As Double = Val(GetDisNo(TxtTotals.Text))
                ' A zero base resets both discount boxes. An amount above the base shows MaxDiscN
                ' and also resets them.
                If DisCount = 0 Then
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0
                ElseIf Val(TxtDiscountAmount.Text) > DisCount Then
                    MessageBox.Show(GetMsg("MaxDiscN"), GetMsg("HeaderRepN"))
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0
                End If

                DisCount = Val(GetDisNo(TxtTotals.Text))
                For Each row As DataGridViewRow In DGVINVOICE.Rows
                    ' The placeholder new row has no data and would distort the distribution, so
                    ' it is skipped.
                    If row.IsNewRow Then Continue For
                    If DisCount = 0 Then
                        row.Cells("DiscountDetails").Value = 0
                    Else
                        ' Example: an amount of 50 on a base of 1000 gives a row with total 200 a
                        ' discount of 10. At 15% tax that row's tax is 28.5 and its net is 218.5.
                        row.Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountAmount.Text) / DisCount * Val(row.Cells("TotalDetails").Value), 4)
                    End If
                    row.Cells("TaxDetails").Value = Math.Round((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value) * 0.01, 4)
                    row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
                Next
            End If
        Catch ex As Exception
        End Try
        SUMTotal()
    End Sub

    Private Sub TxtDiscountAmount_Leave(sender As Object, e As EventArgs) Handles TxtDiscountAmount.Leave
        ' Locked discount boxes do not redistribute the discount when focus leaves them.
        If Not TxtDiscountAmount.ReadOnly Then
            GetDiscountAmount()
        End If
    End Sub

    ''' <summary>
    ''' Index 1 is customer mode: the customer combo replaces the fund, the card and name boxes are
    ''' disabled, and the payment type is fixed at its first entry. Any other index shows the fund
    ''' selector instead. While saving is enabled, the fund is preset to CashierPosID, or to the
    ''' first fund when that is "0".
    ''' </summary>
    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        If CmbTypeInvoice.SelectedIndex = 1 Then
            CmbFund.Visible = False
            CmbNameCustomers.Visible = True
            If currentLanguage = "ar-Sa" Then
                LblType.Text = "أسم العميل"
            ElseIf currentLanguage = "en-Us" Then
                LblType.Text = "Customer"
            End If
            TxtCardNo.Enabled = False
            TxtCustomerName.Enabled = False
            CmbTypePay.Enabled = False
            CmbTypePay.SelectedIndex = 0
        Else
            CmbTypePay.Enabled = True
            CmbFund.Visible = True
            CmbNameCustomers.Visible = False
            If currentLanguage = "ar-Sa" Then
                LblType.Text = "الصندوق/البنك"
            ElseIf currentLanguage = "en-Us" Then
                LblType.Text = "Cashier"
            End If
            TxtCardNo.Enabled = True
            TxtCustomerName.Enabled = True
            If BtnSave.Enabled = True Then
                If Not CashierPosID = "0" Then
                    CmbFund.SelectedValue = CashierPosID
                Else
                    CmbFund.SelectedIndex = 0
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Enter moves to the item number. Ctrl opens the customer search, limited by the current
    ''' invoice-type index. If a customer was chosen, the fields are copied from the search grid's
    ''' first selected row. On Error Resume Next lets a missing cell skip its assignment without
    ''' stopping the rest.
    ''' </summary>
    Private Sub CmbNameCustomers_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameCustomers.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
            Case Keys.ControlKey
                Dim SearchCust As New FrmSearchCustomerAll
                SearchCust.GETTypeNO(CmbTypeInvoice.SelectedIndex)
                SearchCust.ShowDialog()
                Dim values As String
                values = SearchCust.CustSearchNo
                If Not values.Trim = "" Then
                    CmbNameCustomers.SelectedValue = values
                    CmbNameCustomers.Text = SearchCust.CustSearchName
                    TxtTaxNo.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("TaxNo").Value.ToString
                    TxtAddress.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("PCAddress").Value.ToString
                    TxtCardNo.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("CardNo").Value.ToString()
                    TxtMobielNo.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("Mobile").Value.ToString()
                    ' Both TxtMobielNo and TxtMobileNo receive the mobile number.
                    TxtMobileNo.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("Mobile").Value.ToString()
                    TxtEmailCus.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("Email").Value.ToString()
                    TxtIdNo.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("IdnitityNo").Value.ToString()
                    TxtBulidNo.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("PCBulidNo").Value.ToString()
                    TxtSubNo.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("PCExtraNo").Value.ToString()
                    TxtDist.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("PCIDistrict").Value.ToString()
                    TxtZip.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("Zip").Value.ToString()
                    If IsDBNull(SearchCust.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value) OrElse Val(SearchCust.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString) = 0 Then
                        TxtCountryID.Text = "0"
                    Else
                        TxtCountryID.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString
                    End If
                    If IsDBNull(SearchCust.DGVINVOICE.SelectedRows(0).Cells("CityID").Value) OrElse Val(SearchCust.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString) = 0 Then
                        TxtCityID.Text = "0"
                    Else
                        TxtCityID.Text = SearchCust.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString
                    End If
                    TxtTypeIdnitityNo.Text = Val(SearchCust.DGVINVOICE.SelectedRows(0).Cells("TypeIdnitityNo").Value.ToString()).ToString()
                End If
                CmbNameCustomers.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Enter moves to the date picker when it is enabled, and otherwise skips ahead to the fund
    ''' selector.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        If DTInvoice.Enabled = False Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    CmbFund.Focus()
            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    DTInvoice.Focus()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Enter moves to the invoice type. Ctrl opens FrmSearchData with Frm "26", and a returned NOR
    ''' of "0" means nothing was picked, so the salesman stays unchanged.
    ''' </summary>
    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbTypeInvoice.Focus()
            Case Keys.ControlKey
                Dim AddSup As New FrmSearchData
                AddSup.Frm = "26"
                AddSup.ShowDialog()
                Dim values As String
                values = AddSup.NOR
                If Not values = "0" Then
                    CmbNameSalesman.SelectedValue = values
                End If
        End Select
    End Sub

    Private Sub CmbWarehoseName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    Private Sub BtnAddItem_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnAddItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Ctrl opens the item search when a name has been typed. Each row of the dialog's multi-select
    ''' table T is added through the normal add path. Otherwise the single selection fills item,
    ''' name, warehouse and batch, and focus moves to the unit.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemName.Text.Trim = "" Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If
            Case Keys.ControlKey
                If Not CmbItemName.Text.Trim = "" Then
                    Dim ShowSearchItems2 As New BasicData.FrmSearchItemsAll
                    ShowSearchItems2.GETITEMSNO(CmbItemName.Text, "")
                    ShowSearchItems2.ShowDialog()

                    If ShowSearchItems2.TbI.Tables("T").Rows.Count > 0 Then
                        Dim x As Integer
                        For x = 0 To ShowSearchItems2.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = ShowSearchItems2.TbI.Tables("T").Rows(x).Item("ItemIDI").ToString()
                            ' BarCodeAdd is set to "False" only while CmbItemNo_Leave runs for
                            ' each selected row. It is then restored, so the setting the user had
                            ' is kept.
                            Dim SavedBarCodeAdd As String = BarCodeAdd
                            BarCodeAdd = "False"
                            CmbItemNo_Leave(sender, e)
                            BarCodeAdd = SavedBarCodeAdd
                            CmbUnitName.SelectedValue = ShowSearchItems2.TbI.Tables("T").Rows(x).Item("UnitIDI").ToString()
                            CmbWarehoseName.SelectedValue = ShowSearchItems2.TbI.Tables("T").Rows(x).Item("WarehouseIDI").ToString()
                            CmbBatchNo.Text = ShowSearchItems2.TbI.Tables("T").Rows(x).Item("BatchNoI").ToString()
                            TxtQty.Text = Val(ShowSearchItems2.TbI.Tables("T").Rows(x).Item("QtyI").ToString())
                            ' The unit, warehouse, batch and quantity must be set before the add,
                            ' because BtnAddItem_Click is called once per selected row.
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If ShowSearchItems2.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = ShowSearchItems2.ItemSearchNo
                            CmbItemName.Text = ShowSearchItems2.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = ShowSearchItems2.WareSearchNo
                            CmbBatchNo.SelectedValue = ShowSearchItems2.BacthSearchNo
                        End If
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Enter skips the per-item discount when it is read-only and goes straight to tax.
    ''' </summary>
    Private Sub TxtPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtDiscountItems.ReadOnly = False Then
                    TxtDiscountItems.Focus()
                Else
                    TxtTaxItem.Focus()
                End If
        End Select

    End Sub

    Private Sub TxtDiscountItems_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtTaxItem.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Enter moves to an editable net amount, or otherwise to the add button.
    ''' </summary>
    Private Sub TxtTax_KeyUp(sender As Object, e As KeyEventArgs)
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtNetItems.ReadOnly = False Then
                    TxtNetItems.Focus()
                Else
                    Me.BtnAddItem.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A quantity of zero or less keeps focus in the box. Otherwise focus goes to the first
    ''' editable field of price or discount, and when both are read-only the item is added at once.
    ''' </summary>
    Private Sub TxtQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else
                    If TxtPrice.ReadOnly = False Then
                        TxtPrice.Focus()
                    Else
                        If TxtDiscountItems.ReadOnly = False Then
                            TxtDiscountItems.Focus()
                        Else
                            Me.BtnAddItems()
                        End If
                    End If
                End If
        End Select
    End Sub

End Class
