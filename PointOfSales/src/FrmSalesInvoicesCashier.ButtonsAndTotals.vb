' Handles the cashier invoice screen's keyboard shortcuts, switches the form between a browse
' state and an entry state, starts a new invoice, and recomputes invoice totals from the grid. An
' item code is placed in CmbItemNo, and then the name, unit, warehouse and batch lists are loaded
' from lookups before FillUnitPrice prices the line and BtnAddItems can add it. NEWRECORD clears
' the form, sets the next invoice number, date and time, and then calls BtnEnableFalse to enter
' the entry state. BTNENABLEDTRUE switches the form back to the browse state. SUMTotal reads the
' grid's Quantity, Price, DiscountDetails, TaxDetails, NetDetails and TaxPerItem cells, so the
' totals reflect the grid only as of its last call. State shared through form fields includes
' QtyNo, DeleteROW, TaxPerOld, T0 and T1.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports BasicData
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ECRLIB
Imports EInvoiceZatca
Imports SpanapiWrapper
Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only on the weighed-item path, which also skips the BarCodeAdd auto-add. It
    ''' returns False when the favourites button is hidden, when the map dialog gives no item, or
    ''' after a normal item load.
    ''' </summary>
    Private Function HandleFavoriteItemShortcut() As Boolean
        If BtnFav.Visible = False Then Return False
        Dim LS As New FrmItemsMap()
        LS.ShowDialog()
        ' An empty ItemNo from the dialog means nothing was picked, so focus goes back to the item
        ' box.
        If LS.ItemNo = "" Then
            CmbItemNo.Focus()
            Return False
        End If
        CmbItemNo.Text = LS.ItemNo
        If CmbItemNo.Text.Trim = "" Then Return False
        Dim cd As String = ""
        ' Only "ar-Sa" and "en-Us" are handled. With any other culture, cd stays empty and the
        ' code is treated as a barcode below.
        If currentLanguage = "ar-Sa" Then
            cd = GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
        ElseIf currentLanguage = "en-Us" Then
            cd = GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
        End If
        ' An empty name means the text did not match an ItemID. It is then tried as a unit
        ' barcode, then through GetBarcodeUnitItems("1"), and finally as a weighed item.
        If cd = "" Then
            If GetUnitBarcode(CmbItemNo.Text) = 1 Then
                GetBarcodeUnitItems("0")
                FillUnitPrice()
            Else
                If GetBarcodeUnitItems("1") = True Then
                    FillUnitPrice()
                Else
                    GetItemWeight(CmbItemNo.Text)
                    SHOWPHOTOITEMS()
                    Return True
                End If
            End If
        Else
            CmbItemName.Text = cd
            If currentLanguage = "ar-Sa" Then
                FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
            ElseIf currentLanguage = "en-Us" Then
                FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
            End If
            ' "0" means no fixed POS warehouse. Any other value selects that warehouse and locks
            ' the combo.
            If WarehousePosID <> "0" Then
                CmbWarehoseName.Enabled = False
                CmbWarehoseName.SelectedValue = WarehousePosID
            End If
            TxtQty.Text = 1
            FillUnitPrice()
            ' The batch list is loaded after the warehouse is chosen because GetBatchNo takes the
            ' selected warehouse as an argument.
            GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
            SHOWPHOTOITEMS()
        End If
        ' When the BarCodeAdd setting holds the string "True", the line is added at once without
        ' further input.
        If BarCodeAdd = "True" Then
            BtnAddItems()
        End If
        Return False
    End Function
    ''' <summary>
    ''' Loads the current grid row back into the entry controls. F3 then asks for a new quantity and
    ''' F6 asks for a net amount, both through FrmAddQuantity, before BtnAddItems runs. Rows where
    ''' OfferItem or SNo is not "0" are left untouched. DeleteROW and TxtIDDe record the row index
    ''' and record ID being edited.
    ''' </summary>
    Private Sub EditInvoiceLineByShortcut(ByVal keyData As Keys)
        ' An empty grid exits here. The lines after this read CurrentRow directly.
        If DGVINVOICE.Rows.Count = 0 Then Exit Sub
        If DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString <> "0" Then
            Exit Sub
        End If
        If DGVINVOICE.CurrentRow.Cells("SNo").Value.ToString <> "0" Then
            Exit Sub
        End If
        DeleteROW = DGVINVOICE.CurrentRow.Index.ToString
        TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
        CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
        If currentLanguage = "ar-Sa" Then
            CmbItemName.Text = GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
            FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
        ElseIf currentLanguage = "en-Us" Then
            CmbItemName.Text = GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
            FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
        End If
        ' The unit and warehouse lists are filled first so these SelectedValue assignments can
        ' match. The batch list is filled after the warehouse is set, and only then can the row's
        ' batch be selected.
        CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
        CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
        GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
        CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
        TxtQtyFill.Text = Val(DGVINVOICE.CurrentRow.Cells("QuantityFull").Value.ToString)
        TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
        TxtPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Price").Value.ToString), 4)
        TxtTaxItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxDetails").Value.ToString), 4)
        TxtTaxPerItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxPerItem").Value.ToString), 4)
        TxtCostPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString), 4)
        TxtPriceSalsman.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("OtherPrice").Value.ToString), 4)
        TxtDiscountItems.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("DiscountDetails").Value.ToString), 4)
        ' TaxPerOld keeps the row's AmountVan value as it was before the edit.
        TaxPerOld = DGVINVOICE.CurrentRow.Cells("AmountVan").Value.ToString
        TxtTaxCode.Text = DGVINVOICE.CurrentRow.Cells("TaxCode").Value.ToString
        If keyData = Keys.F3 Then
            Dim ADDQTY As New FrmAddQuantity
            ADDQTY.Ty = 0
            ADDQTY.ShowDialog()
            ' FrmAddQuantity reports through the shared QtyNo. A value of 0 or less keeps the
            ' row's quantity, yet BtnAddItems still runs. Resetting QtyNo to "0" afterwards stops
            ' the value being reused on the next shortcut.
            If Val(QtyNo) > 0 Then
                TxtQty.Text = Val(QtyNo)
            End If
            BtnAddItems()
            QtyNo = "0"
        ElseIf keyData = Keys.F6 Then
            ' The net amount is editable only with permission 608, set in BtnEnableFalse. Without
            ' it, F6 only clears the entry fields.
            If TxtNetItems.ReadOnly = False Then
                Dim DiscountAmount As New FrmAddQuantity
                DiscountAmount.Ty = 1
                DiscountAmount.ShowDialog()
                If Val(QtyNo) > 0 Then
                    TxtNetItems.Text = Val(QtyNo)
                    NetTotalItems()
                End If
                BtnAddItems()
                QtyNo = "0"
            Else
                ClearText()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Browse state: Add is shown, every text box and combo is disabled, and the grid fills the
    ''' form with its headers visible.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnAdd.Visible = True
        BtnFav.Visible = False
        BtnDelete.Enabled = False
        BtnSave.Enabled = False
        EnableFalseTextBox(Me)
        TxtTime.Enabled = False
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        PBS.Visible = False
    End Sub
    ''' <summary>
    ''' Entry state: inputs are enabled, and permission codes 497, 590, 591, 793 and 608 decide
    ''' which controls stay usable. The grid docks at the bottom with its headers hidden.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnAdd.Visible = False
        BtnFav.Visible = True
        BtnSave.Enabled = True
        EnableTrueTextBox(Me)
        ' EnableTrueTextBox has just enabled every text box at any depth, so these lines must come
        ' after it to keep the number, date and time locked.
        TxtInvoiceNo.Enabled = False
        DTInvoice.Enabled = False
        TxtTime.Enabled = False
        CmbTypeInvoice.Enabled = HasPermission(PermissionString, 497)
        BtnCashier.Enabled = HasPermission(PermissionString, 590)
        BtnReturnInvoice.Enabled = HasPermission(PermissionString, 591)
        BtnReturnAmount.Enabled = HasPermission(PermissionString, 793)
        If HasPermission(PermissionString, 608) Then
            TxtNetItems.ReadOnly = False
        Else
            TxtNetItems.ReadOnly = True
        End If
        ' "0" means no fixed salesman or cashier fund. Otherwise the value is preset and its combo
        ' is locked.
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.SelectedValue = SalesmanPosID
            CmbNameSalesman.Enabled = False
        End If
        If CashierPosID <> "0" Then
            CmbFund.SelectedValue = CashierPosID
            CmbFund.Enabled = False
        End If
        ClearText()
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        PriceType()
        PBS.Visible = True
    End Sub
    ''' <summary>
    ''' Recurses into each child before testing the control itself, so only TextBox and ComboBox
    ''' controls at any nesting depth are affected.
    ''' </summary>
    Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = False
            End If
        Next
    End Sub
    Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Any exception skips the remaining steps and is shown to the user, so later fields can stay unset.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            CLEARDATA()
            ClearText()
            TxtID.Text = ""
            FillGridAdju()
            ' The invoice number comes from MaxRecord8 on AllInvoices with FrmValue 9, scoped to
            ' the current branch and financial year.
            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 9, "BranchID", BranchID, "FinancialID", FinancialID)
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            TxtTime.Text = Format(Now, "HH:mm")
            BtnEnableFalse()
            ' Index 0 is the cash type. GetMinDateCustomers and GETPERCENTINVOICEUSER treat index
            ' 1 as credit.
            CmbTypeInvoice.SelectedIndex = 0
            ' Customer and address fields are reset before GetDeflutCustomer runs, so any default
            ' customer it applies is not overwritten.
            CmbNameCustomers.SelectedValue = 0
            CmbNameCustomers.Text = ""
            TxtCardNo.Text = ""
            TxtBulidNo.Text = ""
            TxtSubNo.Text = ""
            TxtDist.Text = ""
            TxtZip.Text = ""
            TxtCountryID.Text = "0"
            TxtCityID.Text = "0"
            TxtTypeIdnitityNo.Text = "0"
            DeletePermission()
            GetDeflutCustomer()
            OfferItems = GetOfferSales()
            PostGaid(UserLoginID)
            DisplayLEDCustomerWelcome("N", "0")
            CmbItemNo.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub CLEARDATA()
        ' Walks only the form's direct children, unlike the recursive enable helpers. Text boxes
        ' inside panels or group boxes are not cleared here.
        For Each control As Control In Controls
            If TypeOf control Is TextBox Or TypeOf control Is ComboBox Then control.Text = ""
        Next
        TsPeriodCustomer.Text = 0
        TxtCustomerBalance.Text = 0
        TsMaxCreditCustomers.Text = 0
        TxtPerCu.Text = 0
    End Sub
    ''' <summary>
    ''' Worked example: row A has qty 2, price 10, discount 1, TaxPerItem 15 and TaxDetails 2.85;
    ''' row B has qty 1, price 5, discount 0 and TaxPerItem 0. This gives Totals 25, Discount 1, T1
    ''' 19, T0 5, Vat1 20, Vat0 5, DiscountPer 4 and TaxPer 15.
    ''' </summary>
    Private Sub SUMTotal()
        TxtTotals.Text = "0"
        TxtDiscountAmount.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtNet.Text = "0"
        TxtQtyTotal.Text = "0"
        TxtVat0.Text = "0"
        TxtVat1.Text = "0"
        T0 = "0"
        T1 = "0"
        ' Running sums are kept in the text boxes themselves and re-read with Val on every row.
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            TxtTotals.Text = Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value) + Val(TxtTotals.Text)
            TxtDiscountAmount.Text = Val(row.Cells("DiscountDetails").Value) + Val(TxtDiscountAmount.Text)
            TxtTaxTotal.Text = Val(row.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            TxtNet.Text = Val(row.Cells("NetDetails").Value) + Val(TxtNet.Text)
            TxtQtyTotal.Text = Val(row.Cells("Quantity").Value) + Val(TxtQtyTotal.Text)
            ' Rows with a zero tax rate go to T0 and TxtVat0, and all others to T1 and TxtVat1. T0
            ' and T1 are net of discount, while the Vat boxes hold gross quantity times price.
            If Val(row.Cells("TaxPerItem").Value) = 0 Then
                T0 = Val(T0) + Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value) - Val(row.Cells("DiscountDetails").Value)
                TxtVat0.Text = Val(TxtVat0.Text) + Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value)
            Else
                T1 = Val(T1) + Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value) - Val(row.Cells("DiscountDetails").Value)
                TxtVat1.Text = Val(TxtVat1.Text) + Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value)
            End If
        Next
        ' Guards against dividing by zero when the grid is empty or all prices are zero.
        If Val(TxtTotals.Text) = 0 Then
            TxtDiscountPer.Text = 0
        Else
            TxtDiscountPer.Text = Math.Round(Val(TxtDiscountAmount.Text) * 100 / Val(TxtTotals.Text), 2)
        End If
        ' The tax percentage is measured against the discounted taxable base T1, not against the
        ' gross total.
        If Val(T1) = 0 Then
            TxtTaxPer.Text = 0
        Else
            TxtTaxPer.Text = Math.Round(Val(TxtTaxTotal.Text) * 100 / Val(T1), 1)
        End If
        ' Values are rounded to 2 places and then formatted by GetDis. The discount amount is
        ' rounded only and does not pass through GetDis.
        TxtQtyTotal.Text = GetDis(Math.Round(Val(TxtQtyTotal.Text), 2))
        TxtTotals.Text = GetDis(Math.Round(Val(TxtTotals.Text), 2))
        TxtDiscountAmount.Text = Math.Round(Val(TxtDiscountAmount.Text), 2)
        TxtTaxTotal.Text = GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))
        TxtNet.Text = GetDis(Math.Round(Val(TxtNet.Text), 2))
        ' Searching by invoice number is disabled while the grid holds any line.
        If Val(DGVINVOICE.Rows.Count) > 0 Then
            TxtSeachInNo.Enabled = False
        Else
            TxtSeachInNo.Enabled = True
        End If
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Returns "0" unless the invoice is credit (index 1) and the customer has an open invoice;
    ''' errors are shown and give an empty string.
    ''' </summary>
    Function GetMinDateCustomers() As String
        Dim dd As String
        Try
            ' bb sums the vouchers with FrmValueVoucher 2 and TypeDoc 1 that are matched to each
            ' due-date invoice. An invoice counts as open when NetTotal minus that sum, rounded to
            ' 2 places, is above zero.
            Dim bb As String = "isnull((Select Sum(VoucherAmount) from ViewAllVouchers_VouchersDetails where  ViewAllVouchers_VouchersDetails.InvoiceNo=ViewDueDate.InvoiceID and FrmValueVoucher=2 and ViewAllVouchers_VouchersDetails.BranchID=ViewDueDate.BranchID and ViewAllVouchers_VouchersDetails.FinancialID=ViewDueDate.FinancialID and ViewAllVouchers_VouchersDetails.TypeDoc=1),0)"
            dd = "0"
            If CmbTypeInvoice.SelectedIndex = 1 Then
                Using connectionn = New SqlConnection(SqlConstring)
                    connectionn.Open()
                    Using cmd = New SqlCommand("Select Min(DateGr) As Date from ViewDueDate where BranchID = @BranchID and FinancialID=@FinancialID And Round((NetTotal-" & bb & "),2)>0 and PrCuID=@PrCuID", connectionn)
                        cmd.Parameters.AddWithValue("@BranchID", BranchID)
                        cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                        ' The customer ID is passed as a string taken from the combo's
                        ' SelectedValue.
                        cmd.Parameters.AddWithValue("@PrCuID", Convert.ToString(CmbNameCustomers.SelectedValue))
                        Using myreader = cmd.ExecuteReader
                            If myreader.Read Then
                                dd = myreader("Date").ToString
                            End If
                        End Using
                    End Using
                End Using
                ' When no rows match, Min returns NULL and reads back as an empty string, which
                ' fails IsDate and becomes "0".
                If IsDate(dd) = False Then
                    dd = "0"
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
            dd = ""
        End Try
        Return dd
    End Function
    ''' <summary>
    ''' Returns DiscountUser's result for cash (index 0) or credit (index 1). For any other index, a
    ''' is never assigned and Nothing is returned.
    ''' </summary>
    Function GETPERCENTINVOICEUSER()
        Dim a
        If CmbTypeInvoice.SelectedIndex = 0 Then
            a = DiscountUser(UserLoginID, "DiscountCash", 0)
        ElseIf CmbTypeInvoice.SelectedIndex = 1 Then
            a = DiscountUser(UserLoginID, "DiscountCredit", 1)
        End If
        Return a
    End Function

End Class
