' Handles item entry, customer selection, salesman warehouse rules and return-type switching on
' the sales-return invoice form. Leaving the item number or name box looks the text up in the
' current language. If that finds nothing, it tries the unit barcode path and then the item search
' dialog, whose chosen rows are fed back through CmbItemNo_Leave and BtnAddItem_Click. A found
' item refills the unit and warehouse combos for BranchID. The warehouse is then locked to a
' salesman's goods, pinned to WarehousePosID, or set by ApplyReturnWarehouseToCombo. Customer
' selection loads account data into the shared ClsCust fields, ProTax and the VAT combos, and
' TaxTypeAmount then recomputes every grid row before SUMTotal. GETRETURNSALES decides whether an
' invoice date still falls inside the configured return window.
Imports System.Drawing.Printing
Imports Accounting.ClsTreasuryTransactions
Imports EInvoiceZatca
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.Data.SqlClient
Imports System.Windows.Forms.ComboBox
Imports BasicData.ClsCust
Imports BasicData.ClsItems


Partial Public Class FrmReturnSalesInvoices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resolves the typed item number to a name in the UI language. Only "ar-Sa" and "en-Us" are
    ''' handled, so any other currentLanguage leaves DS empty and sends even a valid number down the
    ''' barcode and search path.
    ''' </summary>
    Private Sub CmbItemNo_Leave(sender As Object, e As EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.Text.Trim <> "" Then
                Dim DS As String = ""

                If currentLanguage = "ar-Sa" Then
                    DS = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    DS = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If
                If DS = "" Then
                    ' When GetUnitBarcode returns 1, GetBarcodeUnitItems("0") runs and the unit
                    ' handler fires whatever it returns. Otherwise the unit handler fires only
                    ' when GetBarcodeUnitItems("1") reports success, and failure falls through to
                    ' the search dialog.
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") = True Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            Dim ItemSearch As New BasicData.FrmSearchItemsAll
                            ItemSearch.GETITEMSNO("", CmbItemNo.Text)
                            ItemSearch.ShowDialog()
                            ' Each row the dialog collected becomes one invoice line. The
                            ' recursive CmbItemNo_Leave call comes first because it refills the
                            ' unit and warehouse lists, and setting their values before that
                            ' refill would lose them. The row's unit, warehouse, batch and
                            ' quantity are applied afterwards, and BtnAddItem_Click adds the line.
                            If ItemSearch.TbI.Tables("T").Rows.Count > 0 Then
                                For J = 0 To ItemSearch.TbI.Tables("T").Rows.Count - 1
                                    CmbItemNo.Text = ItemSearch.TbI.Tables("T").Rows(J)("ItemIDI").ToString
                                    CmbItemNo_Leave(sender, e)
                                    CmbUnitName.SelectedValue = ItemSearch.TbI.Tables("T").Rows(J)("UnitIDI").ToString
                                    CmbWarehoseName.SelectedValue = ItemSearch.TbI.Tables("T").Rows(J)("WarehouseIDI").ToString
                                    CmbBatchNo.Text = ItemSearch.TbI.Tables("T").Rows(J)("BatchNoI").ToString
                                    TxtQty.Text = Val(ItemSearch.TbI.Tables("T").Rows(J)("QtyI").ToString)
                                    BtnAddItem_Click(sender, e)
                                Next J
                            Else
                                ' With no collected rows, the dialog's single pick is used. An
                                ' empty ItemSearchNo means nothing was chosen, so focus returns to
                                ' the item box for another try.
                                If ItemSearch.ItemSearchNo.Trim = "" Then
                                    CmbItemNo.Focus()
                                Else
                                    CmbItemNo.Text = ItemSearch.ItemSearchNo
                                    CmbItemName.Text = ItemSearch.ItemSearchName
                                    CmbItemNo.Focus()
                                    CmbUnitName.Focus()
                                    CmbWarehoseName.SelectedValue = ItemSearch.WareSearchNo
                                    CmbBatchNo.SelectedValue = ItemSearch.BacthSearchNo
                                End If
                            End If
                            ItemSearch.Dispose()
                        End If
                    End If
                Else
                    ' Found: the unit list holds only units defined for this item in the current
                    ' branch. The extra "Qty" column is passed through to FILLCOMBOBOXUNIT8.
                    CmbItemName.Text = DS
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    End If
                    ' VB's Or and And evaluate both sides, so GetSalesmanHisGoods runs even when
                    ' no salesman ("0") is selected. The normal warehouse list is used when there
                    ' is no salesman or the call returns 0. Any other result locks the combo to
                    ' the salesman's own goods.
                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                        If currentLanguage = "ar-Sa" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        ElseIf currentLanguage = "en-Us" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        End If
                        ' A nonzero WarehousePosID pins and disables the warehouse. Otherwise
                        ' ApplyReturnWarehouseToCombo chooses it.
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        Else
                            ApplyReturnWarehouseToCombo()
                        End If
                    Else
                        CmbWarehoseName.Enabled = False
                        ' Simple style lets the combo show the "SalesmanWareN" message as text
                        ' even though it is not a list entry. SelectedValue 0 marks that no real
                        ' warehouse is chosen.
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0
                    End If
                    ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so
                    ' both handlers are called directly to refresh data that depends on the unit
                    ' and warehouse.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            ' SearchAutoItem runs on every leave, even with an empty box. The empty Catch means
            ' any failure above leaves the fields partly filled with no message.
            SearchAutoItem()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Switches the keyboard input language to match the UI language while an item name is typed.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors CmbItemNo_Leave in the other direction: it looks up the number from the name in the
    ''' current language. There is no barcode attempt, so an unknown name goes straight to the
    ''' search dialog, prefilled with the name instead of the number.
    ''' </summary>
    Private Sub CmbItemName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim <> "" Then
                Dim DS As String = ""
                If currentLanguage = "ar-Sa" Then
                    DS = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    DS = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If
                If DS = "" Then
                    Dim ItemSearch As New BasicData.FrmSearchItemsAll
                    ItemSearch.GETITEMSNO(CmbItemName.Text, "")
                    ItemSearch.ShowDialog()
                    If ItemSearch.TbI.Tables("T").Rows.Count > 0 Then
                        For J = 0 To ItemSearch.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = ItemSearch.TbI.Tables("T").Rows(J)("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = ItemSearch.TbI.Tables("T").Rows(J)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = ItemSearch.TbI.Tables("T").Rows(J)("WarehouseIDI").ToString
                            CmbBatchNo.Text = ItemSearch.TbI.Tables("T").Rows(J)("BatchNoI").ToString
                            TxtQty.Text = Val(ItemSearch.TbI.Tables("T").Rows(J)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next J
                    Else
                        If ItemSearch.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = ItemSearch.ItemSearchNo
                            CmbItemName.Text = ItemSearch.ItemSearchName
                            CmbItemNo.Focus()
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = ItemSearch.WareSearchNo
                            CmbBatchNo.SelectedValue = ItemSearch.BacthSearchNo
                        End If
                    End If
                    ItemSearch.Dispose()
                Else
                    ' The number is written before the combos are filled because both FILL calls
                    ' filter by CmbItemNo.Text.
                    CmbItemNo.Text = DS
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    End If
                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                        If currentLanguage = "ar-Sa" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        ElseIf currentLanguage = "en-Us" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        End If
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        Else
                            ApplyReturnWarehouseToCombo()
                        End If
                    Else
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0
                    End If
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            SearchAutoItem()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' While the invoice is editable, price type index 3 forces invoice type index 1, which in turn
    ''' fires CmbTypeInvoice_SelectedIndexChanged. PriceType runs in every case, including read-only
    ''' display.
    ''' </summary>
    Private Sub CmbPrice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPrice.SelectedIndexChanged
        If BtnSave.Enabled = True Then
            If CmbPrice.SelectedIndex = 3 Then
                CmbTypeInvoice.SelectedIndex = 1
            End If
        End If
        PriceType()
    End Sub
    ''' <summary>
    ''' Re-runs the customer handler first so customer rules apply to the new invoice type.
    ''' </summary>
    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        CmbNameCustomers_SelectedIndexChanged(sender, e)
        If BtnSave.Enabled = True Then
            ' Invoice type 0 lets the fund and payment type be used. The fund is pinned to
            ' CashierPosID when that is set, but only overwritten when X is False or the fund is
            ' empty. Payment type is enabled only with permission 544. Any other type disables
            ' both and resets payment type to index 0.
            If CmbTypeInvoice.SelectedIndex = 0 Then
                If CashierPosID <> "0" Then
                    If X = False Or CmbFund.Text = "" Then CmbFund.SelectedValue = CashierPosID
                    CmbFund.Enabled = False
                Else
                    CmbFund.Enabled = True
                End If
                CmbTypePay.Enabled = ClsPer.HasPermission(PermissionString, 544)
            Else
                CmbFund.Enabled = False
                CmbTypePay.Enabled = False
                CmbTypePay.SelectedIndex = 0
            End If
        End If
    End Sub
    Private Sub CmbNameSalesman_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.Leave
        Try
            ' Salesman "0" restores the warehouse combo to its list style.
            If CmbNameSalesman.SelectedValue <> "0" Then
                ' Same three-way warehouse rule as the item handlers. It also restores
                ' DropDownList style and enables the combo, undoing the Simple-style lock left by
                ' a previous salesman who carries his own goods.
                If Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0 Then
                    CmbWarehoseName.Enabled = True
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    Else
                        ApplyReturnWarehouseToCombo()
                    End If
                Else
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                    CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                    CmbWarehoseName.SelectedValue = 0
                End If
            Else
                CmbWarehoseName.Enabled = True
                CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                Else
                    ApplyReturnWarehouseToCombo()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' GetCustomerData must run first because it sets ProTax and CmbCategoryVat, which
    ''' TaxTypeAmount reads for every row.
    ''' </summary>
    Private Sub CmbNameCustomers_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameCustomers.Leave
        GetCustomerData()
        TaxTypeAmount()
    End Sub
    ''' <summary>
    ''' Recomputes tax and net for every grid row while the invoice is editable. Example: Quantity
    ''' 2, Price 50, DiscountDetails 10, AmountVan 15 gives TaxDetails (100 - 10) * 15 * 0.01 =
    ''' 13.5. With TotalDetails 100, NetDetails becomes 100 - 10 + 13.5 = 103.5.
    ''' </summary>
    Sub TaxTypeAmount()
        If BtnSave.Enabled = True Then
            If (CmbItemNo.Text.Trim <> "") Then CmbItemNo.Focus()
            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                ' Tax applies only when both the customer (ProTax) and the branch (BranchProTax)
                ' are taxable and the VAT category is index 2. Any other case zeroes the tax and
                ' blanks the code.
                If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                    Row.Cells("TaxDetails").Value = 0
                    Row.Cells("TaxPerItem").Value = 0
                    Row.Cells("TaxCode").Value = ""
                Else
                    If CmbCategoryVat.SelectedIndex = 2 Then
                        Row.Cells("TaxCode").Value = Row.Cells("ItemTaxCode").Value
                        Row.Cells("TaxPerItem").Value = Row.Cells("AmountVan").Value
                        ' The tax base is Quantity * Price minus discount, computed afresh, not
                        ' the TotalDetails cell used for NetDetails below.
                        Row.Cells("TaxDetails").Value = Math.Round((Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value) - Val(Row.Cells("DiscountDetails").Value)) * Val(Row.Cells("TaxPerItem").Value) * 0.01, 4)
                    Else
                        Row.Cells("TaxDetails").Value = 0
                        Row.Cells("TaxPerItem").Value = 0
                        Row.Cells("TaxCode").Value = ""
                    End If
                End If
                Row.Cells("NetDetails").Value = Math.Round(Val(Row.Cells("TotalDetails").Value) - Val(Row.Cells("DiscountDetails").Value) + Val(Row.Cells("TaxDetails").Value), 4)
            Next
        End If
        ' SUMTotal runs even when the invoice is not editable, so the totals always reflect the
        ' grid.
        SUMTotal()
    End Sub

    ''' <summary>
    ''' For invoice type 1 the customer must be a real list entry. Free text shows a message and is
    ''' cleared, after which SelectedValue is Nothing, so the defaults below are applied.
    ''' </summary>
    Public Sub GetCustomerData()
        Try
            If CmbNameCustomers.Text.Trim <> "" Then
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    If CmbNameCustomers.SelectedValue Is Nothing Then
                        MessageBox.Show(Clsmain.GetMsg("CustomerNoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                        CmbNameCustomers.Text = ""
                        CmbNameCustomers.Focus()
                    End If
                End If
                If CmbNameCustomers.SelectedValue IsNot Nothing Then
                    If CmbNameCustomers.SelectedValue <> 0 Then ' if customer is selected
                        ' GetAccountsTree fills the shared ClsCust fields, so those fields
                        ' describe the customer last loaded.
                        ClsCust.GetAccountsTree(CmbNameCustomers.SelectedValue, "0", BranchID)
                        If ClsCust.CustomerStats Then
                            ProTax = ClsCust.CustomerTypeTax
                            CmbPrice.SelectedIndex = ClsCust.CustomerPriceTypeID
                            ' Setting SelectedValue in code does not raise CmbNameSalesman.Leave,
                            ' so the warehouse lock is not re-evaluated here. Setting CmbPrice
                            ' above does raise its SelectedIndexChanged handler.
                            CmbNameSalesman.SelectedValue = ClsCust.CustomerSalesmanID
                            LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
                            ' No customer tax number gives VAT invoice type 1, and a tax number
                            ' gives type 0. ProTax 0 selects VAT category 3, which TaxTypeAmount
                            ' treats as untaxed.
                            If ClsCust.CustomerTaxNo = "" Then CmbTypeInvoiceVat.SelectedIndex = 1 Else CmbTypeInvoiceVat.SelectedIndex = 0
                            If ProTax = 0 Then
                                CmbCategoryVat.SelectedIndex = 3
                            Else
                                CmbCategoryVat.SelectedIndex = 2
                            End If
                            ' When the customer has no salesman, the POS salesman is used if one
                            ' is configured.
                            If CmbNameSalesman.SelectedValue = 0 Then
                                If SalesmanPosID <> "0" Then
                                    CmbNameSalesman.SelectedValue = SalesmanPosID
                                End If
                            End If
                            FillCustomerBranch(CmbNameCustomers.SelectedValue)
                        Else
                            MessageBox.Show(Clsmain.GetMsg("CustomerNotActive"), Clsmain.GetMsg("HeaderRepN"))
                            CmbNameCustomers.Focus()
                            GetDeflutCustomer()
                        End If
                    Else
                        GetDeflutCustomer()
                    End If
                Else
                    GetDeflutCustomer()
                End If
            Else
                GetDeflutCustomer()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Resets the form and the shared ClsCust fields to a walk-in customer: taxable (ProTax 1,
    ''' category 2), price type 0 and zero balance. CustomerStats is True so the reset state counts
    ''' as active. The VAT invoice type follows TxtTaxNo, not a customer record.
    ''' </summary>
    Public Sub GetDeflutCustomer()
        If TxtTaxNo.Text = "" Then CmbTypeInvoiceVat.SelectedIndex = 1 Else CmbTypeInvoiceVat.SelectedIndex = 0
        CmbCategoryVat.SelectedIndex = 2
        CmbPrice.SelectedIndex = 0
        LblCustomerBalance.Text = Val(0)
        PointPerDiscount = Val(0)
        ProTax = Val(1)
        CustomerID = 0
        ClsCust.CustomerName = ""
        ClsCust.CustomerTaxNo = ""
        ClsCust.CustomerAddress = ""
        ClsCust.CustomerBal = 0
        ClsCust.CustomerPerDis = 0
        ClsCust.CustomerMaxBal = 0
        ClsCust.CustomerBulidNo = ""
        ClsCust.CustomerExtraNo = ""
        ClsCust.CustomerEmail = ""
        ClsCust.CustomerCity = ""
        ClsCust.CustomerStats = True
        ClsCust.CustomerPCType = 0
        ClsCust.CustomerTypeTax = 1
        ClsCust.CustomerSpOffersID = 0
        ClsCust.CustomerPriceTypeID = 0
        ClsCust.CustomerSalesmanID = 0
        ClsCust.CustomerIdnNo = ""
    End Sub
    ''' <summary>
    ''' On Enter, return type 0 goes to the source invoice number and any other type skips straight
    ''' to the invoice type.
    ''' </summary>
    Private Sub CmbTypeReturn_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeReturn.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbTypeReturn.SelectedIndex = 0 Then
                    TxtInvoiceSalesNo.Focus()
                Else
                    CmbTypeInvoice.Focus()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' While editable, index 1 is a return without a source invoice: customer, price, discount, tax
    ''' and branch fields open, and any linked invoice number and SalesInvoicePreparationID are
    ''' cleared. Index 0 reverses this. The invoice number becomes editable and the values it loads
    ''' stay read-only.
    ''' </summary>
    Sub typeReturn()
        If BtnSave.Enabled = True Then ' Type Return
            If CmbTypeReturn.SelectedIndex = 1 Then
                CmbNameCustomers.Enabled = True
                TxtInvoiceSalesNo.ReadOnly = True
                TxtPrice.ReadOnly = False
                TxtInvoiceSalesNo.Text = ""
                SalesInvoicePreparationID = 0
                TxtContractNo.Enabled = True
                TxtPurchaseOrderNo.Enabled = True
                CmbBranchCustomer.Enabled = True
                TxtDiscountAmount.ReadOnly = False
                TxtDiscountPer.ReadOnly = False
                TxtTaxPerItem.Enabled = True
                CmbCategoryVat.Enabled = True
            Else
                CmbNameCustomers.Enabled = False
                TxtInvoiceSalesNo.ReadOnly = False
                TxtContractNo.Enabled = False
                TxtPrice.ReadOnly = True
                TxtPurchaseOrderNo.Enabled = False
                CmbBranchCustomer.Enabled = False
                TxtDiscountAmount.ReadOnly = True
                TxtDiscountPer.ReadOnly = True
                TxtTaxPerItem.Enabled = False
                CmbCategoryVat.Enabled = False
            End If
            If CmbItemNo.Text <> "" Then CmbItemNo.Focus()
        End If
    End Sub
    Private Sub CmbTypeReturn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeReturn.SelectedIndexChanged
        typeReturn()
    End Sub
    ''' <summary>
    ''' With return type 0, Enter does not move on until an invoice number has been typed.
    ''' </summary>
    Private Sub TxtInvoiceSalesNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceSalesNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbTypeReturn.SelectedIndex = 0 Then
                    If TxtInvoiceSalesNo.Text.Trim = "" Then
                        TxtInvoiceSalesNo.Focus()
                        Exit Sub
                    End If
                    CmbItemNo.Focus()
                Else
                    CmbTypePay.Focus()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Loads the typed invoice only when editable and return type is 0. Clearing the number drops
    ''' the card number, points discount and preparation link tied to the old invoice.
    ''' </summary>
    Private Sub TxtInvoiceSalesNo_Leave(sender As Object, e As EventArgs) Handles TxtInvoiceSalesNo.Leave
        Try
            If BtnSave.Enabled = True Then
                If TxtInvoiceSalesNo.Text <> "" Then
                    If CmbTypeReturn.SelectedIndex = 0 Then
                        LoadDispayInvoicesReturn()
                    End If
                Else
                    TxtCardNo.Text = ""
                    PointPerDiscount = Val(0)
                    SalesInvoicePreparationID = 0
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns "YES" or "NO" as an untyped Object. CmbTypePay index 0 reads the afterDays setting,
    ''' and any other index reads WarningDaysCh. Only the first matching row is used.
    ''' </summary>
    Public Function GETRETURNSALES(ByVal DATEINVOICE As String)
        Try
            ' YES is the default. It stays when no setting row matches (that return limit is
            ' switched off). When any step throws, the result is NO.
            GETRETURNSALES = "YES"
            Using Cn As New SqlConnection(SqlConstring)
                Cn.Open()
                Dim CmdA2 As String
                If CmbTypePay.SelectedIndex = 0 Then
                    CmdA2 = "SELECT afterDays as Da FROM SettingSystem where InvoiceReturn='True'"
                Else
                    CmdA2 = "SELECT WarningDaysCh as Da FROM SettingSystem where InvoiceReturnCh='True'"
                End If
                Using CmdS As New SqlCommand(CmdA2, Cn)
                    Using DrA As SqlDataReader = CmdS.ExecuteReader
                        If DrA.Read() Then
                            ' The comparison is strict. With Da 14, an invoice dated 10 days ago
                            ' gives YES, while one dated exactly 14 days ago gives NO. A
                            ' DATEINVOICE string that cannot be read as a date throws and ends in
                            ' the Catch.
                            If Date.Today < DateAdd("d", CDbl(DrA("Da").ToString), DATEINVOICE) Then
                                GETRETURNSALES = "YES"
                            Else
                                GETRETURNSALES = "NO"
                            End If
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            GETRETURNSALES = "NO"
        End Try
    End Function

End Class
