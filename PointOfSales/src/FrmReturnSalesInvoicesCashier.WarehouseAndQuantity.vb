' Chooses the warehouse that a returned item goes back into, and checks that the quantity being
' returned does not exceed what is still returnable on the original sales invoice. Two lookups
' each read one WarehouseID from ViewAllInvoice_InvoiceDetails: one from the sales invoice rows
' (FrmValue 9) and one from the order rows keyed by SalesInvoicePreparationID (FrmValue 38).
' ResolveReturnWarehouse ranks the candidates, and the combo and grid appliers write its answer
' into CmbWarehoseName and into each TbD row. CheckQty picks its quantity formula from the
' GetQtyCheckWarehouse result, and the barcode lookup fills the item controls before applying the
' warehouse. All of them share form state: SalesInvoicePreparationID, WarehousePosID, BranchID,
' FinancialID and the item, unit and batch combos.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Classes
Partial Public Class FrmReturnSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

#Region "Methods"
    ''' <summary>
    ''' Gets the warehouse of a single item in the original sales invoice (FrmValue=9).
    ''' Returns 0 if the item is not in the invoice or no warehouse is assigned.
    ''' </summary>
    Public Function GetSalesInvoiceItemWarehouse(ByVal itemId As String, ByVal unitId As String, ByVal batchNo As String) As Integer
        ' A result of 0 means no warehouse, and every caller tests for 0, so a lookup failure and
        ' a miss look the same.
        Dim result As Integer = 0
        ' Val of empty or non-numeric text is 0, so a blank invoice number returns without
        ' querying.
        If Val(TxtInvoiceSalesNo.Text) = 0 Then Return result
        If itemId = "" Then Return result
        Try
            Using con = New SqlClient.SqlConnection(SqlConstring)
                con.Open()
                ' Branch and financial IDs are joined into the text, while invoice, item and batch
                ' go in as parameters. ISNULL lets a NULL batch in the view match an empty
                ' batchNo.
                Dim qry As String = "SELECT TOP 1 WarehouseID FROM ViewAllInvoice_InvoiceDetails " & _
                                     "WHERE InvoiceID=@InvoiceID AND FrmValue=9 " & _
                                     "AND ItemID=@ItemID AND BranchID=" & BranchID & " AND FinancialID=" & FinancialID & " " & _
                                     "AND ISNULL(BatchNo,'')=@BatchNo"
                ' With an empty unitId the unit is not filtered, and TOP 1 without ORDER BY may
                ' return any matching unit's row.
                If unitId <> "" Then qry += " AND UnitID=@UnitID"
                Using cmd = New SqlClient.SqlCommand(qry, con)
                    cmd.Parameters.AddWithValue("@InvoiceID", TxtInvoiceSalesNo.Text)
                    cmd.Parameters.AddWithValue("@ItemID", itemId)
                    ' Nothing becomes "" so that a batchless item still matches the
                    ' ISNULL(BatchNo,'') test.
                    cmd.Parameters.AddWithValue("@BatchNo", If(batchNo, ""))
                    If unitId <> "" Then cmd.Parameters.AddWithValue("@UnitID", unitId)
                    Dim ob = cmd.ExecuteScalar()
                    ' ExecuteScalar gives Nothing when no row matches and DBNull when WarehouseID
                    ' is NULL; both leave result at 0.
                    If ob IsNot Nothing AndAlso Not IsDBNull(ob) Then
                        result = Val(ob.ToString)
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
        ' Any exception from opening or querying is caught silently, so the caller receives 0.
        Return result
    End Function
    ''' <summary>
    ''' Gets the warehouse for QtyCheck. With a preparation: if the item has no warehouse in the invoice, return "0".
    ''' Without a preparation: use the header warehouse directly.
    ''' </summary>
    Public Function GetQtyCheckWarehouse() As String
        Dim headerWh As String = GetComboWarehouseValue()
        ' Without a preparation the item check is skipped, and the warehouse chosen in the header
        ' is used.
        If SalesInvoicePreparationID = 0 Then
            ' No preparation: use header warehouse directly
            Return headerWh
        End If
        ' Check if the item has a warehouse in the sales invoice
        Dim itemWh As Integer = GetSalesInvoiceItemWarehouse(CmbItemNo.Text, GetComboUnitValue(), GetComboBatchValue())
        ' "0" is a flag read by CheckQty, which then totals the invoiced quantity across all
        ' warehouses instead of using the header warehouse.
        If itemWh = 0 Then Return "0"
        Return headerWh
    End Function
    ''' <summary>
    ''' Gets the warehouse for a single item from ORD order (FrmValue=38) based on preparation ID.
    ''' </summary>
    Public Function GetPreparationOrderWarehouse(ByVal itemId As String, ByVal unitId As String, ByVal batchNo As String) As Integer
        Dim result As Integer = 0
        ' Only invoices built from a preparation have order rows, so other invoices return 0 at
        ' once.
        If SalesInvoicePreparationID = 0 Then Return result
        If itemId = "" Then Return result
        Try
            Using con = New SqlClient.SqlConnection(SqlConstring)
                con.Open()
                ' WarehouseID>0 drops order lines with no warehouse, so a hit is always usable.
                Dim qry As String = "SELECT TOP 1 WarehouseID FROM ViewAllInvoice_InvoiceDetails " & _
                                     "WHERE InvoiceID=" & SalesInvoicePreparationID & " AND FrmValue=38 " & _
                                     "AND ItemID=@ItemID AND BranchID=" & BranchID & " AND FinancialID=" & FinancialID & " " & _
                                     "AND WarehouseID>0 AND ISNULL(BatchNo,'')=@BatchNo"
                If unitId <> "" Then qry += " AND UnitID=@UnitID"
                ' When an item sits on several order lines, the line with the largest quantity
                ' wins. For example, 5 units in warehouse 2 and 12 in warehouse 3 gives 3.
                qry += " ORDER BY Quantity DESC"
                Using cmd = New SqlClient.SqlCommand(qry, con)
                    cmd.Parameters.AddWithValue("@ItemID", itemId)
                    cmd.Parameters.AddWithValue("@BatchNo", If(batchNo, ""))
                    If unitId <> "" Then cmd.Parameters.AddWithValue("@UnitID", unitId)
                    Dim ob = cmd.ExecuteScalar()
                    If ob IsNot Nothing AndAlso Not IsDBNull(ob) Then
                        result = Val(ob.ToString)
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Determines the best warehouse to restore for a single item in SalesReturn.
    ''' Priority: current warehouse > salesman's own warehouse > user's default warehouse > ORD order (FrmValue=38) via preparation ID > current value
    ''' </summary>
    Public Function ResolveReturnWarehouse(ByVal itemId As String, ByVal unitId As String, ByVal batchNo As String, ByVal currentWarehouse As String) As String
        ' If current warehouse is already set, keep it
        If Val(currentWarehouse) > 0 Then Return currentWarehouse
        ' Use salesman's own warehouse if applicable
        If SalesmanUsesOwnWarehouse() Then Return currentWarehouse
        ' Use user's default warehouse
        If WarehousePosID <> "0" Then Return WarehousePosID.ToString
        ' Try ORD order warehouse from the sales order
        Dim ordWh As Integer = GetPreparationOrderWarehouse(itemId, unitId, batchNo)
        ' Trace: currentWarehouse "0", salesman without own warehouse, WarehousePosID "0" and
        ' order warehouse 3 returns "3". The earlier salesman return hands back a non-positive
        ' current value, which callers' Val(...)>0 tests ignore.
        If ordWh > 0 Then Return ordWh.ToString
        ' Fallback: leave empty (user picks from dropdown)
        Return currentWarehouse
    End Function
    ''' <summary>
    ''' Sets the warehouse combo to the best choice when changing item/batch/unit in the form.
    ''' </summary>
    Public Sub ApplyReturnWarehouseToCombo()
        Try
            ' A salesman's own warehouse is shown as text by the barcode lookup, so the combo is
            ' left untouched.
            If SalesmanUsesOwnWarehouse() Then Return
            ' A POS default warehouse is forced, and the combo is locked so the user cannot change
            ' it.
            If WarehousePosID <> "0" Then
                CmbWarehoseName.Enabled = False
                CmbWarehoseName.SelectedValue = WarehousePosID
                Return
            End If
            ' With a preparation: item has no warehouse in the invoice - try order warehouse
            If SalesInvoicePreparationID <> 0 AndAlso GetSalesInvoiceItemWarehouse(CmbItemNo.Text, GetComboUnitValue(), GetComboBatchValue()) = 0 Then
                ' Passing "0" skips the keep-current rule. The salesman and POS rules were already
                ' ruled out above, so this effectively asks for the order warehouse.
                Dim fallback As String = ResolveReturnWarehouse(CmbItemNo.Text, GetComboUnitValue(), GetComboBatchValue(), "0")
                ' With no order warehouse the current selection stays, and the user picks from the
                ' dropdown.
                If Val(fallback) > 0 Then CmbWarehoseName.SelectedValue = fallback
                Return
            End If
            ' Keep a selected warehouse, otherwise use ORD order warehouse as default
            If Val(GetComboWarehouseValue()) > 0 Then Return
            Dim best As String = ResolveReturnWarehouse(CmbItemNo.Text, GetComboUnitValue(), GetComboBatchValue(), "0")
            If Val(best) > 0 Then CmbWarehoseName.SelectedValue = best
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies warehouse to all existing rows in the grid for items without a warehouse.
    ''' </summary>
    Public Sub ApplyReturnWarehousesToTable()
        Try
            ' A missing or empty table leaves nothing to update.
            If TbD Is Nothing OrElse TbD.Rows.Count = 0 Then Return
            If SalesmanUsesOwnWarehouse() Then Return
            For Each row As DataRow In TbD.Rows
                ' Reading fields of a deleted row throws, so those rows are skipped.
                If row.RowState = DataRowState.Deleted Then Continue For
                Dim batch As String = ""
                ' A DBNull batch becomes "" to match the lookup queries.
                If Not IsDBNull(row("BatchNo")) Then batch = row("BatchNo").ToString()
                ' The row's own WarehouseID is passed as the current value, so rows that already
                ' have a warehouse keep it.
                Dim newWh As String = ResolveReturnWarehouse(
                    row("ItemID").ToString(),
                    row("UnitID").ToString(),
                    batch,
                    row("WarehouseID").ToString())
                ' Only a positive result is written, as a number; otherwise the row keeps its
                ' value.
                If Val(newWh) > 0 Then
                    row("WarehouseID") = Val(newWh)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the entered quantity was refused and the inputs cleared, and False when it
    ''' is accepted or no check applies.
    ''' </summary>
    Public Function CheckQty() As Boolean
        Try
            ' An exception shows its message and gives True, so an unchecked quantity is refused.
            CheckQty = False
            Dim str As String = ""
            Dim str4 As String = ""
            Dim str3 As String = "0"
            ' The check runs for users without permission 285 or whenever an invoice number is
            ' entered. Or evaluates both sides.
            If ClsPer.HasPermission(PermissionString, 285) = False Or TxtInvoiceSalesNo.Text.Trim <> "" Then
                Dim checkW As String = GetQtyCheckWarehouse()
                ' The branch is chosen by the "0" flag from GetQtyCheckWarehouse.
                If SalesInvoicePreparationID <> 0 AndAlso checkW = "0" Then
                    ' Item has no warehouse in the invoice: get total qty across all warehouses for this item_unit_batch
                    Dim headerWh As String = GetComboWarehouseValue()
                    ' The form value passed to the second quantity call is 10 by default, or 9
                    ' when the salesman carries his own goods.
                    Dim saleFr As Integer = 10
                    If Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) <> 0 Then saleFr = 9
                    ' Remaining quantity is the first call (FrmValue 9, warehouse "0") minus the
                    ' second call for the header warehouse, minus the quantity already in the grid
                    ' from SumQty for that warehouse and offer.
                    str = ((Clsmain.GetQuantityReturn(CmbItemNo.Text, CmbUnitName.SelectedValue, checkW, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue) - Clsmain.GetQuantityReturnR(CmbItemNo.Text, CmbUnitName.SelectedValue, headerWh, BranchID, TxtInvoiceSalesNo.Text, FinancialID, saleFr, CmbBatchNo.SelectedValue, TxtID.Text)) - Val(SumQty(CmbItemNo.Text, headerWh, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue, CStr(ObOffer(1)))))
                Else
                    ' Both offer formulas differ only in the form value given to the second call:
                    ' 10 here and 9 when the salesman has his own goods. Both subtract the grid
                    ' quantity for the selected warehouse.
                    If Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0 Then
                        str = ((Clsmain.GetQuantityReturnOffer(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue, CStr(ObOffer(1)), CStr(ObOffer(5))) - Clsmain.GetQuantityReturnOfferR(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 10, CmbBatchNo.SelectedValue, TxtID.Text, CStr(ObOffer(1)), CStr(ObOffer(5)))) - Val(SumQty(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue, CStr(ObOffer(1)))))
                    Else
                        str = ((Clsmain.GetQuantityReturnOffer(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue, CStr(ObOffer(1)), CStr(ObOffer(5))) - Clsmain.GetQuantityReturnOfferR(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue, TxtID.Text, CStr(ObOffer(1)), CStr(ObOffer(5)))) - Val(SumQty(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue, CStr(ObOffer(1)))))
                    End If
                End If
                ' Val returns a Double that is compared with "0" after conversion. A fill of 0
                ' leaves str3 at "0" and avoids dividing by zero.
                If Val(TxtQtyFill.Text) = "0" Then
                Else
                    ' Remaining base units are turned into the chosen unit and rounded to two
                    ' places; for example, 30 remaining with a fill of 12 gives 2.5.
                    str3 = Math.Round(Val(Val(str) / Val(TxtQtyFill.Text)), 2)
                End If
                ' Continuing the example, entering 3 exceeds 2.5: the user is told the available
                ' amount, the quantity box is set to 2.5 and the entry is cleared.
                If Val(TxtQty.Text) > Val(str3) Then
                    PlayBackgroundSoundFile()
                    MessageBox.Show(Clsmain.GetMsg("QrtChekSales") & vbNewLine & Clsmain.GetMsg("AtualQtyN") & str3, Clsmain.GetMsg("HeaderRepN"))
                    TxtQty.Text = str3
                    CheckQty = True
                    ClearText()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            CheckQty = True
        End Try
    End Function
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' Only Enter (13), 0, Backspace (8) and digits get through; every other key is swallowed.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Ty "0" searches by unit barcode and any other value by batch number, using the text in
    ''' CmbItemNo as the code. Returns True only when a row is found.
    ''' </summary>
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Try
            GetBarcodeUnitItems = False
            Using conn As New SqlConnection(SqlConstring)
                conn.Open()
                Dim str As String
                If Ty = "0" Then
                    str = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=" & BranchID & ""
                Else
                    str = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=" & BranchID & ""
                End If
                Using cmd As SqlCommand = New SqlCommand(str, conn)
                    cmd.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                    Using read As SqlDataReader = cmd.ExecuteReader
                        ' Only the first matching row is used.
                        If read.Read Then
                            CmbItemNo.Text = read!ItemID.ToString()
                            ' The name and combos are filled only for the two handled languages;
                            ' any other language leaves them unchanged.
                            If currentLanguage = "ar-Sa" Then
                                CmbItemName.Text = read!ItemName.ToString()
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            ElseIf currentLanguage = "en-Us" Then
                                CmbItemName.Text = read!ItemNameEng.ToString()
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            End If
                            ' Per-item tax is AmountVan times ProTax times BranchProTax.
                            TxtTaxPerItem.Text = Val(read!AmountVan.ToString) * Val(ProTax) * Val(BranchProTax)
                            CmbUnitName.SelectedValue = read!UnitID.ToString
                            ' With no salesman, or a salesman without his own goods, the item's
                            ' warehouse list is used and the POS default preselected.
                            If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                                ' the salesman uses the current warehouse
                                If currentLanguage = "ar-Sa" Then
                                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                                ElseIf currentLanguage = "en-Us" Then
                                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                                End If
                                CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                                If WarehousePosID <> "0" Then
                                    CmbWarehoseName.SelectedValue = WarehousePosID
                                End If
                            Else
                                ' A salesman with his own goods sees a text message instead of a
                                ' list, with SelectedValue set to 0.
                                CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                                CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                                CmbWarehoseName.SelectedValue = 0
                            End If
                            ' This runs after the combo is filled so that it can override the
                            ' default, and before GetBatchNo, which loads batches for the selected
                            ' warehouse.
                            ApplyReturnWarehouseToCombo()
                            Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                            CmbBatchNo.SelectedValue = read!BatchNo.ToString
                            ' A found item starts with quantity 1.
                            TxtQty.Text = 1
                            GetBarcodeUnitItems = True
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Function
    Public Sub PlayBackgroundSoundFile()
        ' Background mode plays POS1.wav from the application folder without blocking the message
        ' box shown after it.
        My.Computer.Audio.Play(Application.StartupPath + "\POS1.wav", AudioPlayMode.Background)
    End Sub
    Private Sub CmbItemNo_GotFocus(sender As Object, e As System.EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' The keyboard switches to English for item codes; a failure is ignored so focus still
            ' works.
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub

#End Region
End Class
