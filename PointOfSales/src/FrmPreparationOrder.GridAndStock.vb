' Checks stock for a preparation order line and adds, merges or updates lines in the invoice grid.
' GetQuantity works out how much of the selected item, warehouse and batch is still free. It uses
' either warehouse stock or the selected salesman's stock, and subtracts what the grid already
' holds through SumQty, which counts each row in base units (Quantity times QuantityFull).
' BtnAddItem_Click validates the entry and may collect serial numbers. It then appends a new
' DataRow to TbD, merges into a matching line through EditInvoice, or updates the row being
' edited. DeleteROW is shared state: while it holds a row index SumQty leaves that row out, and
' the click handler resets it to empty when it finishes.
Imports Classes

Partial Public Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the requested quantity must be refused, False when it may go ahead. Items
    ''' counted by GetCountTypeItems return False at once and are never checked here. Any exception
    ''' is shown and the quantity is refused.
    ''' </summary>
    Public Function GetQuantity() As Boolean
        Dim Al3 As Boolean = False
        Dim Qtyy As String = ""
        Dim QtyyItems As String = ""
        ' Qtyy holds free stock in base units and QtyyFillItem holds it in the chosen unit.
        ' QtyyFillItem starts at "0", so when the unit size is zero any positive quantity counts
        ' as a shortage.
        Dim QtyyFillItem As String = "0"
        ' Leaving here returns the function's default False, because the Return of Al3 is never
        ' reached.
        If Clsmain.GetCountTypeItems(CmbItemNo.Text) > 0 Then
            'Code Items Serial No 
            Exit Function
        End If
        Try


            ' Warehouse stock is checked when no salesman is chosen ("0") or when
            ' GetSalesmanHisGoods reports 0 for that salesman in this branch. Otherwise the Else
            ' branch checks the salesman's own stock.
            If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then

                ' When X is True, the amount GetQuantityCurrentInvoice reports for invoice TxtID
                ' is added back to the free quantity.
                If X = False Then
                    ' Free base units are the stock from Clsmain.GetQuantity minus the base units
                    ' already on counted grid lines with the same item, warehouse and batch.
                    Qtyy = Clsmain.GetQuantity(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) - Val(SumQty(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))

                ElseIf X = True Then
                    Qtyy = Clsmain.GetQuantity(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) - Val(SumQty(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)) + Clsmain.GetQuantityCurrentInvoice(CmbItemNo.Text, CmbWarehoseName.SelectedValue, TxtID.Text, CmbBatchNo.SelectedValue)


                End If

                ' Base units are turned into the chosen unit by dividing by TxtQtyFill and
                ' rounding to two places. For example, 25 base units with a fill of 12 give 2.08,
                ' so a request of 3 is a shortage and 2 passes.
                If Val(TxtQtyFill.Text) <> "0" Then
                    QtyyFillItem = Math.Round(Val(Val(Qtyy) / Val(TxtQtyFill.Text)), 2)
                End If
                If Val(TxtQty.Text) > Val(QtyyFillItem) Then
                    ' With the EnableNotQty permission the user may accept the shortage by
                    ' answering Yes; answering No refuses it.
                    If ClsPer.HasPermission(PermissionString, Permissions.EnableNotQty) Then
                        If MessageBox.Show(Clsmain.GetMsg("NotQtyINWarN") + vbNewLine + Clsmain.GetMsg("AtualQtyN") + QtyyFillItem, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                       MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
                            Al3 = False
                        Else
                            Al3 = True
                        End If

                    Else
                        ' Without that permission the shortage is refused and only reported.
                        Al3 = True
                        MessageBox.Show(Clsmain.GetMsg("NotQtyINWarN") + vbNewLine + Clsmain.GetMsg("AtualQtyN") + QtyyFillItem, Clsmain.GetMsg("HeaderRepN"))

                    End If
                End If
            Else
                If X = False Then
                    ' Warehouse 0 is passed to SumQty and GetQuantityCurrentInvoice here, so only
                    ' grid lines whose WareHouseID is 0 are subtracted.
                    Qtyy = Clsmain.TestQuantitySalesman(CmbItemNo.Text, BranchID, CmbNameSalesman.SelectedValue) - Val(SumQty(CmbItemNo.Text, 0, CmbBatchNo.SelectedValue))

                ElseIf X = True Then
                    Qtyy = Clsmain.TestQuantitySalesman(CmbItemNo.Text, BranchID, CmbNameSalesman.SelectedValue) - Val(SumQty(CmbItemNo.Text, 0, CmbBatchNo.SelectedValue)) + Clsmain.GetQuantityCurrentInvoice(CmbItemNo.Text, 0, TxtID.Text, CmbBatchNo.SelectedValue)


                End If
                If Val(TxtQtyFill.Text) <> "0" Then
                    QtyyFillItem = Math.Round(Val(Val(Qtyy) / Val(TxtQtyFill.Text)), 2)
                End If
                ' Unlike the warehouse branch, a salesman shortage offers no permission override.
                If Val(TxtQty.Text) > Val(QtyyFillItem) Then
                    Al3 = True
                    MessageBox.Show(Clsmain.GetMsg("NotQtyINWarSalesmanN") + vbNewLine + Clsmain.GetMsg("AtualQtyN") + QtyyFillItem, Clsmain.GetMsg("HeaderRepN"))

                End If

            End If

        Catch ex As Exception
            ' Any failure, including one rethrown by SumQty, refuses the quantity.
            Al3 = True
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        Return Al3
    End Function
    ''' <summary>
    ''' Returns the base-unit total of grid lines that match item It, warehouse Wr and batch Ba,
    ''' with each line counting Quantity times QuantityFull. For example, lines of 2 × 12 and 5 × 1
    ''' give 29. No return type is declared, so the result is an Object that callers pass through
    ''' Val.
    ''' </summary>
    Public Function SumQty(ByVal It As String, ByVal Wr As String, ByVal Ba As String)
        Try
            SumQty = 0
            For Each RowD As DataGridViewRow In DGVINVOICE.Rows
                ' The row whose index equals DeleteROW is skipped, so its old quantity is not
                ' subtracted. When DeleteROW is empty no index matches and every row counts.
                If DeleteROW <> RowD.Cells("ItemID").RowIndex.ToString Then
                    If RowD.Cells("ItemID").Value = It And RowD.Cells("WareHouseID").Value = Wr And RowD.Cells("BatchNo").Value = Ba Then
                        SumQty = Val(RowD.Cells("Quantity").Value) * Val(RowD.Cells("QuantityFull").Value) + Val(SumQty)
                    End If
                End If
            Next
        Catch ex As Exception
            ' Errors go up to the caller; GetQuantity catches them and refuses the quantity.
            Throw
        End Try
    End Function
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        ' The join-item lookup runs before the empty-item check, so it is called even when no item
        ' is entered.
        Dim GetItemOrders As String = Clsmain.GetItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue)


        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()

            Exit Sub
        End If
        Try
            ' ShowAmountPercent runs on the discount text before validation and before any field
            ' is copied into a row.
            ShowAmountPercent(TxtDiscountItems.Text)

            ' For items flagged StatusSerialNo, a serial-number dialog for the selected car and
            ' item sets the quantity. Its TotalQty is in base units and is divided by TxtQtyFill,
            ' so 24 serials with a fill of 12 give 2. A TotalQty of 0 leaves TxtQty as typed.
            If Clsmain.GetEnter4("Items", "StatusSerialNo", "ItemID", CmbItemNo.Text) = "True" Then

                Dim ST As New FrmInvoiceSerialNo()
                ST.CID = CmbCarName.SelectedValue
                ST.IID = CmbItemNo.Text

                ST.ShowDialog()

                If Val(ST.TotalQty) > 0 Then
                    If Val(TxtQtyFill.Text) > 0 Then
                        TxtQty.Text = Math.Round(Val(ST.TotalQty) / Val(TxtQtyFill.Text), 2)
                    Else
                        TxtQty.Text = Math.Round(Val(ST.TotalQty), 2)
                    End If
                End If
            End If
            ' Nothing is added or changed unless ValidationsData passes.
            If ValidationsData() Then

                ' An empty DeleteROW means a new entry; otherwise the grid row chosen for editing
                ' is updated in place.
                If DeleteROW = "" Then
                    ' IsValis returns empty when no line has the same item, unit, warehouse, batch
                    ' and price. Otherwise its result is what EditInvoice receives to merge into
                    ' that line.
                    If IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text)) = "" Then

                        'Display Grid
                        Dim ar As DataRow = TbD.NewRow()

                        ' GetOfferDiscount runs before any field is read into the row.
                        GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)

                        ar("ItemID") = CmbItemNo.Text

                        ' Batch lines show the batch after the name, so batch B7 reads "Name #
                        ' B7".
                        If CmbBatchNo.SelectedValue = "" Then
                            ar("CmbItemNameD") = CmbItemName.Text
                        Else
                            ar("CmbItemNameD") = CmbItemName.Text + " # " & CmbBatchNo.SelectedValue
                        End If

                        ar("UnitID") = CmbUnitName.SelectedValue
                        ar("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                        ar("QuantityBouns") = 0

                        ar("Quantity") = Val(TxtQty.Text)
                        ar("Price") = Math.Round(Val(TxtPrice.Text), 4)
                        ' TotalDetails is quantity times price before discount and tax, e.g. 3 ×
                        ' 2.5 = 7.5. Net and tax are copied from their own text boxes rather than
                        ' recalculated here.
                        ar("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                        ar("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)
                        ar("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
                        ' QuantityFull keeps the unit size so SumQty can turn this line back into
                        ' base units.
                        ar("QuantityFull") = Val(TxtQtyFill.Text)
                        ar("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                        ar("OfferItem") = 0
                        ar("ProductItem") = 0
                        ar("SerialNo") = SerialNoR
                        ar("NotesItem") = NotesItemR


                        ar("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)

                        ar("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 2)

                        ar("EmployeeID") = EmpID
                        ar("BatchNo") = CmbBatchNo.SelectedValue
                        ar("ItemSpID") = ""
                        ar("UnitSpID") = 0
                        ar("SpeciaQty") = 0
                        ar("TaxCode") = TxtTaxCode.Text
                        ar("AmountVan") = Val(TaxPerOld)

                        ar("ItemTaxCode") = TxtTaxCode.Text


                        ' The row goes into TbD and the grid is rebound to it before FillData
                        ' runs.
                        TbD.Rows.Add(ar)

                        DGVINVOICE.DataSource = TbD
                        FillData()
                        'Find Join Items
                        If Val(GetItemOrders) > 0 Then


                            ' When the item has join items the user may add them too, using this
                            ' line's item, unit, quantity, warehouse and batch.
                            If MessageBox.Show(Clsmain.GetMsg("ItemJoinAdd"), Clsmain.GetMsg("HeaderRepN"),
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(TxtQty.Text), CmbWarehoseName.SelectedValue, "0", CmbBatchNo.SelectedValue)

                            End If
                        End If
                        ' Inputs are cleared and MoveRow is called only after the row and any join
                        ' items are added, because those steps read the form fields.
                        ClearText()
                        CmbItemNo.Text = ""
                        CmbItemName.Text = ""
                        MoveRow()
                    Else

                        ' For a repeated join item the user chooses: Yes adds a separate line, No
                        ' merges into the existing one.
                        If IsValisJoinItem(CmbItemNo.Text, CmbUnitName.SelectedValue) Then

                            If MessageBox.Show(Clsmain.GetMsg("ItemRepetN") + vbNewLine + Clsmain.GetMsg("AddItemsN"), Clsmain.GetMsg("HeaderRepN"),
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                ' This builds the same fields as the new-line path and also sets
                                ' OtherPrice to 0.
                                Dim ar As DataRow = TbD.NewRow()
                                GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)

                                ar("ItemID") = CmbItemNo.Text

                                If CmbBatchNo.SelectedValue = "" Then
                                    ar("CmbItemNameD") = CmbItemName.Text
                                Else
                                    ar("CmbItemNameD") = CmbItemName.Text + " # " & CmbBatchNo.SelectedValue
                                End If

                                ar("UnitID") = CmbUnitName.SelectedValue
                                ar("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                ar("QuantityBouns") = 0

                                ar("Quantity") = Val(TxtQty.Text)
                                ar("Price") = Math.Round(Val(TxtPrice.Text), 4)
                                ar("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                                ar("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)
                                ar("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
                                ar("QuantityFull") = Val(TxtQtyFill.Text)

                                ar("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                                ar("OtherPrice") = 0
                                ar("OfferItem") = 0
                                ar("ProductItem") = 0
                                ar("SerialNo") = SerialNoR
                                ar("NotesItem") = NotesItemR
                                ar("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                                ar("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 2)

                                ar("EmployeeID") = EmpID
                                ar("BatchNo") = CmbBatchNo.SelectedValue
                                ar("ItemSpID") = ""
                                ar("UnitSpID") = 0
                                ar("SpeciaQty") = 0
                                ar("TaxCode") = TxtTaxCode.Text
                                ar("AmountVan") = Val(TaxPerOld)
                                ar("ItemTaxCode") = TxtTaxCode.Text

                                TbD.Rows.Add(ar)
                                DGVINVOICE.DataSource = TbD
                                FillData()
                                'Find Join Items
                                If Val(GetItemOrders) > 0 Then

                                    If MessageBox.Show(Clsmain.GetMsg("ItemJoinAdd"), Clsmain.GetMsg("HeaderRepN"),
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                        loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(TxtQty.Text), CmbWarehoseName.SelectedValue, "0", CmbBatchNo.SelectedValue)
                                    End If
                                End If
                                ClearText()
                                CmbItemNo.Text = ""
                                CmbItemName.Text = ""
                                MoveRow()
                            Else
                                GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)

                                EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text)))


                                ClearText()
                            End If
                        Else
                            ' Other repeated items merge into the matching line without asking.
                            GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                            EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text)))


                            ClearText()
                        End If
                    End If
                Else
                    'Display Grid EditInvoice
                    GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                    ' In edit mode the row named by DeleteROW is updated.
                    EditInvoice(DeleteROW)
                    ClearText()


                End If
                ' Totals are recomputed after every add, merge or edit.
                SUMTotal()
                FillData()

                ' Resetting DeleteROW ends edit mode, so the next SumQty counts every grid row
                ' again.
                DeleteROW = ""
                CmbItemNo.Focus()
                ' The per-item tax and batch controls are hidden again for the next entry.
                TxtTaxPerItem.Visible = False
                LblPerTax.Visible = False

                LblBatchNo.Visible = False
                CmbBatchNo.Visible = False

            End If

        Catch ex As Exception

        End Try

    End Sub


End Class
