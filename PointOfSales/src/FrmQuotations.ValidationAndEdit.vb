Partial Public Class FrmQuotations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls the quotation's edit and undo modes, checks the header and the item entry, and
    ''' writes an entered item into the grid. Validations checks the header fields in order and ends
    ''' by calling SUMTotal. ValidationsData loads the item into ClsItem through GetItemsUintPrice,
    ''' then checks the entry fields. IsValis and IsValisJoin return the index of an existing line,
    ''' and EditInvoice updates that line. The shared DeleteROW decides whether EditInvoice replaces
    ''' a line's values or adds to them. The edit flag X and the DateBefer, AmountBefer and
    ''' RecordBefer snapshot are shared with the rest of the form.
    ''' </summary>
    Public Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()
    End Sub
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(GetMsg("SelectEditDocN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' Without permission 581 the PIN dialog must return a nonzero P, or the edit is abandoned.
        If ClsPer.HasPermission(PermissionString, 581) = False Then
            Dim FrmConfimPasswordPIN As New Classes.FrmConfimPasswordPIN
            FrmConfimPasswordPIN.ShowDialog()
            If FrmConfimPasswordPIN.P = 0 Then Exit Sub
        End If
        ' X marks edit mode. BTNUNDORECORD sets it back to False.
        X = True
        ' The date, net and line count are captured before ClearText. ClearText resets only the
        ' entry fields, so these still hold the loaded record's values.
        DateBefer = DTInvoice.Text : AmountBefer = TxtNet.Text : RecordBefer = DGVINVOICE.Rows.Count
        BtnEnableFalse()
        ClearText()
        CmbItemNo.Focus()
    End Sub
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub
    Private Sub BTNUNDORECORD()
        ' Yes is the default button, so pressing Enter confirms the undo.
        If MessageBox.Show(GetMsg("UndoDocNo"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
            X = False
            BTNENABLEDTRUE()
            ' Buttons are re-enabled before the form moves to the last record.
            BTNLASTRECORD()
        End If
    End Sub
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub

    Public Function Validations() As Boolean
        ' Each failed check returns False at once, so focus goes to the first bad field. SUMTotal
        ' is reached only when every check passes, so the totals are refreshed just before a save
        ' continues.
        Validations = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(GetMsg("SelectDocNoN"), GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus() : Return False
        End If
        ' An invalid date only moves focus and shows no message.
        If Not IsDate(DTInvoice.Text) Then
            DTInvoice.Focus() : Return False
        End If
        ' A customer is required only for invoice type index 1. A name typed without a matching
        ' list entry fails because SelectedValue stays Nothing.
        If CmbTypeInvoice.SelectedIndex = 1 Then
            If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.Text.Trim = "" Then
                MessageBox.Show(GetMsg("CustomerNoFoundN"), GetMsg("HeaderRepN"))
                CmbNameCustomers.Text = "" : CmbNameCustomers.Focus() : Return False
            End If
        End If
        ' GetFinancialYear loads DateStartYear and DateEndYear into CLsYear, so it must run before
        ' the range check.
        CLsYear.GetFinancialYear(FinancialID)
        If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
            MessageBox.Show(GetMsg("DateNotInYearN"), GetMsg("HeaderRepN"))
            DTInvoice.Focus() : Return False
        End If
        ' A salesman value of 0 is accepted only for users with permission 499.
        If CmbNameSalesman.SelectedValue = 0 Then
            If ClsPer.HasPermission(PermissionString, 499) = False Then
                MessageBox.Show(GetMsg("SelectSalesmanN"), GetMsg("HeaderRepN"))
                CmbNameSalesman.Focus() : Return False
            End If
        End If
        ' The cost center check applies only when SelectCostCenterID is the text "True".
        If SelectCostCenterID = "True" And CmbCostCenter.SelectedValue = "0" Then
            MessageBox.Show(GetMsg("SelectCostCenter"), GetMsg("HeaderRepN"))
            CmbCostCenter.Focus() : Return False
        End If
        SUMTotal()
    End Function

    Function ValidationsData() As Boolean
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, "5")
        ' The typed code is replaced by the resolved ItemCodeID. An unknown item therefore empties
        ' the field and fails the check below.
        CmbItemNo.Text = ClsItem.ItemCodeID
        ValidationsData = True
        If ClsItem.ItemCodeID = "" Then
            MessageBox.Show(GetMsg("CmbItemNameNotN"), GetMsg("HeaderRepN"))
            CmbItemNo.Focus() : Return False
        End If
        If ClsItem.ItemStats = "1" Then
            MessageBox.Show(GetMsg("NotActive"), GetMsg("HeaderRepN"))
            CmbItemNo.Focus() : Return False
        End If
        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbItemNameN"), GetMsg("HeaderRepN"))
            CmbItemName.Focus() : Return False
        End If
        If Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbUnitN"), GetMsg("HeaderRepN"))
            CmbUnitName.Focus() : Return False
        End If
        If CmbWarehoseName.Text.Trim = "" Then
            MessageBox.Show(GetMsg("CmbWareN"), GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus() : Return False
        End If
        ' Val gives 0 for non-numeric text, so text is rejected as well as zero. A zero price is
        ' accepted; only a negative one is rejected.
        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(GetMsg("EnterQunatityN"), GetMsg("HeaderRepN"))
            TxtQty.Focus() : Return False
        End If
        If Val(TxtPrice.Text) < 0 Then
            MessageBox.Show(GetMsg("EnterPriceItemN"), GetMsg("HeaderRepN"))
            TxtPrice.Focus() : Return False
        End If
        If Val(TxtQtyFill.Text) = 0 Then
            MessageBox.Show(GetMsg("NotAddQuelZeroN"), GetMsg("HeaderRepN"))
            TxtQtyFill.Focus() : Return False
        End If
        ' A quoted unit price (net before tax) under the item's minimum sales price needs permission 577.
        If Math.Round(((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text)), 2) < Math.Round(Val(ClsItem.ItemMinSalesPrics), 2) Then
            If Not ClsPer.HasPermission(PermissionString, 577) Then
                MessageBox.Show(GetMsg("MinPrice"), GetMsg("HeaderRepN"))
                TxtPrice.Focus() : Return False
            End If
        End If
    End Function

    ''' <summary>Writes the item fields into an existing line: a line being edited (DeleteROW) takes the new values, another matching line adds the quantity.</summary>
    Public Function EditInvoice(ROW As Integer)
        ' Any exception ends the update quietly. Cells written before the failure keep their new
        ' values.
        Try
            Dim R As DataGridViewRow = DGVINVOICE.Rows(ROW)
            R.Cells("ItemID").Value = CmbItemNo.Text
            ' Appending "" turns a Nothing batch into an empty string, so no batch is treated like
            ' an empty one.
            If CmbBatchNo.SelectedValue & "" = "" Then
                R.Cells("CmbItemNameD").Value = CmbItemName.Text
            Else
                R.Cells("CmbItemNameD").Value = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
            End If
            R.Cells("UnitID").Value = CmbUnitName.SelectedValue
            R.Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
            R.Cells("BatchNo").Value = CmbBatchNo.SelectedValue & ""
            R.Cells("Price").Value = Math.Round(Val(TxtPrice.Text), 4)
            R.Cells("TaxPerItem").Value = Math.Round(Val(TxtTaxPerItem.Text), 4)
            R.Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
            R.Cells("CostPrice").Value = Math.Round(Val(TxtCostPrice.Text), 4)
            R.Cells("TaxCode").Value = TxtTaxCode.Text
            ' When replacing, tax is taken as entered in TxtTaxItem. When merging, it is
            ' recomputed from the line's new total and discount.
            If DeleteROW <> "" Then
                R.Cells("Quantity").Value = Val(TxtQty.Text)
                R.Cells("QuantityBouns").Value = Val(TxtBounsQty.Text)
                R.Cells("TotalDetails").Value = Math.Round(Val(R.Cells("Quantity").Value) * Val(R.Cells("Price").Value), 4)
                R.Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountItems.Text), 4)
                R.Cells("TaxDetails").Value = Math.Round(Val(TxtTaxItem.Text), 4)
            Else
                ' When merging, amounts add to the line. An existing 2 plus an entered 3 gives 5,
                ' rounded to 3 decimals, and the discounts are summed.
                R.Cells("Quantity").Value = Math.Round(Val(R.Cells("Quantity").Value) + Val(TxtQty.Text), 3)
                R.Cells("QuantityBouns").Value = Val(R.Cells("QuantityBouns").Value) + Val(TxtBounsQty.Text)
                R.Cells("TotalDetails").Value = Math.Round(Val(R.Cells("Quantity").Value) * Val(R.Cells("Price").Value), 4)
                R.Cells("DiscountDetails").Value = Math.Round(Val(R.Cells("DiscountDetails").Value) + Val(TxtDiscountItems.Text), 4)
                ' Tax is charged after the discount: total 200, discount 20 at 15% gives 27.
                R.Cells("TaxDetails").Value = Math.Round((Val(R.Cells("TotalDetails").Value) - Val(R.Cells("DiscountDetails").Value)) * Val(TxtTaxPerItem.Text) * 0.01, 4)
            End If
            ' Net is total minus discount plus tax. With the figures above, 200 − 20 + 27 = 207.
            R.Cells("NetDetails").Value = Math.Round(Val(R.Cells("TotalDetails").Value) - Val(R.Cells("DiscountDetails").Value) + Val(R.Cells("TaxDetails").Value), 4)
            ' This receives the line's final quantity, so it must run after the quantity cell is
            ' set.
            loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(R.Cells("Quantity").Value), CmbWarehoseName.SelectedValue, "1", CmbBatchNo.SelectedValue & "")
            ' Moving the current cell to this line selects the line that was just written.
            DGVINVOICE.CurrentCell = DGVINVOICE.Item(DGVINVOICE.Columns("ItemID").Index, ROW)
        Catch ex As Exception
        End Try
    End Function

    Public Sub ClearText()
        ' The quantity is left empty and the other numeric fields reset to "0". The grid and
        ' header fields are not touched.
        TxtQty.Text = ""
        TxtBounsQty.Text = "0"
        TxtPrice.Text = "0"
        TxtDiscountItems.Text = "0"
        TxtNetItems.Text = "0"
        TxtTaxItem.Text = "0"
        TxtTaxPerItem.Text = "0"
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        TxtCostPrice.Text = ""
        TxtTaxCode.Text = ""
        ' The per-line serial and notes are cleared so the next item does not inherit them.
        SerialNoR = ""
        NotesItemR = ""
    End Sub

    ''' <summary>Shows each line's unit and warehouse names; offer lines light green, component lines pink.</summary>
    Private Sub FillData()
        For Each ROW As DataGridViewRow In DGVINVOICE.Rows
            If ROW.IsNewRow = False Then
                Try
                    ' Errors here are ignored so that the row colouring below still runs.
                    ROW.Cells("CmbUnitD").Value = ROW.Cells("UnitID").Value
                    ROW.Cells("CmbWare").Value = ROW.Cells("WarehouseID").Value
                Catch ex As Exception
                End Try
                ' OfferItem is checked first, so a line flagged as both offer and component shows
                ' green.
                If ROW.Cells("OfferItem").Value.ToString <> "0" Then
                    ROW.DefaultCellStyle.BackColor = Color.LightGreen
                ElseIf ROW.Cells("ProductItem").Value.ToString <> "0" Then
                    ROW.DefaultCellStyle.BackColor = Color.Pink
                Else
                    ROW.DefaultCellStyle.BackColor = Color.White
                End If
            End If
        Next
    End Sub

    ''' <summary>The row index (as text) of the plain line with the same item, unit, warehouse, batch and price; "" when none.</summary>
    Public Function IsValis(ByVal It As String, ByVal Un As String, ByVal Wr As String, ByVal Ba As String, ByVal Pr As Double) As String
        IsValis = ""
        Try
            For Each ROW As DataGridViewRow In DGVINVOICE.Rows
                ' The placeholder new row holds no values and would throw on ToString.
                If ROW.IsNewRow Then Continue For
                ' Only lines with both flags "0" can match, so an item is never merged into an
                ' offer or component line.
                If ROW.Cells("OfferItem").Value.ToString = "0" And ROW.Cells("ProductItem").Value.ToString = "0" Then
                    ' Prices are compared at 4 decimals, the same rounding EditInvoice stores. For
                    ' example, 5.12341 and 5.12344 both become 5.1234 and match.
                    If ROW.Cells("ItemID").Value.ToString = It And ROW.Cells("UnitID").Value.ToString = Un And ROW.Cells("WareHouseID").Value.ToString = Wr And ROW.Cells("BatchNo").Value.ToString = Ba And Math.Round(Val(ROW.Cells("Price").Value), 4) = Math.Round(Pr, 4) Then
                        Return ROW.Index.ToString
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>Like IsValis, for component lines: they must also match the main item's batch (PrBa), the main item (ItemJoID) and its unit.</summary>
    Public Function IsValisJoin(ByVal It As String, ByVal Un As String, ByVal Wr As String, ByVal Ba As String, ByVal PrBa As String, ByVal ItemJoID As String, ByVal UnitJoID As String) As String
        IsValisJoin = ""
        Try
            For Each ROW As DataGridViewRow In DGVINVOICE.Rows
                If ROW.IsNewRow Then Continue For
                If ROW.Cells("ProductItem").Value.ToString <> "0" Then
                    ' All seven values must match. A component with the same item but under
                    ' another main item or batch therefore gets its own line.
                    If ROW.Cells("ItemID").Value.ToString = It And ROW.Cells("UnitID").Value.ToString = Un And ROW.Cells("WareHouseID").Value.ToString = Wr And ROW.Cells("BatchNo").Value.ToString = Ba And ROW.Cells("ItemSpID").Value.ToString = PrBa And ROW.Cells("ProductItem").Value.ToString = ItemJoID And ROW.Cells("UnitSpID").Value.ToString = UnitJoID Then
                        Return ROW.Index.ToString
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>False when the item is already on the quotation as a component of a main item with that unit.</summary>
    Public Function IsValisJoinItem(ItemID As String, UnitID As String) As Boolean
        ' The result stays True if no line matches or if reading a cell throws.
        IsValisJoinItem = True
        Try
            For Each dr As DataGridViewRow In DGVINVOICE.Rows
                If dr.IsNewRow Then Continue For
                If dr.Cells("ProductItem").Value.ToString <> "0" Then
                    If dr.Cells("ProductItem").Value.ToString = ItemID And dr.Cells("UnitSpID").Value.ToString = UnitID Then Return False
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
End Class
