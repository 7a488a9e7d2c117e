' Picks the warehouse that each sales-return line goes back to, and caps the returned quantity at
' what is still returnable from the original sales invoice. ResolveReturnWarehouse applies one
' order of precedence: a warehouse already set, the salesman check, the point-of-sale warehouse,
' then the preparation-order warehouse. Both the warehouse combo and every row of TbD are filled
' through it. CheckQty and CheckQtyBouns take sold minus already returned minus
' SumQty/SumQtyBouns, divide by TxtQtyFill and clamp the typed quantity. GetBarcodeUnitItems turns
' a scanned unit barcode or batch number into item, unit, warehouse and batch selections, then
' hands warehouse choice to ApplyReturnWarehouseToCombo.
Imports System.Data.SqlClient
Partial Public Class FrmReturnSalesInvoices
    Inherits System.Windows.Forms.Form

#Region "Return Warehouse Rules (Sales Invoice)"
    ''' <summary>
    ''' Reads the warehouse of the matching line on the sales invoice in TxtInvoiceSalesNo (FrmValue
    ''' 9). It returns 0 when no invoice number or item is given, when no line matches, when the
    ''' value is null, or when the query throws, since the exception is swallowed. Callers read 0 as
    ''' "the invoice line has no warehouse".
    ''' </summary>
    Public Function GetSalesInvoiceItemWarehouse(ByVal itemId As String, ByVal unitId As String, ByVal batchNo As String) As Integer
        Dim warehouse As Integer = 0
        If Val(TxtInvoiceSalesNo.Text) = 0 OrElse itemId = "" Then Return 0
        Try
            Using cnSales As New SqlConnection(SqlConstring)
                cnSales.Open()
                ' ISNULL lets an empty batch match lines stored with a null batch. The unit filter
                ' is added only when a unit is given, so without one TOP 1 may take any unit's
                ' line of that item.
                Dim sqlSales As String = "SELECT TOP 1 WarehouseID FROM ViewAllInvoice_InvoiceDetails WHERE InvoiceID=@InvoiceID AND FrmValue=9 AND ItemID=@ItemID AND BranchID=@BranchID AND FinancialID=@FinancialID AND ISNULL(BatchNo,'')=@BatchNo"
                If unitId <> "" Then sqlSales &= " AND UnitID=@UnitID"
                Using cmdSales As New SqlCommand(sqlSales, cnSales)
                    cmdSales.Parameters.AddWithValue("@InvoiceID", TxtInvoiceSalesNo.Text)
                    cmdSales.Parameters.AddWithValue("@ItemID", itemId)
                    cmdSales.Parameters.AddWithValue("@BranchID", BranchID)
                    cmdSales.Parameters.AddWithValue("@FinancialID", FinancialID)
                    ' If(batchNo, "") turns Nothing into an empty string, so the equality test
                    ' against the ISNULL expression still matches batch-less lines.
                    cmdSales.Parameters.AddWithValue("@BatchNo", If(batchNo, ""))
                    If unitId <> "" Then cmdSales.Parameters.AddWithValue("@UnitID", unitId)
                    Dim resSales = cmdSales.ExecuteScalar
                    If resSales IsNot Nothing AndAlso Not IsDBNull(resSales) Then
                        warehouse = Val(resSales.ToString)
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return warehouse
    End Function

    ''' <summary>
    ''' Normally returns the combo warehouse. It returns "0" when the return is tied to a
    ''' preparation order and the invoice line has no warehouse, which sends CheckQty and
    ''' CheckQtyBouns into their first branch.
    ''' </summary>
    Public Function GetQtyCheckWarehouse() As String
        Dim warehouse As String = GetComboWarehouseValue()
        If Me.SalesInvoicePreparationID = 0 Then Return warehouse
        If GetSalesInvoiceItemWarehouse(CmbItemNo.Text, GetComboUnitValue(), GetComboBatchValue()) = 0 Then Return "0"
        Return warehouse
    End Function

    ''' <summary>
    ''' Same lookup on the preparation order (FrmValue 38). WarehouseID&gt;0 skips lines without a
    ''' warehouse, and ORDER BY Quantity DESC makes TOP 1 take the line with the largest quantity:
    ''' lines of 5 in warehouse 2 and 12 in warehouse 4 give 4. It returns 0 without a preparation
    ''' ID, on no match or on error.
    ''' </summary>
    Public Function GetPreparationOrderWarehouse(ByVal itemId As String, ByVal unitId As String, ByVal batchNo As String) As Integer
        Dim warehouse As Integer = 0
        If Me.SalesInvoicePreparationID = 0 OrElse itemId = "" Then Return 0
        Try
            Using cnPr As New SqlConnection(SqlConstring)
                cnPr.Open()
                Dim sqlPr As String = "SELECT TOP 1 WarehouseID FROM ViewAllInvoice_InvoiceDetails WHERE InvoiceID=@InvoiceID AND FrmValue=38 AND ItemID=@ItemID AND BranchID=@BranchID AND FinancialID=@FinancialID AND WarehouseID>0 AND ISNULL(BatchNo,'')=@BatchNo"
                If unitId <> "" Then sqlPr &= " AND UnitID=@UnitID"
                sqlPr &= " ORDER BY Quantity DESC"
                Using cmdPr As New SqlCommand(sqlPr, cnPr)
                    cmdPr.Parameters.AddWithValue("@InvoiceID", Me.SalesInvoicePreparationID)
                    cmdPr.Parameters.AddWithValue("@ItemID", itemId)
                    cmdPr.Parameters.AddWithValue("@BranchID", BranchID)
                    cmdPr.Parameters.AddWithValue("@FinancialID", FinancialID)
                    cmdPr.Parameters.AddWithValue("@BatchNo", If(batchNo, ""))
                    If unitId <> "" Then cmdPr.Parameters.AddWithValue("@UnitID", unitId)
                    Dim resPr = cmdPr.ExecuteScalar
                    If resPr IsNot Nothing AndAlso Not IsDBNull(resPr) Then
                        warehouse = Val(resPr.ToString)
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return warehouse
    End Function

    ''' <summary>
    ''' The first rule that applies wins. A positive currentWarehouse is kept. When
    ''' SalesmanUsesOwnWarehouse is true, the current value, even "0", is returned untouched. A
    ''' WarehousePosID other than "0" overrides the rest. Otherwise the preparation-order warehouse
    ''' is used, and failing that the current value comes back; callers apply only positive results.
    ''' </summary>
    Public Function ResolveReturnWarehouse(ByVal itemId As String, ByVal unitId As String, ByVal batchNo As String, ByVal currentWarehouse As String) As String
        If Val(currentWarehouse) > 0 Then Return currentWarehouse
        If Me.SalesmanUsesOwnWarehouse() Then Return currentWarehouse

        If WarehousePosID <> "0" Then Return WarehousePosID.ToString()

        ' Only for sales invoice returns tied to a preparation order.
        Dim prepWarehouse As Integer = GetPreparationOrderWarehouse(itemId, unitId, batchNo)
        If prepWarehouse > 0 Then Return prepWarehouse.ToString()

        Return currentWarehouse
    End Function

    Public Sub ApplyReturnWarehouseToCombo()
        Try
            If SalesmanUsesOwnWarehouse() Then Exit Sub

            ' The point-of-sale warehouse is forced and the combo is locked so the user cannot
            ' pick another.
            If WarehousePosID <> "0" Then
                CmbWarehoseName.Enabled = False
                CmbWarehoseName.SelectedValue = WarehousePosID
                Exit Sub
            End If

            ' With a preparation order and no warehouse on the invoice line, resolving starts from
            ' "0". That replaces any warehouse already selected in the combo instead of keeping
            ' it.
            If Me.SalesInvoicePreparationID <> 0 AndAlso GetSalesInvoiceItemWarehouse(CmbItemNo.Text, GetComboUnitValue(), GetComboBatchValue()) = 0 Then
                Dim w As String = ResolveReturnWarehouse(CmbItemNo.Text, GetComboUnitValue(), GetComboBatchValue(), "0")
                If Val(w) > 0 Then CmbWarehoseName.SelectedValue = w
                Exit Sub
            End If

            ' In every other case a positive combo selection is left alone, and only an empty one
            ' is filled.
            If Val(GetComboWarehouseValue()) > 0 Then Exit Sub
            Dim wareHouse As String = ResolveReturnWarehouse(CmbItemNo.Text, GetComboUnitValue(), GetComboBatchValue(), "0")
            If Val(wareHouse) > 0 Then CmbWarehoseName.SelectedValue = wareHouse
        Catch ex As Exception
        End Try
    End Sub

    'تطبيق مخزن مرتجع المبيعات من الفاتورة الأصل على كل أسطر المرتجع الجديد.
    Public Sub ApplyReturnWarehousesToTable()
        Try
            ' A missing or empty details table leaves nothing to update.
            If TbD Is Nothing OrElse TbD.Rows.Count = 0 Then Exit Sub
            If SalesmanUsesOwnWarehouse() Then Exit Sub

            For Each row As DataRow In TbD.Rows
                ' Reading fields of a deleted DataRow throws, so those rows are skipped.
                If row.RowState = DataRowState.Deleted Then Continue For
                Dim b As String = ""
                ' A null batch becomes "" so it matches the ISNULL(BatchNo,'') comparison in the
                ' lookups.
                If Not IsDBNull(row("BatchNo")) Then b = row("BatchNo").ToString()
                Dim w As String = ResolveReturnWarehouse(row("ItemID").ToString(), row("UnitID").ToString(), b, row("WarehouseID").ToString())
                ' The value is stored as a number. Rows whose resolved warehouse is not positive
                ' keep their current WarehouseID.
                If Val(w) > 0 Then row("WarehouseID") = Val(w)
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns True when the entered quantity exceeded what can still be returned and was clamped,
    ''' or when the limit could not be checked. It returns False when the return type is not index
    ''' 0 and when the quantity fits.
    ''' </summary>
    Public Function CheckQty() As Boolean
        Try
            CheckQty = False
            Dim CheckQ As String = ""
            Dim CheckR As String = ""
            Dim ResultStr As String = "0"

            ' Only return type index 0 is limited; any other type leaves the quantity and the
            ' False result untouched.
            If CmbTypeReturn.SelectedIndex = 0 Then
                Dim warehouse As String = GetQtyCheckWarehouse()
                If Me.SalesInvoicePreparationID <> 0 AndAlso warehouse = "0" Then
                    Dim comboWarehouse As String = GetComboWarehouseValue()
                    Dim form As Integer = 10
                    ' Form value 10 by default, 9 when GetSalesmanHisGoods is nonzero. In this
                    ' branch sold quantity is read for warehouse "0", while already-returned
                    ' quantity is read for the combo warehouse.
                    If Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) <> 0 Then form = 9
                    CheckQ = Clsmain.GetQuantityReturn(CmbItemNo.Text, CmbUnitName.SelectedValue, warehouse, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue) - Clsmain.GetQuantityReturnR(CmbItemNo.Text, CmbUnitName.SelectedValue, comboWarehouse, BranchID, TxtInvoiceSalesNo.Text, FinancialID, form, CmbBatchNo.SelectedValue, TxtID.Text) - Val(SumQty(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue, ObOffer(1)))
                ElseIf Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0 Then
                    ' Without a preparation warehouse, the offer-based totals are used without any
                    ' warehouse, keyed by ObOffer(1) and ObOffer(5). This branch and the next
                    ' differ only in the form value passed to GetQuantityReturnOfferR: 10 here, 9
                    ' when the salesman's goods setting is nonzero.
                    CheckQ = Clsmain.GetQuantityReturnOffer(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue, ObOffer(1), ObOffer(5)) - Clsmain.GetQuantityReturnOfferR(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 10, CmbBatchNo.SelectedValue, TxtID.Text, ObOffer(1), ObOffer(5)) - Val(SumQty(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue, ObOffer(1)))
                Else
                    CheckQ = Clsmain.GetQuantityReturnOffer(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue, ObOffer(1), ObOffer(5)) - Clsmain.GetQuantityReturnOfferR(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue, TxtID.Text, ObOffer(1), ObOffer(5)) - Val(SumQty(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue, ObOffer(1)))
                End If


                ' When TxtQtyFill is zero the division is skipped and ResultStr stays "0", so any
                ' positive quantity is clamped to 0.
                If Val(TxtQtyFill.Text) = Val("0") Then
                Else
                    ' Converts the remaining quantity into the selected unit: 24 remaining with
                    ' TxtQtyFill 12 gives 2. Typing 3 then shows the message, sets TxtQty to 2 and
                    ' returns True.
                    ResultStr = Math.Round(Val(Val(CheckQ) / Val(TxtQtyFill.Text)), 2)
                End If

                If Val(TxtQty.Text) > Val(ResultStr) Then
                    MessageBox.Show(Clsmain.GetMsg("QrtChekSales") & vbNewLine & Clsmain.GetMsg("AtualQtyN") & ResultStr, Clsmain.GetMsg("HeaderRepN"))
                    TxtQty.Text = (ResultStr)
                    CheckQty = True
                End If
            End If
        Catch ex As Exception
            ' Any failure is shown and reported as True, so callers handle it like an exceeded
            ' quantity.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            CheckQty = True
        End Try
    End Function

    ''' <summary>
    ''' Bonus-quantity counterpart of CheckQty, with the same three branches and form values. It
    ''' uses the bonus totals and SumQtyBouns, checks TxtBounsQty, and passes only ObOffer(1) to the
    ''' offer functions. It returns True when the quantity is clamped or on error.
    ''' </summary>
    Public Function CheckQtyBouns() As Boolean
        Try
            CheckQtyBouns = False
            Dim CheckQ As String = ""
            Dim CheckR As String = ""
            Dim ResultStr As String = "0"

            If CmbTypeReturn.SelectedIndex = 0 Then
                Dim warehouse As String = GetQtyCheckWarehouse()
                If Me.SalesInvoicePreparationID <> 0 AndAlso warehouse = "0" Then
                    Dim comboWarehouse As String = GetComboWarehouseValue()
                    Dim form As Integer = 10
                    If Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) <> 0 Then form = 9
                    CheckQ = Clsmain.GetQuantityReturnBouns(CmbItemNo.Text, CmbUnitName.SelectedValue, warehouse, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue) - Clsmain.GetQuantityReturnBounsR(CmbItemNo.Text, CmbUnitName.SelectedValue, comboWarehouse, BranchID, TxtInvoiceSalesNo.Text, FinancialID, form, CmbBatchNo.SelectedValue, TxtID.Text) - Val(SumQtyBouns(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue, ObOffer(1)))
                ElseIf Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0 Then
                    CheckQ = Clsmain.GetQuantityReturnOfferBouns(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue, ObOffer(1)) - Clsmain.GetQuantityReturnOfferBounsR(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 10, CmbBatchNo.SelectedValue, TxtID.Text, ObOffer(1)) - Val(SumQtyBouns(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue, ObOffer(1)))
                Else
                    CheckQ = Clsmain.GetQuantityReturnOfferBouns(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue, ObOffer(1)) - Clsmain.GetQuantityReturnOfferBounsR(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 9, CmbBatchNo.SelectedValue, TxtID.Text, ObOffer(1)) - Val(SumQtyBouns(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue, ObOffer(1)))
                End If
                ' As in CheckQty, a zero TxtQtyFill leaves the limit at "0", so any positive bonus
                ' quantity is reset to 0.
                If Val(TxtQtyFill.Text) = Val("0") Then
                Else
                    ResultStr = Math.Round(Val(Val(CheckQ) / Val(TxtQtyFill.Text)), 2)
                End If
                If Val(TxtBounsQty.Text) > Val(ResultStr) Then
                    MessageBox.Show(Clsmain.GetMsg("QrtChekBounsSales") & vbNewLine & Clsmain.GetMsg("AtualQtyN") & ResultStr, Clsmain.GetMsg("HeaderRepN"))
                    TxtBounsQty.Text = (ResultStr)
                    CheckQtyBouns = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            CheckQtyBouns = True
        End Try
    End Function


    ''' <summary>
    ''' Despite its name it handles TxtInvoiceNo. Only Enter, Backspace, character code 0 and digits
    ''' reach the textbox; every other key is marked handled and dropped.
    ''' </summary>
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Ty "0" treats the text in CmbItemNo as a unit barcode, and any other value treats it as a
    ''' batch number. It returns True only when a row is found. Exceptions are swallowed, so errors
    ''' also give False.
    ''' </summary>
    Public Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Try
            GetBarcodeUnitItems = False
            Using cn As New SqlConnection(SqlConstring)
                cn.Open()
                Dim strUnit As String
                If Ty = "0" Then
                    strUnit = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=@BranchID"
                Else
                    strUnit = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=@BranchID"
                End If

                Using cmd As New SqlCommand(strUnit, cn)
                    ' The scanned code is bound here, before CmbItemNo.Text is replaced by the
                    ' item ID from the first matching row.
                    cmd.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                    cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    Using reader As SqlDataReader = cmd.ExecuteReader()
                        If reader.Read() Then

                            CmbItemNo.Text = reader("ItemID").ToString()
                            ' Only "ar-Sa" and "en-Us" fill the name and combos. Any other
                            ' language leaves them as they were.
                            If currentLanguage = "ar-Sa" Then
                                CmbItemName.Text = reader("ItemName").ToString()
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            ElseIf currentLanguage = "en-Us" Then
                                CmbItemName.Text = reader("ItemNameEng").ToString()
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            End If

                            ' Tax per item is AmountVan times ProTax times BranchProTax: 100 ×
                            ' 0.15 × 1 gives 15.
                            TxtTaxPerItem.Text = Val(reader("AmountVan").ToString()) * Val(ProTax) * Val(BranchProTax)
                            ' The unit is selected only after the unit combo has been filled for
                            ' the found item.
                            CmbUnitName.SelectedValue = (reader("UnitID").ToString())

                            ' Covers no salesman, or a salesman whose goods setting is zero. The
                            ' warehouse combo is refilled, enabled and made a drop-down list
                            ' before the return-warehouse rules run.
                            If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                                If currentLanguage = "ar-Sa" Then
                                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                                ElseIf currentLanguage = "en-Us" Then
                                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                                End If
                                CmbWarehoseName.Enabled = True
                                CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList

                                If WarehousePosID <> "0" Then
                                    CmbWarehoseName.Enabled = False
                                    CmbWarehoseName.SelectedValue = WarehousePosID
                                Else
                                    ApplyReturnWarehouseToCombo()
                                End If
                            Else
                                ' For a salesman with his own goods, the combo is locked, shows a
                                ' message text, and is given value 0 instead of a warehouse.
                                CmbWarehoseName.Enabled = False
                                CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                                CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                                CmbWarehoseName.SelectedValue = 0
                            End If
                            ' The batch list depends on the selected warehouse, so it is loaded
                            ' only after the warehouse decision; the scanned row's batch is then
                            ' selected.
                            Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                            CmbBatchNo.SelectedValue = (reader("BatchNo").ToString())
                            GetBarcodeUnitItems = True
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Switches the keyboard to English whenever the item field gains focus, so item numbers and
    ''' barcodes are typed in Latin characters; a failure to switch is ignored.
    ''' </summary>
    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub
End Class
