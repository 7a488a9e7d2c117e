' Handles the customer and keyboard side of the sales invoice form: loading a chosen customer,
' recomputing per-line tax, and moving focus through the entry fields. GetCustomerData reads the
' customer's account into ClsCust and copies pricing, tax, salesman, VAT type and credit period
' onto the form, or falls back to GetDeflutCustomer; DueDataCustomer then derives the due date
' from that credit period. ProTax, set by both customer paths, and CmbCategoryVat decide in
' TaxTypeAmount whether each grid row carries tax, after which SUMTotal refreshes the totals. The
' KeyUp handlers step focus along a fixed order on Enter and use the Ctrl key to open search
' dialogs or to show and hide optional fields.
Imports System.ComponentModel
Imports Classes
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Inventory_Stocks
Imports PointOfSales.BasicData
Imports PointOfSales.Reports
Imports PointOfSales.Reports.RPT
Partial Public Class FrmSalesInvoices
    Inherits Form

    ''' <summary>
    ''' Rows are reworked only while BtnSave is enabled, but SUMTotal runs either way, so totals are
    ''' refreshed even when the grid is left untouched.
    ''' </summary>
    Public Sub TaxTypeAmount()
        If BtnSave.Enabled = True Then
            If CmbItemNo.Text.Trim <> "" Then
                CmbItemNo.Focus()
            End If
            For Each dgvr As DataGridViewRow In DGVINVOICE.Rows
                ' Tax is cleared for the row when either the customer flag ProTax or the branch
                ' flag BranchProTax is zero; both must be non-zero before the VAT category is
                ' looked at.
                If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                    dgvr.Cells("TaxDetails").Value = 0
                    dgvr.Cells("TaxPerItem").Value = 0
                    dgvr.Cells("TaxCode").Value = ""
                Else
                    ' Any category other than index 2 clears tax, including index 3, which
                    ' GetCustomerData picks when the customer's tax flag is zero.
                    If CmbCategoryVat.SelectedIndex = 2 Then 'Standard
                        dgvr.Cells("TaxCode").Value = dgvr.Cells("ItemTaxCode").Value
                        dgvr.Cells("TaxPerItem").Value = dgvr.Cells("AmountVan").Value
                        ' Tax is charged on the discounted line value, not on TotalDetails.
                        ' Example: Quantity 3, Price 10, DiscountDetails 5 and a rate of 15 in
                        ' AmountVan give (30 - 5) * 15 * 0.01 = 3.75, rounded to four decimals.
                        dgvr.Cells("TaxDetails").Value = Math.Round(((Val(dgvr.Cells("Quantity").Value) * Val(dgvr.Cells("Price").Value)) - Val(dgvr.Cells("DiscountDetails").Value)) * Val(dgvr.Cells("TaxPerItem").Value) * 0.01, 4)
                    Else
                        dgvr.Cells("TaxDetails").Value = 0
                        dgvr.Cells("TaxPerItem").Value = 0
                        dgvr.Cells("TaxCode").Value = ""
                    End If
                End If
                ' Net is worked out for every row, taxed or not. Example: TotalDetails 30,
                ' DiscountDetails 5 and TaxDetails 3.75 give 28.75; with tax cleared the same row
                ' gives 25.
                dgvr.Cells("NetDetails").Value = Math.Round(Val(dgvr.Cells("TotalDetails").Value) - Val(dgvr.Cells("DiscountDetails").Value) + Val(dgvr.Cells("TaxDetails").Value), 4)
            Next
        End If
        SUMTotal()
    End Sub
    ''' <summary>
    ''' This fills the invoice from the chosen customer or falls back to GetDeflutCustomer. Any
    ''' exception is shown, and the fields are reset to the defaults before DueDataCustomer runs.
    ''' </summary>
    Public Sub GetCustomerData()
        Try
            If CmbNameCustomers.Text.Trim <> "" Then
                ' For invoice type index 1, a typed name that matches no list entry (SelectedValue
                ' missing or zero) is refused with a message and the name is cleared; the checks
                ' below then take the default path.
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.SelectedValue = 0 Then
                        MessageBox.Show(Clsmain.GetMsg("CustomerNoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                        CmbNameCustomers.Text = ""
                        CmbNameCustomers.Focus()
                    End If
                End If
                If CmbNameCustomers.SelectedValue IsNot Nothing Then
                    If CmbNameCustomers.SelectedValue <> 0 Then
                        ' Loads the customer's account data for the current branch into the
                        ' ClsCust fields that the following lines read.
                        ClsCust.GetAccountsTree(CmbNameCustomers.SelectedValue, "0", BranchID)
                        ' CustomerStats false marks an inactive customer, who gets a message and
                        ' the walk-in defaults instead of their own data.
                        If ClsCust.CustomerStats = True Then
                            LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
                            TxtPerCu.Text = ClsCust.CustomerPerDis
                            ProTax = ClsCust.CustomerTypeTax
                            CustOffer = ClsCust.CustomerSpOffersID
                            CmbPrice.SelectedIndex = ClsCust.CustomerPriceTypeID
                            CmbNameSalesman.SelectedValue = ClsCust.CustomerSalesmanID
                            TxtIdNo.Text = ClsCust.CustomerIdnNo
                            ' A customer with no tax number gets a simplified VAT invoice (index
                            ' 1); one with a tax number gets index 0.
                            If ClsCust.CustomerTaxNo = "" Then
                                CmbTypeInvoiceVat.SelectedIndex = 1 'simplifide 
                            Else
                                CmbTypeInvoiceVat.SelectedIndex = 0
                            End If
                            TsPeriodCustomer.Text = Val(ClsCust.CustomerPeriod)
                            TsMaxCreditCustomers.Text = Val(ClsCust.CustomerMaxBal)
                            ' The VAT category follows the customer's tax flag, so an exempt
                            ' customer later has every row's tax cleared by TaxTypeAmount.
                            If Val(ProTax) = 0 Then
                                CmbCategoryVat.SelectedIndex = 3 'Exempt
                            Else
                                CmbCategoryVat.SelectedIndex = 2
                            End If
                            ' When the customer has no salesman of their own, the point of sale's
                            ' fixed salesman is used, unless that is also "0".
                            If CmbNameSalesman.SelectedValue = 0 Then
                                If SalesmanPosID <> "0" Then
                                    CmbNameSalesman.SelectedValue = SalesmanPosID
                                End If
                            End If
                            ' Reloads the customer-branch list so it only offers branches of the
                            ' customer just chosen.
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
            ' Runs after both the customer and default paths, so the due date uses either the
            ' customer's period or the default period of 0.
            DueDataCustomer()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            CmbNameCustomers.Focus()
            GetDeflutCustomer()
            DueDataCustomer()
        End Try
    End Sub
    ''' <summary>
    ''' The due date is the invoice date plus TsPeriodCustomer days, shown as yyyy/MM/dd; a period
    ''' of 30 gives a date 30 days after the invoice date. If the period is not a number or the date
    ''' cannot be parsed, the error is swallowed and DTDue keeps its old value.
    ''' </summary>
    Public Sub DueDataCustomer()
        Try
            DTDue.Text = Format(DateAdd("d", CInt(TsPeriodCustomer.Text), DTInvoice.Text), "yyyy/MM/dd")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Restores the walk-in customer settings. The VAT invoice type comes from TxtTaxNo, which the
    ''' customer search can fill, so a searched customer with a tax number still gets a standard
    ''' invoice.
    ''' </summary>
    Public Sub GetDeflutCustomer()
        If TxtTaxNo.Text = "" Then
            CmbTypeInvoiceVat.SelectedIndex = 1 'simplifide 
        Else
            CmbTypeInvoiceVat.SelectedIndex = 0 'standard
        End If
        ' The category is Standard and ProTax is 1, so TaxTypeAmount charges tax on walk-in sales
        ' as long as the branch tax flag is also non-zero.
        CmbCategoryVat.SelectedIndex = 2
        CmbTaxExempReason.Enabled = False
        CmbPrice.SelectedIndex = 0
        LblCustomerBalance.Text = 0
        TxtPerCu.Text = 0
        ProTax = 1
        CustOffer = "0"
        TsPeriodCustomer.Text = 0
        TsMaxCreditCustomers.Text = 0

        ' Clears every ClsCust field so no data from a previously chosen customer carries over.
        ' CustomerStats True and CustomerTypeTax 1 match the defaults set on the form above.
        ClsCust.CustomerID = 0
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
    ''' Both ids pass through Val before being joined into the SQL, so a non-numeric customer id
    ''' becomes 0 and matches only branches stored with customer 0.
    ''' </summary>
    Public Sub FillCustomerBranch(CustID As String)
        Dim sSQL As String
        Dim DT As New DataSet
        sSQL = "SELECT ID,PCName,PCName FROM CustomersBranch where  BranchID=" & Val(BranchID) & " and CustomerID=" & Val(CustID) & ""
        Clsmain.filldataset(CmbBranchCustomer, DT, sSQL, "2")
        CmbBranchCustomer.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' When a salesman is chosen and GetSalesmanHisGoods returns 0, the warehouse can be picked,
    ''' unless the point of sale has a fixed WarehousePosID, which is selected and locked.
    ''' </summary>
    Private Sub CmbNameSalesman_Leave(sender As Object, e As EventArgs) Handles CmbNameSalesman.Leave
        Try
            If CmbNameSalesman.SelectedValue <> "0" Then
                If Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0 Then
                    CmbWarehoseName.Enabled = True
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                Else
                    ' Any non-zero result turns the warehouse box into a disabled Simple combo
                    ' that shows a message text with value 0. CmbUnitName_KeyUp then skips
                    ' straight to the quantity.
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                    CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                    CmbWarehoseName.SelectedValue = 0
                End If
            Else
                ' With no salesman, the warehouse is handled the same way as for a salesman
                ' without own goods. Any exception in this handler is swallowed.
                CmbWarehoseName.Enabled = True
                CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves on to the editable net amount, or to the add button when net is read-only.
    ''' </summary>
    Private Sub TxtTaxPerItem_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTaxPerItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtNetItems.ReadOnly = False Then
                    TxtNetItems.Focus()
                Else
                    BtnAddItem.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' When the invoice date is locked, Enter skips the date and goes to the invoice type.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        If DTInvoice.Enabled = False Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    CmbTypeInvoice.Focus()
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
    ''' Enter closes the item loop by going back to the invoice type. Ctrl opens the salesman
    ''' search, and a returned NOR of "0" means nothing was picked, so the current salesman is kept.
    ''' </summary>
    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbTypeInvoice.Focus()
            Case Keys.ControlKey
                Dim strMessage As New FrmSearchData
                strMessage.Frm = "26"
                strMessage.ShowDialog()
                If strMessage.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = strMessage.NOR
                End If
        End Select
    End Sub

    Private Sub CmbBatchNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' A batch list with exactly one entry is hidden and focus goes to quantity; otherwise the
    ''' batch box is shown for a choice. Ctrl toggles the batch box by hand.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbBatchNo.Items.Count = 1 Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
            Case Keys.ControlKey
                If LblBatchNo.Visible = True Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' After a line is added, Enter starts the next cycle at the salesman field.
    ''' </summary>
    Private Sub BtnAddItem_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnAddItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbNameSalesman.Focus()
        End Select
    End Sub

    Private Sub BtnNew_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()
        End Select
    End Sub

    Private Sub CmbPayments_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbPayments.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbNameCustomers.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter goes on to the customer branch. Ctrl opens a customer search limited to the current
    ''' invoice type and copies the chosen row's contact and address fields onto the form.
    ''' </summary>
    Private Sub CmbNameCustomers_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameCustomers.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbBranchCustomer.Focus()
            Case Keys.ControlKey
                Dim strMessage As New FrmSearchCustomerAll
                strMessage.GETTypeNO(CmbTypeInvoice.SelectedIndex)
                strMessage.ShowDialog()
                If strMessage.CustSearchNo.Trim() <> "" Then
                    CmbNameCustomers.SelectedValue = strMessage.CustSearchNo
                    CmbNameCustomers.Text = strMessage.CustSearchName
                    ' Each line reads the search grid's first selected row. Under On Error Resume
                    ' Next, any line that fails is skipped and the rest still run.
                    TxtTaxNo.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("TaxNo").Value.ToString
                    TxtAddress.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("PCAddress").Value.ToString
                    TxtCardNo.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("CardNo").Value.ToString
                    TxtMobielNo.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("Mobile").Value.ToString
                    TxtEmailCus.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("Email").Value.ToString
                    TxtIdNo.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("IdnitityNo").Value.ToString
                    TxtBulidNo.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("PCBulidNo").Value.ToString
                    TxtSubNo.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("PCExtraNo").Value.ToString
                    TxtDist.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("PCIDistrict").Value.ToString
                    TxtZip.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("Zip").Value.ToString
                    ' A missing or zero country id is stored as "0", and city is handled the same
                    ' way below, so later code always gets a number.
                    If IsDBNull(strMessage.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value) OrElse Val(strMessage.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString) = 0 Then
                        TxtCountryID.Text = "0"
                    Else
                        TxtCountryID.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString
                    End If
                    If IsDBNull(strMessage.DGVINVOICE.SelectedRows(0).Cells("CityID").Value) OrElse Val(strMessage.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString) = 0 Then
                        TxtCityID.Text = "0"
                    Else
                        TxtCityID.Text = strMessage.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString
                    End If
                    TxtTypeIdnitityNo.Text = Val(strMessage.DGVINVOICE.SelectedRows(0).Cells("TypeIdnitityNo").Value.ToString).ToString
                End If
                ' Focus goes back to the customer box whether or not a customer was picked.
                CmbNameCustomers.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Invoice type index 0 goes to the payment method next; any other type goes straight to the
    ''' customer.
    ''' </summary>
    Private Sub CmbTypeInvoice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    CmbPayments.Focus()
                Else
                    CmbNameCustomers.Focus()
                End If
        End Select
    End Sub

    Private Sub CmbPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbNameSalesman.Focus()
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
    ''' Enter goes to the per-item tax rate when it is shown, otherwise on toward net or add. Ctrl
    ''' shows or hides that rate only while the invoice can still be saved.
    ''' </summary>
    Private Sub TxtTaxItem_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTaxItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtTaxPerItem.Visible = True Then
                    TxtTaxPerItem.Focus()
                Else
                    If TxtNetItems.ReadOnly = False Then
                        TxtNetItems.Focus()
                    Else
                        BtnAddItem.Focus()
                    End If
                End If
            Case Keys.ControlKey
                If BtnSave.Enabled Then
                    If TxtTaxPerItem.Visible = True Then
                        LblPerTax.Visible = False
                        TxtTaxPerItem.Visible = False
                    Else
                        LblPerTax.Visible = True
                        TxtTaxPerItem.Visible = True
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter goes to the salesman price when it is shown, else to the line discount. Ctrl toggles
    ''' the salesman price only with permission 345 and only while saving is enabled.
    ''' </summary>
    Private Sub TxtPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If (TxtPriceSalsman.Visible = True) Then
                    TxtPriceSalsman.Focus()
                Else
                    TxtDiscountItems.Focus()
                End If
            Case Keys.ControlKey
                If BtnSave.Enabled = True Then
                    If ClsPer.HasPermission(PermissionString, 345) Then 'سعر المندوب
                        If TxtPriceSalsman.Visible = True Then
                            LblPriceSalesman.Visible = False
                            TxtPriceSalsman.Visible = False
                        Else
                            LblPriceSalesman.Visible = True
                            TxtPriceSalsman.Visible = True
                        End If
                    End If
                End If


        End Select
    End Sub

    ''' <summary>
    ''' Enter stays on an empty item name; otherwise it moves to the unit.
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
            ' Ctrl searches by name. A search that returns rows in table "T" adds each as its own
            ' invoice line: it sets the item number, runs CmbItemNo_Leave for it, sets unit,
            ' warehouse, batch and quantity, then calls BtnAddItem_Click.
            Case Keys.ControlKey

                If CmbItemName.Text.Trim <> "" Then
                    Dim strMessage As New FrmSearchItemsAll
                    strMessage.GETITEMSNO(CmbItemName.Text, "")
                    strMessage.ShowDialog()
                    If strMessage.TbI.Tables("T").Rows.Count > 0 Then
                        For r As Integer = 0 To strMessage.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = strMessage.TbI.Tables("T").Rows(r)("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = strMessage.TbI.Tables("T").Rows(r)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = strMessage.TbI.Tables("T").Rows(r)("WarehouseIDI").ToString
                            CmbBatchNo.Text = strMessage.TbI.Tables("T").Rows(r)("BatchNoI").ToString
                            TxtQty.Text = Val(strMessage.TbI.Tables("T").Rows(r)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        ' With no rows in "T", a single pick fills the item, warehouse and batch
                        ' and focus goes to the unit; an empty pick keeps focus on the name.
                        If strMessage.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = strMessage.ItemSearchNo
                            CmbItemName.Text = strMessage.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = strMessage.WareSearchNo
                            CmbBatchNo.SelectedValue = strMessage.BacthSearchNo
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' When GetUnitBarcode reports 1 for the entered code, focus goes to the unit. Otherwise an
    ''' empty code keeps focus, so Enter on a blank number does nothing.
    ''' </summary>
    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                Else
                    If CmbItemNo.Text.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbUnitName.Focus()
                    End If
                End If
            ' Ctrl works like the name search above but looks up by item number; several rows each
            ' become their own invoice line.
            Case Keys.ControlKey
                If CmbItemNo.Text.Trim <> "" Then
                    Dim strMessage As New FrmSearchItemsAll
                    strMessage.GETITEMSNO("", CmbItemNo.Text)
                    strMessage.ShowDialog()
                    If strMessage.TbI.Tables("T").Rows.Count > 0 Then
                        For r As Integer = 0 To strMessage.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = strMessage.TbI.Tables("T").Rows(r)("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = strMessage.TbI.Tables("T").Rows(r)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = strMessage.TbI.Tables("T").Rows(r)("WarehouseIDI").ToString
                            CmbBatchNo.Text = strMessage.TbI.Tables("T").Rows(r)("BatchNoI").ToString
                            TxtQty.Text = Val(strMessage.TbI.Tables("T").Rows(r)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If strMessage.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                        Else
                            CmbItemNo.Text = strMessage.ItemSearchNo
                            CmbItemName.Text = strMessage.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = strMessage.WareSearchNo
                            CmbBatchNo.SelectedValue = strMessage.BacthSearchNo
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter will not leave a zero or negative quantity. Ctrl toggles the bonus quantity and
    ''' focuses it when shown.
    ''' </summary>
    Private Sub TxtQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else
                    TxtPrice.Focus()
                End If
            Case Keys.ControlKey
                If TxtBounsQty.Visible = True Then
                    LblQtyBouns.Visible = False
                    TxtBounsQty.Visible = False
                Else
                    LblQtyBouns.Visible = True
                    TxtBounsQty.Visible = True
                    TxtBounsQty.Focus()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' A disabled warehouse (fixed by the point of sale or tied to the salesman's own goods) is
    ''' skipped and focus goes to the quantity.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbWarehoseName.Enabled = False Then
                    TxtQty.Focus()
                Else
                    CmbWarehoseName.Focus()

                End If
        End Select
    End Sub

    ''' <summary>
    ''' The empty branch lets digits 0-9 (codes 48-57) through. Code 46 (the dot) and 8 (backspace)
    ''' are also allowed, and every other key is blocked by setting e.Handled.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDiscountAmount.KeyPress
        Try
            If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
            ElseIf (Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8) Then
                Exit Sub
            Else : e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enter in either discount field goes straight to the save button.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountAmount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                BtnSave.Focus()

        End Select
    End Sub

    Private Sub TxtDiscountPer_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountPer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                BtnSave.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' The percent is turned into an amount of the figure Clsmain.GetDisNo reads from TxtTotals.
    ''' Example: 200 at 5 percent gives 200 * 5 * 0.01 = 10, rounded to four decimals, and
    ''' GetDiscountAmount then uses that amount.
    ''' </summary>
    Private Sub TxtDiscountPer_Leave(sender As Object, e As EventArgs) Handles TxtDiscountPer.Leave
        TxtDiscountAmount.Text = Math.Round(Val(Clsmain.GetDisNo(TxtTotals.Text)) * Val(TxtDiscountPer.Text) * 0.01, 4)
        GetDiscountAmount()
    End Sub

    ''' <summary>
    ''' Leaving the amount field only calls GetDiscountAmount; the percent field is not recalculated
    ''' here.
    ''' </summary>
    Private Sub TxtDiscountAmount_Leave(sender As Object, e As EventArgs) Handles TxtDiscountAmount.Leave
        GetDiscountAmount()
    End Sub
End Class
