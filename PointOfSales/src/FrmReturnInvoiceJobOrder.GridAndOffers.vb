' Adds and edits return lines in the invoice grid of a return-against-sales-invoice form. The add
' button first loads offer data into the shared ObOffer array, either from the sales invoice
' through GetOffer or from the grid's current row, then runs ValidationsData. After that it either
' appends a new DataRow to TbD or updates an existing grid row through EditInvoice, and
' EditInvoice rescales the linked rows whose ProductItem, UnitSpID and ItemSpID match the item,
' unit and batch. DeleteROW carries the mode: empty means a new entry, otherwise it holds the
' index of the row being edited, and the handler resets it to empty after each successful add.
Imports Classes
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports EInvoiceZatca

Partial Public Class FrmReturnInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This writes the entry fields into an existing grid row, then rescales the linked rows and
    ''' clears the inputs. Any exception is passed on to the caller, and a failure partway through
    ''' leaves the cells that were already written.
    ''' </summary>
    Public Function EditInvoice(ByVal ROW As Integer)
        ' The Catch only rethrows, so errors surface in the caller's message box, as
        ' BtnAddItem_Click shows.
        Try

            DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
            ' When a batch is chosen it is appended to the displayed name after " # ", so the same
            ' item in two batches reads as two distinct lines.
            If CmbBatchNo.SelectedValue = "" Then
                DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
            Else
                DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
            End If
            DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
            ' An empty warehouse selection is stored as 0 rather than left blank.
            If Len(CmbWarehoseName.SelectedValue) = 0 Then
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = 0
            Else
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
            End If
            DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("Price").Value = Math.Round(Val(TxtPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("TaxPerItem").Value = Math.Round(Val(TxtTaxPerItem.Text), 2)
            DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
            DGVINVOICE.Rows(ROW).Cells("TaxCode").Value = TxtTaxCode.Text
            DGVINVOICE.Rows(ROW).Cells("SerialNo").Value = SerialNoR
            DGVINVOICE.Rows(ROW).Cells("NotesItem").Value = NotesItemR
            ' A non-empty DeleteROW means the row was picked from the grid for editing, so the
            ' quantity is replaced and the tax is taken as already computed in TxtTaxItem.
            ' Otherwise the item is being merged into an existing line, so the entered quantity is
            ' added and the tax is recomputed from the percentage.
            If DeleteROW <> "" Then
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round(Val(TxtTaxItem.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)

            Else
                ' Merge example: the row holds 4 and 2 is entered, giving 6; at price 10 the total
                ' is 60; with discount 0 and 15 percent tax, the tax is 9 and the net is 69.
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = DGVINVOICE.Rows(ROW).Cells("Quantity").Value + Val(TxtQty.Text)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)) * Val(TxtTaxPerItem.Text) * 0.01, 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)

            End If


            ' The row's final quantity is passed so the linked rows scale to the whole line, not
            ' just the amount entered this time. The arguments are read from the combos here,
            ' before ClearText empties them.
            EditJoinItems(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue, DGVINVOICE.Rows(ROW).Cells("Quantity").Value)
            ClearText()
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Recomputes every grid row linked to the given item, unit and batch, setting its quantity to
    ''' its per-unit QuantityS times Qty and then rebuilding its total, tax and net. Any exception
    ''' is swallowed, so a bad row leaves the rest partly updated without notice.
    ''' </summary>
    Sub EditJoinItems(IteID As String, UniID As String, BatNo As String, Qty As String)
        Try
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                ' The row whose index, as text, equals DeleteROW is skipped. When DeleteROW is
                ' empty, no index matches and every row is checked.
                If DeleteROW <> row.Cells("ItemID").RowIndex.ToString() Then

                    ' A linked row records the main item in ProductItem, the unit in UnitSpID and
                    ' the batch in ItemSpID, so all three must match the edited line.
                    If row.Cells("ProductItem").Value = IteID And row.Cells("UnitSpID").Value = UniID And row.Cells("ItemSpID").Value = BatNo Then
                        ' Example: QuantityS 2 and Qty 3 give 6; at price 5 the total is 30, and
                        ' with no discount and 15 percent tax the tax is 4.5 and the net is 34.5.
                        row.Cells("Quantity").Value = Math.Round(Val(row.Cells("QuantityS").Value) * Val(Qty), 3)
                        row.Cells("TotalDetails").Value = Math.Round(Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value), 4)
                        row.Cells("TaxDetails").Value = Math.Round((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value) * 0.01, 4)
                        row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, which shows its message,
    ''' focuses the offending control and returns False. True is returned only when every check
    ''' passes.
    ''' </summary>
    Function ValidationsData() As Boolean
        Dim objvalid As Boolean = True
        If TxtInvoiceSalesNo.Text.Trim = "" Then
            MessageBox.Show(GetMsg("SelectSalesInvoicesNo"), GetMsg("HeaderRepN"))
            TxtInvoiceSalesNo.Focus()
            objvalid = False

        Else
            ' Looks up the item by code and unit. The result replaces CmbItemNo.Text, so an
            ' unknown code blanks the field before the check below.
            ClsItem.GetItemsUintPrice(Me.CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 2, "5")

            CmbItemNo.Text = ClsItem.ItemCodeID
            If ClsItem.ItemCodeID = "" Then
                MessageBox.Show(GetMsg("CmbItemNameNotN"), GetMsg("HeaderRepN"))

                CmbItemNo.Focus()
                objvalid = False
            Else

                If Len(CmbItemName.Text) = 0 Then
                    MessageBox.Show(GetMsg("CmbItemNameN"), GetMsg("HeaderRepN"))
                    CmbItemName.Focus()
                    objvalid = False
                Else
                    If Len(CmbUnitName.Text) = 0 Then
                        MessageBox.Show(GetMsg("CmbUnitN"), GetMsg("HeaderRepN"))
                        CmbUnitName.Focus()
                        objvalid = False
                    Else
                        If CmbWarehoseName.Text = "" Then
                            MessageBox.Show(GetMsg("CmbWareN"), GetMsg("HeaderRepN"))
                            CmbWarehoseName.Focus()
                            objvalid = False

                        Else
                            ' A result of "1" for this item, warehouse, branch and batch blocks
                            ' the line.
                            If Clsmain.GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) = "1" Then
                                MessageBox.Show(GetMsg("ItemStop"), GetMsg("HeaderRepN"))
                                CmbItemNo.Focus()
                                objvalid = False
                            Else
                                ' Together with the next check, a zero quantity here also
                                ' guarantees a non-zero divisor for the cost comparison further
                                ' down.
                                If Val(TxtQty.Text) = 0 Then
                                    MessageBox.Show(GetMsg("EnterQunatityN"), GetMsg("HeaderRepN"))
                                    CmbWarehoseName.Focus()
                                    objvalid = False
                                Else
                                    If Val(TxtQtyFill.Text) = 0 Then
                                        MessageBox.Show(GetMsg("NotAddQuelZeroN"), GetMsg("HeaderRepN"))
                                        TxtQtyFill.Focus()
                                        objvalid = False
                                    Else
                                        ' A True result from CheckQty rejects the line; only focus
                                        ' is set here.
                                        If CheckQty() = True Then
                                            TxtQty.Focus()
                                            objvalid = False
                                        Else
                                            Dim clspermission As New ClsPermissions
                                            ' The unit return value excluding tax is compared with
                                            ' the cost price, both rounded to 2 places. Example:
                                            ' net 115, tax 15, qty 2 gives 50, which is below a
                                            ' cost of 55, so the line is refused unless the user
                                            ' holds permission 288.
                                            If Math.Round(((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text)), 2) < Math.Round(Val(TxtCostPrice.Text), 2) Then
                                                ' With the permission the empty branch lets the line
                                                ' through, and objvalid stays True.
                                                If clspermission.HasPermission(PermissionString, 288) = True Then
                                                Else
                                                    MessageBox.Show(GetMsg("NotReturnMaxCostN"), GetMsg("HeaderRepN"))
                                                    TxtPrice.Focus()
                                                    objvalid = False
                                                End If
                                            Else

                                            End If
                                        End If
                                    End If
                                End If
                            End If


                        End If
                    End If
                End If
            End If
        End If
        Return objvalid
    End Function
    ''' <summary>
    ''' This fills ObOffer(0) to ObOffer(6) with the offer data and the product's unit (UnitSpID) for
    ''' this item, unit and batch on the chosen sales invoice. It uses zeros and an empty state when
    ''' the invoice number is zero or no line matches. Only the first matching line is read. If
    ''' anything throws, the exception is passed on to the caller.
    ''' </summary>
    Public Function GetOffer()
        Try
            ' A zero or non-numeric invoice number skips the query and takes the default values
            ' below.
            If Val(TxtInvoiceSalesNo.Text) <> 0 Then
                Using cn As New SqlConnection(SqlConstring)

                    If cn.State = ConnectionState.Closed Then cn.Open()
                    Dim cmd As New SqlCommand
                    cmd.Connection = cn
                    Dim XS As Short = 0
                    ' FrmValue is fixed at 30 in the SQL text, while the other filters are bound
                    ' as parameters.
                    cmd.CommandText = "Select OfferItem,ProductItem,SpecialNo,SpeciaQty,SpeciaPrice,SpeciaState,UnitSpID from ViewAllInvoice_InvoiceDetails where ItemID = @ItemID and UnitID=@UnitID and BatchNo=@BatchNo and BranchID= @BranchID and FrmValue=" & 30 & " and InvoiceID=@InvoiceID"
                    cmd.Parameters.AddWithValue("@ItemID", CmbItemNo.Text)
                    cmd.Parameters.AddWithValue("@UnitID", CmbUnitName.SelectedValue)
                    ' Convert.ToString makes sure a string is passed for the batch, even when no
                    ' batch is selected.
                    cmd.Parameters.AddWithValue("@BatchNo", Convert.ToString(CmbBatchNo.SelectedValue))
                    cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    cmd.Parameters.AddWithValue("@InvoiceID", TxtInvoiceSalesNo.Text)
                    Dim dr As SqlDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        ObOffer(0) = dr("OfferItem").ToString
                        ObOffer(1) = dr("ProductItem").ToString
                        ObOffer(2) = Math.Round(Val(dr("SpeciaQty").ToString), 3)
                        ObOffer(3) = dr("SpecialNo").ToString
                        ObOffer(4) = Math.Round(Val(dr("SpeciaPrice").ToString), 4)
                        ObOffer(5) = dr("SpeciaState").ToString
                        ObOffer(6) = dr("UnitSpID").ToString

                    Else
                        ObOffer(0) = 0
                        ObOffer(1) = 0
                        ObOffer(2) = 0
                        ObOffer(3) = 0
                        ObOffer(4) = 0
                        ObOffer(5) = ""
                        ObOffer(6) = 0

                    End If
                    ' The command and reader are released here, and the Using block closes the
                    ' connection.
                    cmd.Dispose()
                    dr.Close()
                End Using
            Else
                ObOffer(0) = 0
                ObOffer(1) = 0
                ObOffer(2) = 0
                ObOffer(3) = 0
                ObOffer(4) = 0
                ObOffer(5) = ""
                ObOffer(6) = 0
            End If
            ' The shared ObOffer array itself is returned, so the caller and the form read the
            ' same values.
            Return ObOffer
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Adds the entered item as a return line, merges it into an existing line, or saves an edit of
    ''' the selected row, then refreshes the totals and resets the entry controls.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        Dim X As Integer = 0

        ' Nothing happens without an item code, and no message is shown.
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If

        Try
            ' For a new entry, the offer data comes from the sales invoice.
            If DeleteROW = "" Then
                GetOffer()
            Else
                ' When editing, the offer link is taken from the selected row instead, and the
                ' special number, price and state are zeroed.
                ObOffer(0) = DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString
                ObOffer(1) = DGVINVOICE.CurrentRow.Cells("ProductItem").Value.ToString
                ObOffer(2) = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("QuantityS").Value.ToString), 3)
                ObOffer(3) = 0
                ObOffer(4) = 0
                ObOffer(5) = 0
                ObOffer(6) = DGVINVOICE.CurrentRow.Cells("UnitSpID").Value.ToString

            End If
            ' All row changes below run only after validation passes; otherwise the form is left
            ' as it is.
            If ValidationsData() = True Then

                If DeleteROW = "" Then

                    ' An empty result from IsValis leads to a new row. Any other result is used
                    ' further down as the index of the row to merge into.
                    If IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text), ObOffer(0)) = "" Then
                        ' New rows go into the DataTable TbD and are shown by rebinding the grid,
                        ' rather than being added to the grid directly.
                        Dim newRowRow As DataRow = TbD.NewRow()

                        newRowRow("ItemID") = CmbItemNo.Text
                        If CmbBatchNo.SelectedValue = "" Then
                            newRowRow("CmbItemNameD") = CmbItemName.Text
                        Else

                            newRowRow("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                        End If

                        newRowRow("UnitID") = CmbUnitName.SelectedValue
                        newRowRow("WarehouseID") = Val(CmbWarehoseName.SelectedValue)

                        newRowRow("QuantityBouns") = 0

                        newRowRow("Quantity") = Val(TxtQty.Text)
                        newRowRow("Price") = Math.Round(Val(TxtPrice.Text), 4)
                        newRowRow("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                        newRowRow("DiscountDetails") = 0
                        newRowRow("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
                        newRowRow("QuantityFull") = Val(TxtQtyFill.Text)
                        newRowRow("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                        newRowRow("OtherPrice") = 0
                        newRowRow("OfferItem") = ObOffer(0)
                        newRowRow("ProductItem") = ObOffer(1)
                        newRowRow("SerialNo") = SerialNoR
                        newRowRow("NotesItem") = NotesItemR
                        newRowRow("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                        newRowRow("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 2)
                        newRowRow("EmployeeID") = EmpID
                        newRowRow("BatchNo") = CmbBatchNo.SelectedValue
                        ' ItemSpID is left empty, while UnitSpID and QuantityS carry the product
                        ' unit and special quantity from the offer. EditJoinItems later matches
                        ' linked rows on these fields.
                        newRowRow("ItemSpID") = ""

                        newRowRow("UnitSpID") = ObOffer(6)
                        newRowRow("QuantityS") = ObOffer(2)

                        newRowRow("TaxCode") = TxtTaxCode.Text

                        ' After the row is added the inputs are cleared, and MoveRow makes the new
                        ' last row current.
                        TbD.Rows.Add(newRowRow)
                        DGVINVOICE.DataSource = TbD
                        ClearText()
                        MoveRow()
                    Else

                        ' A True result from IsValisJoinItem asks the user whether to add the
                        ' repeated item as a separate line. Choosing No merges it into the
                        ' existing line instead.
                        If IsValisJoinItem(CmbItemNo.Text) = True Then
                            If MessageBox.Show(GetMsg("ItemRepetN") & vbNewLine & GetMsg("AddItemsN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                Dim newRowRow As DataRow = TbD.NewRow()

                                newRowRow("ItemID") = CmbItemNo.Text
                                If CmbBatchNo.SelectedValue = "" Then
                                    newRowRow("CmbItemNameD") = CmbItemName.Text
                                Else

                                    newRowRow("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                                End If
                                newRowRow("UnitID") = CmbUnitName.SelectedValue
                                newRowRow("WarehouseID") = Val(CmbWarehoseName.SelectedValue)

                                newRowRow("QuantityBouns") = 0

                                newRowRow("Quantity") = Val(TxtQty.Text)
                                newRowRow("Price") = Math.Round(Val(TxtPrice.Text), 4)
                                newRowRow("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                                newRowRow("DiscountDetails") = 0
                                newRowRow("NetDetails") = Math.Round(Val(TxtNetItems.Text), 2)
                                newRowRow("QuantityFull") = Val(TxtQtyFill.Text)

                                newRowRow("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                                newRowRow("OtherPrice") = 0
                                newRowRow("OfferItem") = ObOffer(0)
                                newRowRow("ProductItem") = ObOffer(1)
                                newRowRow("SerialNo") = SerialNoR
                                newRowRow("NotesItem") = NotesItemR
                                newRowRow("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                                newRowRow("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 4)
                                newRowRow("EmployeeID") = EmpID
                                newRowRow("BatchNo") = CmbBatchNo.SelectedValue
                                newRowRow("ItemSpID") = ""

                                newRowRow("UnitSpID") = ObOffer(6)
                                newRowRow("QuantityS") = ObOffer(2)
                                newRowRow("TaxCode") = TxtTaxCode.Text
                                TbD.Rows.Add(newRowRow)
                                DGVINVOICE.DataSource = TbD
                                ClearText()
                                MoveRow()

                            Else
                                ' DeleteROW is empty on this path, so EditInvoice adds the entered
                                ' quantity to the matched row.
                                EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text), ObOffer(0)))
                                ClearText()
                            End If

                        Else
                            ' This merges the item straight into the matched line without asking
                            ' the user.
                            EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text), ObOffer(0)))
                            ClearText()
                        End If
                    End If
                Else
                    ' DeleteROW holds the edited row's index as text and is converted to the
                    ' Integer row number here.
                    EditInvoice(DeleteROW)
                    ClearText()

                End If
                ' The totals and unit summaries are recomputed after every add, merge or edit.
                SUMTotal()
                FillData()

                SumUnitItems()
                ' Clearing DeleteROW returns the form to new-entry mode for the next click.
                DeleteROW = ""
                CmbItemNo.Focus()
                ' The tax-percentage and batch controls are hidden again until the next item
                ' selection shows them.
                TxtTaxPerItem.Visible = False
                LblPerTax.Visible = False

                LblBatchNo.Visible = False
                CmbBatchNo.Visible = False
            End If
        Catch ex As Exception
            ' Exceptions rethrown by GetOffer and EditInvoice end up here and are shown to the
            ' user.
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Makes the last grid row current so a newly added line is selected and scrolled into view.
    ''' Any error is ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim lastRow As Integer
                lastRow = DGVINVOICE.Rows.Count - 1

                ' Column 0 of the last row becomes the current cell.
                DGVINVOICE.CurrentCell = DGVINVOICE.Item(0, lastRow)
            End If
        Catch ex As Exception
        End Try

    End Sub
End Class
