' Edits and validates a stock document on this form, and writes item lines into the DGVINVOICE
' grid. BTNEDITRECORD puts the form into edit mode, and BTNUNDORECORD takes it back out by
' reloading the last record. Validations checks the header before a save. ValidationsData checks
' one item line before EditInvoice writes it to a grid row; IsValis and SumQty search the same
' grid by item, warehouse and batch. Class state shared between them includes X, DeleteROW,
' SerialNoR, NotesItemR and ClsItem, which ValidationsData fills through GetItemsUintPrice.
Imports Classes
Imports BasicData
Imports Accounting
Imports Reports
Imports PointOfSales
Imports Purchases
Partial Public Class FrmSalemanIncomingStocks
    Inherits Form

    ''' <summary>
    ''' Opens the movements entry for the document number shown in the label, passing the invoice
    ''' number and detail type 4. A label text of "0" means there is no entry, so nothing opens;
    ''' without permission 44 the click is silently ignored.
    ''' </summary>
    Private Sub LblGaidNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblGaidNo.Click
        If LblGaidNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 44) = True Then
                Dim p As New FrmMovementsEntry
                p.DocNoR = LblGaidNo.Text
                p.DocDetailNoR = TxtInvoiceNo.Text
                p.DocDetailTypeR = 4
                p.MdiParent = Me.MdiParent
                p.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the user transactions report for this invoice with form type 31, only when the label
    ''' is not "0" and the user holds permission 477.
    ''' </summary>
    Private Sub LblUserNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblUserNo.Click
        If LblUserNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 477) = True Then
                Dim p As New FrmReportOfAllTransUser
                p.FrmTypeID = 31
                p.FrmInINo = TxtInvoiceNo.Text
                p.MdiParent = Me.MdiParent
                p.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Switches the form into edit mode; an empty invoice number means no record is loaded, so
    ''' editing is refused.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(GetMsg("SelectEditDocN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' Users without permission 581 must pass the PIN dialog; a result P of 0 aborts the edit,
        ' and the Using block disposes the dialog either way.
        If ClsPer.HasPermission(PermissionString, 581) = False Then
            Using myForm5 As New FrmConfimPasswordPIN
                myForm5.ShowDialog()
                If myForm5.P = 0 Then
                    Exit Sub
                End If
            End Using
        End If
        ' X is set True here and back to False in BTNUNDORECORD, so it tracks whether the form is
        ' in edit mode.
        X = True
        BtnEnableFalse()
        ApplyTypeOutStock()
        ' Focus goes to the first header field the current mode needs: the preparation number for
        ' pay type 2, the salesman for a salesman out-stock, otherwise the account.
        If GetPayType() = 2 Then
            TxtPreparationNo.Focus()
        ElseIf IsSalesmanOutStock() = True Then
            CmbNameSalesman.Focus()
        Else
            CmbAccountName.Focus()
        End If

        ' Records the date, total and grid row count as they stood when editing began, after
        ' ApplyTypeOutStock has run.
        DateBefer = DTInvoice.Text
        AmountBefer = TxtTotal.Text
        RecordBefer = DGVINVOICE.Rows.Count

    End Sub
    ''' <summary>
    ''' Header checks run in order; the first failing check shows its message, focuses the field and
    ''' makes the result False, so only one error is reported per call. An invalid date fails
    ''' without any message.
    ''' </summary>
    Function Validations() As Boolean
        Dim RTN As Boolean = True

        If IsNumeric(TxtInvoiceNo.Text) = False Then
            MessageBox.Show(GetMsg("SelectDocNoN"), GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            RTN = False
        ElseIf IsDate(DTInvoice.Text) = False Then
            DTInvoice.Focus()
            RTN = False
        ElseIf IsSalesmanOutStock() = True Then
            ' Salesman mode requires a chosen salesman, a nonzero result from GetSalesmanHisGoods,
            ' a posting account 11, and an AccID for that salesman in the branch.
            If CmbNameSalesman.SelectedValue = "0" Then
                MessageBox.Show(GetMsg("SelectSalesmanN"), GetMsg("HeaderRepN"))
                CmbNameSalesman.Focus()
                RTN = False
            ElseIf GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0 Then
                MessageBox.Show(GetMsg("SelectTypeSalesmanN"), GetMsg("HeaderRepN"))
                RTN = False
            ElseIf GetAccountPost(11) = "0" Or GetEnter6("SalesManInfo", "AccID", "SalesManCode", CmbNameSalesman.SelectedValue, "BranchID", BranchID) = "0" Then
                RTN = False
                MessageBox.Show(GetMsg("SelectAccInventoryN"), GetMsg("HeaderRepN"))
            End If
        Else
            ' Non-salesman mode requires an account and posting account 11; pay type 2 also needs
            ' a preparation number above zero.
            If CmbAccountName.SelectedValue = "0" Then
                MessageBox.Show(GetMsg("SelectAccOperating"), GetMsg("HeaderRepN"))
                CmbAccountName.Focus()
                RTN = False
            ElseIf GetAccountPost(11) = "0" Then
                RTN = False
                MessageBox.Show(GetMsg("SelectAccInventoryN"), GetMsg("HeaderRepN"))
            ElseIf GetPayType() = 2 Then
                If Val(TxtPreparationNo.Text) <= 0 Then
                    MessageBox.Show(GetMsg("SelectDocNoN"), GetMsg("HeaderRepN"))
                    TxtPreparationNo.Focus()
                    RTN = False
                End If
            End If

        End If
        If RTN = True Then
            ' The document date must fall between the beginning and ending dates of the financial
            ' year identified by FinancialID.
            If DTInvoice.Text > GetEnter4("FinancialYear", "EndingFYGr", "FinancialID", FinancialID) Or DTInvoice.Text < GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID) Then
                MessageBox.Show(GetMsg("DateNotInYearN"), GetMsg("HeaderRepN"))
                DTInvoice.Focus()
                RTN = False
            ElseIf Val(TxtType.Text) = 1 Then
                Dim Doc As String = MaxAccount("Select InvoiceID from AllInvoices Where FrmValue=4 And BranchID=" & BranchID & " And TypeReturn=1 And InvoiceID<>" & TxtInvoiceNo.Text &
                                            " and (DateGr BETWEEN '" & Replace(DTInvoice.Text, "'", "''") & "' And '" + Replace(TxtDtTo.Text, "'", "''") +
                                            "' Or DateEnd BETWEEN '" & Replace(DTInvoice.Text, "'", "''") & "' And '" + Replace(TxtDtTo.Text, "'", "''") & "') ")
                If Doc <> "0" Then
                    MessageBox.Show(GetMsg("TransferCollectingItems") & vbNewLine & Doc, GetMsg("HeaderRepN"))
                    TxtInvoiceNo.Focus()
                    RTN = False
                End If
            End If
            If RTN = True Then
                ' An editable invoice number means a new document, so the number must not already
                ' exist in this branch and financial year. The early return skips the cost center
                ' check.
                If TxtInvoiceNo.ReadOnly = False Then
                    If GetCount9("AllInvoices", "FrmValue", 4, "BranchID", BranchID, "FinancialID", FinancialID, "InvoiceID", TxtInvoiceNo.Text) <> "0" Then
                        MessageBox.Show(GetMsg("NoFoundDocN"), GetMsg("HeaderRepN"))
                        TxtInvoiceNo.Focus()
                        RTN = False
                        Return RTN
                    End If
                End If
                ' A cost center is mandatory only when the SelectCostCenterID setting is "True".
                If SelectCostCenterID = "True" And CmbCostCenter.SelectedValue = "0" Then
                    MessageBox.Show(GetMsg("SelectCostCenter"), GetMsg("HeaderRepN"))
                    CmbCostCenter.Focus()
                    RTN = False
                End If
            End If
        End If
        Return RTN
    End Function


    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub
    ''' <summary>
    ''' After the user confirms, this leaves edit mode, re-enables the buttons and reloads the last
    ''' record, which discards the unsaved changes.
    ''' </summary>
    Private Sub BTNUNDORECORD()
        If MessageBox.Show(GetMsg("UndoDocNo"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
        End If
    End Sub
    Private Sub BtnUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also resets SerialNoR and NotesItemR, so the next line does not inherit the previous line's
    ''' serial number or notes.
    ''' </summary>
    Sub ClearText()
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        TxtQty.Text = ""
        TxtPrice.Text = ""
        TxtNetItems.Text = ""
        SerialNoR = ""
        NotesItemR = ""
    End Sub
    ''' <summary>
    ''' Copies the stored UnitID and WarehouseID into the combo columns so that each row's combos
    ''' show the matching entries. The new-row placeholder is skipped.
    ''' </summary>
    Private Sub FillData()
        For Each row1 As DataGridViewRow In DGVINVOICE.Rows
            If Not row1.IsNewRow Then
                row1.Cells("CmbUnitD").Value = row1.Cells("UnitID").Value
                row1.Cells("CmbWare").Value = row1.Cells("WarehouseID").Value
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns, as a string, the row index of the first grid row matching item, unit, warehouse and
    ''' batch; a match on the third row gives "2". It returns "" when nothing matches or an
    ''' exception occurs.
    ''' </summary>
    Function IsValis(ByVal i As String, ByVal i1 As String, ByVal i2 As String, ByVal i3 As String) As String
        IsValis = ""
        Try
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ItemID").Value = i And row.Cells("UnitID").Value = i1 And row.Cells("WareHouseID").Value = i2 And row.Cells("BatchNo").Value = i3 Then
                    IsValis = row.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Checks one item line before it is written. GetItemsUintPrice with type "3" loads the item
    ''' into ClsItem, and CmbItemNo is then overwritten with ClsItem.ItemCodeID. An empty code means
    ''' the item was not found.
    ''' </summary>
    Function ValidationsData() As Boolean
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, "3")
        CmbItemNo.Text = ClsItem.ItemCodeID
        ValidationsData = True
        If ClsItem.ItemCodeID = "" Then
            MessageBox.Show(GetMsg("CmbItemNameNotN"), GetMsg("HeaderRepN"))
            CmbItemName.Focus()
            ValidationsData = False
            Exit Function
        End If
        ' An ItemStats of "1" blocks the item from being added.
        If ClsItem.ItemStats = "1" Then
            MessageBox.Show(GetMsg("NotAddItemsGood"), GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
            Exit Function
        End If
        ' In salesman mode a line cannot be added before a salesman is chosen.
        If IsSalesmanOutStock() = True Then
            If CmbNameSalesman.Text = "" Then
                MessageBox.Show(GetMsg("SelectSalesmanN"), GetMsg("HeaderRepN"))
                TxtInvoiceNo.Focus()
                ValidationsData = False
                Exit Function
            End If

        End If
        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbItemNameN"), GetMsg("HeaderRepN"))
            CmbItemName.Focus()
            ValidationsData = False
        ElseIf Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbUnitN"), GetMsg("HeaderRepN"))
            CmbUnitName.Focus()
            ValidationsData = False

        ElseIf Len(CmbWarehoseName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbWareN"), GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            ValidationsData = False

        ElseIf GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) = "1" Then
            MessageBox.Show(GetMsg("ItemStop"), GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
        ElseIf Val(TxtQty.Text) <= 0 Then
            MessageBox.Show(GetMsg("EnterQunatityN"), GetMsg("HeaderRepN"))
            TxtQty.Focus()
            ValidationsData = False
        Else
            ' For pay type 2, CapPrepQty checks the quantity against the preparation order, with a
            ' missing batch passed as "". When it returns True, Qty is written back to TxtQty and
            ' the line is refused.
            If GetPayType() = 2 Then
                Dim Qty As Double = Val(TxtQty.Text)
                Dim B As String = ""
                If CmbBatchNo.SelectedValue IsNot Nothing Then B = CmbBatchNo.SelectedValue.ToString
                If CapPrepQty(Qty, CmbItemNo.Text, CmbUnitName.SelectedValue.ToString, CmbWarehoseName.SelectedValue.ToString, B) = True Then
                    TxtQty.Text = Qty
                    MessageBox.Show(GetMsg("RemainingQtyPreparationOrder"), GetMsg("HeaderRepN"))
                    TxtQty.Focus()
                    ValidationsData = False
                    Exit Function
                End If
            End If

            ' A zero price is allowed and only a negative one is refused; a zero in TxtQtyFill is
            ' refused.
            If Val(TxtPrice.Text) < 0 Then
                MessageBox.Show(GetMsg("EnterPriceItemN"), GetMsg("HeaderRepN"))
                TxtQty.Focus()
                ValidationsData = False
            ElseIf Val(TxtQtyFill.Text) = 0 Then
                MessageBox.Show(GetMsg("NotAddQuelZeroN"), GetMsg("HeaderRepN"))
                TxtQtyFill.Focus()
                ValidationsData = False
            Else
                ' Outside pay type 2, the unit net price is compared with the cost, both rounded
                ' to 2 places. For example, a net of 95 for 10 units gives 9.50, which is below a
                ' cost of 9.75. Permission 287 lets the user confirm the low price; otherwise the
                ' line is refused. The quantity was already checked to be above zero, so the
                ' division is defined.
                If GetPayType() <> 2 Then
                    If Math.Round(Val(TxtNetItems.Text) / Val(TxtQty.Text), 2) < Math.Round(Val(ClsItem.ItemCostPrice), 2) Then
                        If ClsPer.HasPermission(PermissionString, 287) = True Then
                            If MessageBox.Show(GetMsg("EnterCostN") & vbNewLine & GetMsg("ConN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> Windows.Forms.DialogResult.Yes Then
                                ValidationsData = False
                                Exit Function
                            End If
                        Else
                            MessageBox.Show(GetMsg("EnterCostN"), GetMsg("HeaderRepN"))
                            TxtPrice.Focus()
                            ValidationsData = False
                            Exit Function
                        End If
                    End If
                    ' A price below ItemSalesmanPrice needs permission 632 and a confirmation.
                    ' Declining resets the price to that minimum, rounded to 4 places.
                    If Math.Round(Val(TxtPrice.Text), 2) < Math.Round(Val(ClsItem.ItemSalesmanPrice), 2) Then
                        If ClsPer.HasPermission(PermissionString, 632) = True Then
                            If MessageBox.Show(GetMsg("MinPrice") & vbNewLine & GetMsg("ConN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> Windows.Forms.DialogResult.Yes Then
                                TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                ValidationsData = False
                                Exit Function
                            End If
                        Else
                            MessageBox.Show(GetMsg("MinPrice"), GetMsg("HeaderRepN"))
                            TxtPrice.Focus()
                            ValidationsData = False
                            Exit Function
                        End If
                    End If
                End If
                ' Item types 1 and 6 skip the stock check; for other types, GetQuantity returning
                ' True blocks the line.
                If ClsItem.ItemType = 1 Or ClsItem.ItemType = 6 Then

                ElseIf GetQuantity() = True Then
                    ValidationsData = False
                    TxtQty.Focus()
                    Exit Function
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Totals Quantity × QuantityFull over the rows matching item, warehouse and batch, skipping
    ''' the row whose index equals DeleteROW. For example, rows of 2×12 and 1×1 give 25. If an
    ''' exception occurs, the sum reached so far is returned.
    ''' </summary>
    Function SumQty(ByVal i As String, ByVal i1 As String, ByVal i2 As String)
        SumQty = 0
        Try
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If DeleteROW <> row.Cells("ItemID").RowIndex.ToString Then
                    If row.Cells("ItemID").Value = i And row.Cells("WareHouseID").Value = i1 And row.Cells("BatchNo").Value = i2 Then
                        SumQty = Val(row.Cells("Quantity").Value) * Val(row.Cells("QuantityFull").Value) + Val(SumQty)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Writes the entry fields into row ROW. A non-empty DeleteROW means the row is overwritten;
    ''' otherwise TxtQty is added to the row's existing quantity. Totals are then recomputed as
    ''' quantity × price: an existing 3 plus 2 at a price of 1.25 gives 5 and 6.25. Exceptions are
    ''' swallowed, in which case the fields are not cleared.
    ''' </summary>
    Function EditInvoice(ByVal ROW As Integer)
        Try
            If DeleteROW <> "" Then
                DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
                ' When a batch is selected, the displayed name gets " # " and the batch number
                ' appended.
                If CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
                Else
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text + " # " & CmbBatchNo.SelectedValue
                End If
                DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue

                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text)
                DGVINVOICE.Rows(ROW).Cells("Price").Value = Math.Round(Val(TxtPrice.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
                ' CostPrice is refreshed from PricsItems with type 2 for the item and unit,
                ' rounded to 4 places.
                DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = Math.Round(Val(PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 2)), 4)
                DGVINVOICE.Rows(ROW).Cells("SerialNo").Value = SerialNoR
                DGVINVOICE.Rows(ROW).Cells("NotesItem").Value = NotesItemR
            Else  'Add Quantity Row
                DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
                If CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
                Else
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text + " # " & CmbBatchNo.SelectedValue
                End If
                DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
                ' Quantities accumulate here, so ROW must already hold the same item, unit,
                ' warehouse and batch, such as a row found by IsValis.
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = DGVINVOICE.Rows(ROW).Cells("Quantity").Value + Val(TxtQty.Text)
                DGVINVOICE.Rows(ROW).Cells("Price").Value = Math.Round(Val(TxtPrice.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
                DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = Math.Round(Val(PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 2)), 4)
                DGVINVOICE.Rows(ROW).Cells("SerialNo").Value = SerialNoR
                DGVINVOICE.Rows(ROW).Cells("NotesItem").Value = NotesItemR
            End If
            ClearText()

        Catch ex As Exception

        End Try
    End Function
End Class
