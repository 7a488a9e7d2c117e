' Handles editing, header checks and line-item checks for an order form whose lines sit in the
' DGVINVOICE grid. BTNEDITRECORD starts an edit: it checks permission, disables the buttons,
' clears the line-entry fields and keeps the date, net amount and row count from before the edit.
' Validations checks the header and ends by recomputing totals. ValidationsData checks one entered
' line against item, stock and price rules. IsValis can find a matching plain row, and EditInvoice
' writes the entry fields into a row; SerialNoR, NotesItemR, EmpID and TaxPerOld are form-level
' values that EditInvoice copies into the row and ClearText resets.
Imports System.Data.SqlClient
Imports Classes
Partial Public Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the displayed invoices, then updates the record count.
    ''' </summary>
    Public Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()
    End Sub
    ''' <summary>
    ''' Editing needs a loaded document number. Without permission 581 the PIN confirmation dialog
    ''' must be passed, and a P value of 0 on that dialog cancels the edit.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If Not ClsPer.HasPermission(PermissionString, 581) Then
            Dim frm As New Classes.FrmConfimPasswordPIN()
            frm.ShowDialog()
            If frm.P = 0 Then
                Exit Sub
            End If
        End If
        ' After X is set and the buttons are disabled, the line-entry fields are cleared so the
        ' next item entry starts empty.
        X = True
        BtnEnableFalse()
        ClearText()
        CmbItemNo.Focus()
        ' DateBefer, AmountBefer and RecordBefer keep the date, net amount and grid row count as
        ' they were when editing began.
        DateBefer = DTInvoice.Text
        AmountBefer = TxtNet.Text
        RecordBefer = DGVINVOICE.Rows.Count
    End Sub
    ''' <summary>
    ''' Header checks run in a fixed order and stop at the first failure, focusing the control at
    ''' fault. The result stays True and SUMTotal runs only when every check passes.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            Return False
        End If
        If CmbNameCustomers.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbCustomerN"), Clsmain.GetMsg("HeaderRepN"))
            CmbNameCustomers.Focus()
            Return False
        End If

        ' Invoice type index 1 needs a customer actually picked from the list. Typed text with no
        ' SelectedValue is rejected and cleared.
        If CmbTypeInvoice.SelectedIndex = 1 Then
            If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.Text.Trim = "" Then
                MessageBox.Show(Clsmain.GetMsg("CustomerNoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                CmbNameCustomers.Text = ""
                CmbNameCustomers.Focus()
                Return False
            End If
        End If
        ' Invoice type index 0 needs a cash fund.
        If CmbFund.Text.Trim = "" And CmbTypeInvoice.SelectedIndex = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CashFundN"), Clsmain.GetMsg("HeaderRepN"))
            CmbFund.Focus()
            Return False
        End If
        ' An unparsable date fails without a message; only focus moves.
        If Not IsDate(DTInvoice.Text) Then
            DTInvoice.Focus()
            Return False
        End If

        ' Loads the start and end of the financial year for FinancialID into CLsYear before the
        ' date is compared with them.
        Call CLsYear.GetFinancialYear(FinancialID)
        If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
            MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
            DTInvoice.Focus()
            Return False
        End If

        ' A salesman value of 0 is accepted only with permission 499.
        If CmbNameSalesman.SelectedValue = 0 Then
            If Not ClsPer.HasPermission(PermissionString, 499) Then
                MessageBox.Show(Clsmain.GetMsg("SelectSalesmanN"), Clsmain.GetMsg("HeaderRepN"))
                CmbNameSalesman.Focus()
                Return False
            End If
        End If

        ' The read-only number box skips this check. When the box is editable, the number must not
        ' already exist in AllInvoices for this branch, financial year and form value 38; any
        ' count other than "0" rejects it.
        If TxtInvoiceNo.ReadOnly = True Then
        Else
            If Clsmain.GetCount9("AllInvoices", "FrmValue", 38, "BranchID", BranchID, "FinancialID", FinancialID, "InvoiceID", TxtInvoiceNo.Text) = "0" Then
            Else
                MessageBox.Show(Clsmain.GetMsg("NoFoundDocN"), Clsmain.GetMsg("HeaderRepN"))
                TxtInvoiceNo.Focus()
                Return False
            End If
        End If
        ' When SelectCostCenterID is "True", a cost center other than "0" is required.
        If (SelectCostCenterID = "True" And CmbCostCenter.SelectedValue = "0") Then
            MessageBox.Show(Clsmain.GetMsg("SelectCostCenter"), Clsmain.GetMsg("HeaderRepN"))
            CmbCostCenter.Focus()
            Return False
        End If
        SUMTotal()
    End Function

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub

    Private Sub BTNUNDORECORD()
        ' Only a Yes answer sets X to False, re-enables the buttons and moves to the last record.
        If MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
        End If
    End Sub
    Private Sub BtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the entry fields into grid row ROW. Any exception is swallowed, so cells set before
    ''' the failure keep their new values and no message is shown.
    ''' </summary>
    Public Function EditInvoice(ByVal ROW As Integer)
        Try
            Me.DGVINVOICE.Rows(ROW).Cells("ItemID").Value = Me.CmbItemNo.Text
            ' With a batch selected, the display name becomes the item name, " # " and the batch,
            ' e.g. "Soap # B12".
            If CmbBatchNo.SelectedValue = "" Then
                Me.DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = Me.CmbItemName.Text
            Else
                Me.DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = Me.CmbItemName.Text & " # " & CmbBatchNo.SelectedValue

            End If

            Me.DGVINVOICE.Rows(ROW).Cells("UnitID").Value = Me.CmbUnitName.SelectedValue
            ' An empty warehouse selection is stored as 0.
            If Len(Me.CmbWarehoseName.SelectedValue) = 0 Then
                Me.DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = 0
            Else
                Me.DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = Me.CmbWarehoseName.SelectedValue
            End If
            Me.DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = Me.CmbBatchNo.SelectedValue
            ' Price keeps 4 decimals and the tax rate keeps 2.
            Me.DGVINVOICE.Rows(ROW).Cells("Price").Value = Math.Round(Val(Me.TxtPrice.Text), 4)
            Me.DGVINVOICE.Rows(ROW).Cells("TaxPerItem").Value = Math.Round(Val(Me.TxtTaxPerItem.Text), 2)
            Me.DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(Me.TxtQtyFill.Text)
            Me.DGVINVOICE.Rows(ROW).Cells("TaxCode").Value = Me.TxtTaxCode.Text

            Me.DGVINVOICE.Rows(ROW).Cells("AmountVan").Value = Val(TaxPerOld)
            Me.DGVINVOICE.Rows(ROW).Cells("SerialNo").Value = SerialNoR
            Me.DGVINVOICE.Rows(ROW).Cells("NotesItem").Value = NotesItemR
            Me.DGVINVOICE.Rows(ROW).Cells("EmployeeID").Value = EmpID

            ' Non-empty DeleteROW: quantity, discount and tax replace the row's values, and net =
            ' total − discount + tax. Example: quantity 3 at price 10 with discount 2 and tax 4.2
            ' gives total 30 and net 32.2.
            If DeleteROW <> "" Then
                Me.DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(Me.TxtQty.Text)
                Me.DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                Me.DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountItems.Text), 4)
                Me.DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round(Val(TxtTaxItem.Text), 4)
                Me.DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            Else
                ' Empty DeleteROW: the entry's quantity and discount are added to the row's, and
                ' tax is recomputed from the new total less discount at the TxtTaxPerItem
                ' percentage. Example: 2 + 3 at price 10 gives total 50; with discount 5 and rate
                ' 15, tax = 45 × 15 × 0.01 = 6.75 and net = 51.75.
                Me.DGVINVOICE.Rows(ROW).Cells("Quantity").Value += Val(Me.TxtQty.Text)
                Me.DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                Me.DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(TxtDiscountItems.Text), 4)
                Me.DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)) * Val(Me.TxtTaxPerItem.Text) * 0.01, 4)
                Me.DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            End If

            ' Passes the row's final quantity, not the entered one, with the item, unit, warehouse
            ' and batch.
            loadDispalyItemJoin(Me.CmbItemNo.Text, CmbUnitName.SelectedValue, Val(Me.DGVINVOICE.Rows(ROW).Cells("Quantity").Value), Me.CmbWarehoseName.SelectedValue, "1", Me.CmbBatchNo.SelectedValue)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Resets the line-entry fields and the per-line values that EditInvoice copies into the grid;
    ''' EmpID and TaxPerOld go to 0.
    ''' </summary>
    Public Sub ClearText()
        Me.TxtQty.Text = ""
        Me.TxtPrice.Text = ""
        Me.TxtDiscountItems.Text = ""
        Me.TxtNetItems.Text = ""
        Me.TxtTaxItem.Text = ""
        Me.TxtTaxPerItem.Text = ""
        Me.CmbItemNo.Text = ""
        Me.CmbItemName.Text = ""
        Me.TxtCostPrice.Text = ""
        TxtTaxCode.Text = ""
        SerialNoR = ""
        NotesItemR = ""
        EmpID = 0
        TaxPerOld = 0
    End Sub

    ''' <summary>
    ''' Sets the unit and warehouse combo cells from the stored IDs and colours each row except the
    ''' new-row placeholder. OfferItem other than "0" puts ImageList1 image 0 in Delete and makes
    ''' the row light green. Otherwise ProductItem other than "0" makes it pink, and the rest are
    ''' white.
    ''' </summary>
    Private Sub FillData()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Not row.IsNewRow Then
                row.Cells("CmbUnitD").Value = row.Cells("UnitID").Value
                row.Cells("CmbWare").Value = row.Cells("WarehouseID").Value
                If row.Cells("OfferItem").Value <> "0" Then
                    row.Cells("Delete").Value = ImageList1.Images(0)
                    row.DefaultCellStyle.BackColor = System.Drawing.Color.LightGreen
                Else
                    If row.Cells("ProductItem").Value <> "0" Then
                        row.DefaultCellStyle.BackColor = System.Drawing.Color.Pink
                    Else
                        row.DefaultCellStyle.BackColor = System.Drawing.Color.White
                    End If

                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns, as text, the index of the first row with OfferItem and ProductItem both "0" whose
    ''' item, unit, warehouse and batch equal i, i1, i2 and i3. Price is compared through Val, so
    ''' "10" matches "10.00". Returns "" when no row matches or an exception occurs.
    ''' </summary>
    Public Function IsValis(ByVal i As String, ByVal i1 As String, ByVal i2 As String, ByVal i3 As String, ByVal Price As String) As String
        Try
            IsValis = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("OfferItem").Value = "0" And row.Cells("ProductItem").Value = "0" Then
                    If row.Cells("ItemID").Value = i And row.Cells("UnitID").Value = i1 And row.Cells("WareHouseID").Value = i2 And row.Cells("BatchNo").Value = i3 And Val(row.Cells("Price").Value) = Val(Price) Then
                        IsValis = row.Cells("ItemID").RowIndex.ToString
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    Public Function ValidationsData() As Boolean
        ' Looks up the item by code and unit for BranchID and writes the resolved code back into
        ' CmbItemNo. The checks that follow stop at the first failure with a message.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, "5")
        CmbItemNo.Text = ClsItem.ItemCodeID
        ValidationsData = True
        ' An empty ItemCodeID means no item matched the code and unit.
        If ClsItem.ItemCodeID = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            Return False
        End If
        ' ItemStats "1" blocks the item.
        If ClsItem.ItemStats = "1" Then
            MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            Return False
        End If

        If Len(Me.CmbItemName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            Me.CmbItemName.Focus()
            Return False
        End If

        If Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            CmbUnitName.Focus()
            Return False
        End If

        If CmbWarehoseName.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            Return False
        End If

        ' GetActiveItemsW returning "1" blocks the item for this warehouse, branch and batch.
        If Clsmain.GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) = "1" Then
            MessageBox.Show(Clsmain.GetMsg("ItemStop"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            Return False
        End If

        ' Rejecting a zero quantity here gives the per-unit divisions below a nonzero divisor.
        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            Me.CmbWarehoseName.Focus()
            Return False
        End If
        If Val(TxtPrice.Text) < 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterPriceItemN"), Clsmain.GetMsg("HeaderRepN"))
            Me.TxtQty.Focus()
            Return False
        End If

        ' A zero TxtQtyFill value is rejected.
        If Val(TxtQtyFill.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN"))
            Me.TxtQtyFill.Focus()
            Return False
        End If

        If Val(TxtNetItems.Text) < 0 Then
            MessageBox.Show(Clsmain.GetMsg("ItemTotalLessThanZero"), Clsmain.GetMsg("HeaderRepN"))
            Me.TxtNetItems.Focus()
            Return False
        End If
        ' Unit price before tax is (net − tax) / quantity, rounded to 2 places; e.g. (115 − 15) /
        ' 4 = 25. Below the cost price, permission 287 lets the user confirm; otherwise the line
        ' is rejected.
        If Math.Round((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text), 2) < Math.Round(Val(TxtCostPrice.Text), 2) Then
            If ClsPer.HasPermission(PermissionString, 287) Then
                If MessageBox.Show(Clsmain.GetMsg("EnterCostN") & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Else
                    Return False
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("EnterCostN"), Clsmain.GetMsg("HeaderRepN"))
                Me.TxtPrice.Focus()
                Return False
            End If
        End If

        ' The same unit price is checked against ItemMinSalesPrics. With permission 809, answering
        ' No resets TxtPrice to that minimum at 4 decimals and returns False. Without the
        ' permission the line is rejected.
        If Math.Round((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text), 2) < Math.Round(Val(ClsItem.ItemMinSalesPrics), 2) Then
            If ClsPer.HasPermission(PermissionString, 809) Then
                If MessageBox.Show(Clsmain.GetMsg("MinPrice") & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Else
                    Me.TxtPrice.Text = Math.Round(Val(ClsItem.ItemMinSalesPrics), 4)
                    Return False
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("MinPrice"), Clsmain.GetMsg("HeaderRepN"))
                TxtPrice.Focus()
                Return False
            End If
        End If
        ' Item types 1 and 6 skip the quantity check. For other types, GetQuantity returning True
        ' sets the result to False and focuses TxtQty.
        If ClsItem.ItemType = 1 Or ClsItem.ItemType = 6 Then

        Else
            If GetQuantity() = True Then
                ValidationsData = False
                TxtQty.Focus()
            Else
            End If
        End If

    End Function


End Class
