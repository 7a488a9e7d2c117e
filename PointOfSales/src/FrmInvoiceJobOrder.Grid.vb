' Validates the entry controls and turns them into invoice lines in the TbD table shown by
' DGVINVOICE. BtnAddItem_Click drives the flow: it may first collect serial numbers, then runs
' ValidationsData, then either appends a new row, merges into a matching row through EditInvoice,
' or rewrites the row held in DeleteROW. The grid helpers scan rows by item, unit, warehouse and
' batch. SumQty also skips the row index stored in DeleteROW. Every change ends by recomputing
' totals and clearing the entry controls.
Imports Classes
Partial Public Class FrmInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the first DGVINVOICER row whose item, unit, warehouse and batch all match the four
    ''' arguments. Returns that row's index as a string, or "" when nothing matches. Any exception
    ''' is swallowed and yields whatever result was set so far, which is "" unless a match was
    ''' already found.
    ''' </summary>
    Function IsValis1(ByVal i As String, ByVal i1 As String, ByVal i2 As String, ByVal i3 As String) As String
        Try
            IsValis1 = ""
            For Each dt221 As DataGridViewRow In DGVINVOICER.Rows
                If dt221.Cells("ItemIDR").Value = i And dt221.Cells("UnitIDR").Value = i1 And dt221.Cells("WareHouseIDR").Value = i2 And dt221.Cells("BatchNoR").Value = i3 Then
                    ' The index comes back as text so callers can compare it to "" the same way
                    ' they treat DeleteROW.
                    IsValis1 = dt221.Cells("ItemIDR").RowIndex.ToString
                    Exit For
                End If
            Next

        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' Returns True unless some DGVINVOICE row has ProductItem equal to ItemID and UnitSpID equal
    ''' to UnitID. BtnAddItem_Click uses the result to decide whether a repeated item may be offered
    ''' as a separate line.
    ''' </summary>
    Function IsValisJoinItem(ByVal ItemID As String, ByVal UnitID As String) As Boolean
        Try
            IsValisJoinItem = True
            For Each dt222 As DataGridViewRow In DGVINVOICE.Rows
                ' Rows whose ProductItem is "0" are skipped. Lines added by BtnAddItem_Click
                ' always store ProductItem 0, so only rows with a nonzero ProductItem can make
                ' this return False.
                If dt222.Cells("ProductItem").Value = "0" Then Continue For
                If dt222.Cells("ProductItem").Value = ItemID And dt222.Cells("UnitSpID").Value = UnitID Then
                    IsValisJoinItem = False
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function




    ''' <summary>
    ''' Adds up Quantity times QuantityFull over DGVINVOICE rows with the given item, warehouse and
    ''' batch, which gives the total in the smallest unit. For example, rows of 2×6 and 1×12 sum to
    ''' 24. The function has no declared type, so it returns Object.
    ''' </summary>
    Function SumQty(ByVal i As String, ByVal i1 As String, ByVal i2 As String)
        Try
            SumQty = 0
            For Each dt1 As DataGridViewRow In DGVINVOICE.Rows
                ' The row being edited, whose index is held in DeleteROW, is left out so that its
                ' old quantity does not count against its new one.
                If DeleteROW = dt1.Cells("ItemID").RowIndex.ToString Then
                    Continue For
                End If
                If dt1.Cells("ItemID").Value = i And dt1.Cells("WareHouseID").Value = i1 And dt1.Cells("BatchNo").Value = i2 Then
                    SumQty = Val(dt1.Cells("Quantity").Value) * Val(dt1.Cells("QuantityFull").Value) + Val(SumQty)
                End If
            Next


        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Runs the entry checks in a fixed order and stops at the first failure, focusing a control
    ''' and returning False. The item lookup must run first because later checks read
    ''' ClsItem.ItemStats and ClsItem.ItemMinSalesPrics from it.
    ''' </summary>
    Function ValidationsData() As Boolean

        ' Loads the item for the typed code and selected unit, then rewrites CmbItemNo with the
        ' code the lookup resolved. An empty ItemCodeID means the item was not found.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, "5")
        CmbItemNo.Text = ClsItem.ItemCodeID
        ValidationsData = True
        If ClsItem.ItemCodeID = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
            Exit Function
        End If
        If ClsItem.ItemStats = "1" Then
            MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
            Exit Function
        End If

        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemName.Focus()
            ValidationsData = False
            Exit Function
        End If
        If Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            CmbUnitName.Focus()
            ValidationsData = False
            Exit Function
        End If
        If CmbWarehoseName.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            ValidationsData = False
            Exit Function
        End If
        ' Checks whether the item is stopped for the chosen warehouse, branch and batch. A result
        ' of "1" blocks it.
        If Clsmain.GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) = "1" Then
            MessageBox.Show(Clsmain.GetMsg("ItemStop"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
            Exit Function
        End If
        ' A zero quantity is rejected here, before the price checks below divide by TxtQty.
        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            ValidationsData = False
            Exit Function
        End If
        If Val(TxtPrice.Text) < 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterPriceItemN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQty.Focus()
            ValidationsData = False
            Exit Function
        End If

        If Val(TxtQtyFill.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQtyFill.Focus()
            ValidationsData = False
            Exit Function
        End If


        Dim PrevllageGet As New ClsPermissions
        ' Net unit price without tax is (net − tax) / qty, rounded to 2 places. For example, net
        ' 115, tax 15 and qty 4 give 25, and against a cost of 26 the line is below cost.
        If Math.Round(((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text)), 2) < Math.Round(Val(TxtCostPrice.Text), 2) Then
            ' With permission 287 the user may confirm a below-cost sale. Without it the line is
            ' refused.
            If PrevllageGet.HasPermission(PermissionString, 287) Then
                If MessageBox.Show(Clsmain.GetMsg("EnterCostN") & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    ValidationsData = False
                    Exit Function
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("EnterCostN"), Clsmain.GetMsg("HeaderRepN"))
                TxtPrice.Focus()
                ValidationsData = False
                Exit Function
            End If
        End If

        ' Compares the same net unit price against the item's minimum sales price. Permission 577
        ' allows confirming a lower price.
        If Math.Round(((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text)), 2) < Math.Round(Val(ClsItem.ItemMinSalesPrics), 2) Then
            If PrevllageGet.HasPermission(PermissionString, 577) Then
                ' Answering No resets TxtPrice to the minimum price and fails. Answering Yes exits
                ' with the True set earlier, so no further checks run after this one.
                If MessageBox.Show(Clsmain.GetMsg("MinPrice") & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    TxtPrice.Text = Math.Round(Val(ClsItem.ItemMinSalesPrics), 4)
                    ValidationsData = False
                    Exit Function
                Else : Exit Function
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("MinPrice"), Clsmain.GetMsg("HeaderRepN"))
                TxtPrice.Focus()
                ValidationsData = False
                Exit Function
            End If
        End If
    End Function

    ''' <summary>
    ''' In add mode (DeleteROW empty) the handler appends a new line or merges into an existing one.
    ''' Otherwise it rewrites the row whose index DeleteROW holds. Totals are then recomputed and
    ''' the entry controls reset.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        ' The join lookup runs before the empty-code check. A value above zero later triggers the
        ' offer to add the linked items.
        Dim JoinID As String = Clsmain.GetItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue)
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If
        Try

            ' For serial-tracked items, the dialog collects serials. Its TotalQty, in the smallest
            ' unit, is converted to selling units by dividing by the unit fill: 24 with a fill of
            ' 12 gives a quantity of 2.
            If Clsmain.GetEnter4("Items", "StatusSerialNo", "ItemID", CmbItemNo.Text) = "True" Then
                Using frm As New FrmInvoiceSerialNo
                frm.CID = CmbCarName.SelectedValue
                frm.IID = CmbItemNo.Text
                frm.ShowDialog()
                If Val(frm.TotalQty) > 0 Then
                    If Val(TxtQtyFill.Text) > 0 Then
                        TxtQty.Text = Math.Round(Val(frm.TotalQty) / Val(TxtQtyFill.Text), 2)
                    Else
                        TxtQty.Text = Math.Round(Val(frm.TotalQty), 2)
                    End If
                End If
                End Using
            End If
            If ValidationsData() = False Then
            Else
                ' An empty IsValis result means no matching line exists, so a fresh row is
                ' appended.
                If DeleteROW = "" Then
                    If IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text)) = "" Then
                        Dim newrow As DataRow = TbD.NewRow()
                        newrow("ItemID") = CmbItemNo.Text
                        If CmbBatchNo.SelectedValue = "" Then
                            newrow("CmbItemNameD") = CmbItemName.Text
                        Else
                            ' The batch is appended to the displayed name, giving for example
                            ' "Name # B1", so lines that differ only by batch can be told apart.
                            newrow("CmbItemNameD") = (CmbItemName.Text & " # ") & CmbBatchNo.SelectedValue
                        End If
                        newrow("UnitID") = CmbUnitName.SelectedValue
                        newrow("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                        newrow("QuantityBouns") = 0
                        newrow("Quantity") = Val(TxtQty.Text)
                        newrow("Price") = Math.Round(Val(TxtPrice.Text), 4)
                        ' The gross total is qty × price rounded to 4 places: 3 × 10.5 gives 31.5.
                        ' Net and tax are taken as already computed in their text boxes.
                        newrow("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                        newrow("DiscountDetails") = 0

                        newrow("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
                        newrow("QuantityFull") = Val(TxtQtyFill.Text)
                        newrow("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                        newrow("OtherPrice") = 0
                        newrow("OfferItem") = 0
                        newrow("ProductItem") = 0
                        newrow("SerialNo") = SerialNoR
                        newrow("NotesItem") = NotesItemR
                        newrow("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                        newrow("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 2)
                        newrow("EmployeeID") = EmpID
                        newrow("BatchNo") = CmbBatchNo.SelectedValue
                        newrow("ItemSpID") = ""
                        ' ProductItem and UnitSpID are 0 here, which IsValisJoinItem skips over.
                        newrow("UnitSpID") = 0
                        newrow("TaxCode") = TxtTaxCode.Text
                        newrow("AmountVan") = Val(TaxPerOld)
                        newrow("ItemTaxCode") = TxtTaxCode.Text
                        TbD.Rows.Add(newrow)
                        ' The grid is rebound to TbD after each insert, and FillData then runs
                        ' against the updated rows.
                        DGVINVOICE.DataSource = TbD
                        FillData()
                        ' If the item has linked items and the user agrees, they are loaded with
                        ' the same quantity, warehouse and batch as the main line.
                        If Val(JoinID) > 0 Then
                            If MessageBox.Show(Clsmain.GetMsg("ItemJoinAdd"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then
                                loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(TxtQty.Text), CmbWarehoseName.SelectedValue, "0", CmbBatchNo.SelectedValue)
                            End If
                        End If
                        ClearText()
                        CmbItemNo.Text = ""
                        CmbItemName.Text = ""
                        MoveRow()
                    Else
                        ' A matching line already exists. If the item is not present as a linked
                        ' component, the user chooses between adding a separate line (Yes) and
                        ' merging into the matching line (No).
                        If IsValisJoinItem(CmbItemNo.Text, CmbUnitName.SelectedValue) = True Then
                            If MessageBox.Show(Clsmain.GetMsg("ItemRepetN") & vbNewLine & Clsmain.GetMsg("AddItemsN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                                Dim newrow As DataRow = TbD.NewRow()
                                newrow("ItemID") = CmbItemNo.Text
                                If CmbBatchNo.SelectedValue = "" Then
                                    newrow("CmbItemNameD") = CmbItemName.Text
                                Else
                                    newrow("CmbItemNameD") = (CmbItemName.Text & " # ") & CmbBatchNo.SelectedValue
                                End If
                                newrow("UnitID") = CmbUnitName.SelectedValue
                                newrow("WarehouseID") = Val(CmbWarehoseName.SelectedValue)

                                newrow("QuantityBouns") = 0
                                newrow("Quantity") = Val(TxtQty.Text)
                                newrow("Price") = Math.Round(Val(TxtPrice.Text), 4)
                                newrow("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                                newrow("DiscountDetails") = 0
                                newrow("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
                                newrow("QuantityFull") = Val(TxtQtyFill.Text)
                                newrow("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                                newrow("OtherPrice") = 0
                                newrow("OfferItem") = 0
                                newrow("ProductItem") = 0
                                newrow("SerialNo") = SerialNoR
                                newrow("NotesItem") = NotesItemR
                                newrow("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                                newrow("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 2)
                                newrow("EmployeeID") = EmpID
                                newrow("BatchNo") = CmbBatchNo.SelectedValue
                                newrow("SpeciaQty") = 0
                                newrow("ItemSpID") = ""
                                newrow("UnitSpID") = 0
                                newrow("TaxCode") = TxtTaxCode.Text
                                newrow("AmountVan") = Val(TaxPerOld)
                                newrow("ItemTaxCode") = TxtTaxCode.Text
                                TbD.Rows.Add(newrow)
                                DGVINVOICE.DataSource = TbD
                                FillData()

                                If Val(JoinID) > 0 Then
                                    If MessageBox.Show(Clsmain.GetMsg("ItemJoinAdd"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then
                                        loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(TxtQty.Text), CmbWarehoseName.SelectedValue, "0", CmbBatchNo.SelectedValue)
                                    End If
                                End If
                                ClearText()
                                CmbItemNo.Text = ""
                                CmbItemName.Text = ""
                                MoveRow()

                            Else
                                ' The matching row's index from IsValis is passed to EditInvoice,
                                ' so the entered values go into that existing line.
                                EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text)))
                                ClearText()
                            End If

                        Else
                            ' When the item already appears as a linked component, the handler
                            ' skips the prompt and always merges into the matching line.
                            EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text)))
                            ClearText()
                        End If
                    End If
                Else
                    ' Edit mode writes the entries back into the row selected earlier, whose index
                    ' DeleteROW holds.
                    EditInvoice(DeleteROW)
                    ClearText()
                End If
                ' The recomputation runs on every successful path so that totals reflect the
                ' changed rows. Clearing DeleteROW afterwards returns the form to add mode.
                SumTotal()
                FillData()
                SumUnitItems()
                DeleteROW = ""
                CmbItemNo.Focus()
                ' The tax-per-item and batch controls are hidden again until the next item
                ' selection shows them.
                TxtTaxPerItem.Visible = False
                LblPerTax.Visible = False
                LblBatchNo.Visible = False
                CmbBatchNo.Visible = False
            End If
        Catch ex As Exception
            ' Any failure during adding or editing is reported in a message box, and the grid is
            ' left in whatever state it had reached.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub


End Class
