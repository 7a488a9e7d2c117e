Imports System.Data.SqlClient
Imports EInvoiceZatca
Imports BasicData
Imports Printing.Printer
Imports ECRLIB
Imports System.Text.RegularExpressions

Partial Public Class FrmSalesInvoices
    Inherits Form

    ''' <summary>
    ''' Adds one row to TbD for each source line whose final quantity is positive. When bindGrid is
    ''' False, it skips grid binding, the total recalculations and the not-transferred message. When
    ''' skipMinSalesQty is True, it copies the stored quantities without any stock check.
    ''' </summary>
    Private Sub FillQuotation(ByVal OuID As String, Optional ByVal skipMinSalesQty As Boolean = False, Optional ByVal bindGrid As Boolean = True)
        Dim notTransferd As String = ""
        EnsureInvoiceDetailsTable()
        Try
            Dim ItemNameColumn = ""
            Dim UnitPriceColumn = ""
            ' PriceSalesman values 0 to 4 choose which UnitsItems price column feeds OtherPrice.
            ' The item name column follows the UI language in the same way.
            If PriceSalesman = 0 Then
                UnitPriceColumn = "UnitSalesPrice"
            ElseIf PriceSalesman = 1 Then
                UnitPriceColumn = "UnitPriceCost"
            ElseIf PriceSalesman = 2 Then
                UnitPriceColumn = "UnitPriceAverage"
            ElseIf PriceSalesman = 3 Then
                UnitPriceColumn = "UnitMinSalesPrice"
            ElseIf PriceSalesman = 4 Then
                UnitPriceColumn = "UnitWholePrice"
            End If
            If currentLanguage = "ar-Sa" Then
                ItemNameColumn = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                ItemNameColumn = "ItemNameEng"
            End If
            ' These are correlated subqueries that run for each row of the view. isnull turns a
            ' missing UnitsItems or Quantity row into 0. QtyItem sums QuantityAv over the line's
            ' item, warehouse and batch within the current branch.
            Dim unitPriceAverageSql As String = "isnull((Select UnitPriceAverage from UnitsItems where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and UnitID=ViewAllInvoice_InvoiceDetails.UnitID and BranchID=" & BranchID & "),0)"
            Dim OtherPrice As String = "isnull((Select  " & UnitPriceColumn & " from UnitsItems where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and UnitID=ViewAllInvoice_InvoiceDetails.UnitID and BranchID=" & BranchID & "),0)"
            Dim QtyItem As String = "isnull((Select Sum(QuantityAv) from Quantity where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and WarehouseID=ViewAllInvoice_InvoiceDetails.WarehouseID and  BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and BranchID=" & BranchID & "),0)"
            Dim prevQty As String = "0"
            Dim discvalue As String = "0"
            Using connection As New SqlClient.SqlConnection(SqlConstring)
                connection.Open()
                ' When the batch is non-empty, the display name gets " # " plus the batch number.
                ' SNo, PriceS, St and SGroNo come back as constants. Ordering by ID keeps the
                ' copied lines in their source order.
                Using command As New SqlClient.SqlCommand("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " & ItemNameColumn & " else " & ItemNameColumn & " +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,Round(" & unitPriceAverageSql & ",4) as CostPrice,Round(" & OtherPrice & ",4) as OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem, EmployeeID, ItemSpID,UnitSpID,0 as SNo,SpeciaQty as QuantityS,0.000 as PriceS,0 as St,'' as SGroNo,TaxCode,AmountVan," & QtyItem & " as Qty,TaxCode as ItemTaxCode,TypeItems from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=" & BranchID & "  Order By ID", connection)
                    ' Only InvoiceCode is passed as a parameter, and a Nothing code becomes an
                    ' empty string. BranchID is concatenated into the text.
                    command.Parameters.AddWithValue("@InvoiceCode", If(OuID, ""))
                    Using Dr As SqlClient.SqlDataReader = command.ExecuteReader
                        Do While Dr.Read
                            ' The discount is turned into a per-unit value so it can be scaled if
                            ' the quantity is reduced. For example, a discount of 30 on quantity
                            ' 10 gives 3 per unit, and a line cut to 4 units then gets a discount
                            ' of 12.
                            prevQty = Val(Dr.Item("Quantity"))
                            discvalue = (Val(Dr.Item("DiscountDetails"))) / (Val(prevQty))
                            ' The stock check runs only when skipMinSalesQty is False, the user
                            ' lacks permission 283, and TypeItems is neither 1 nor 6.
                            If Not skipMinSalesQty Then
                                If Not ClsPer.HasPermission(PermissionString, 283) Then
                                    If Dr.Item("TypeItems").ToString() <> 1 And Dr.Item("TypeItems").ToString() <> 6 Then
                                        Dim sqtyItems As String = SumQty(Dr.Item("ItemID").ToString(), Dr.Item("WarehouseID").ToString(), Dr.Item("BatchNo").ToString())
                                        ' Free stock in this line's unit: (stock on hand minus
                                        ' SumQty) divided by QuantityFull, rounded down to whole units.
                                        ' Math.Floor drops any fraction, so 2.5
                                        ' becomes 2. For example, (130 - 10) / 12 = 10 units.
                                        If Math.Floor(((Val(Dr.Item("Qty"))) - Val(sqtyItems)) / Val((Dr.Item("QuantityFull")))) > 0 Then
                                            ' The quantity is reduced only when fewer whole units
                                            ' are free than were requested; otherwise it stays as
                                            ' stored. For example, 15 requested with 10 free sets
                                            ' the quantity to 10 and appends a shortfall of 5 to
                                            ' the message.
                                            If Math.Floor(((Val(Dr.Item("Qty"))) - Val(sqtyItems)) / Val((Dr.Item("QuantityFull")))) < Val(Dr.Item("Quantity")) Then
                                                prevQty = Math.Floor(((Val(Dr.Item("Qty"))) - Val(sqtyItems)) / Val((Dr.Item("QuantityFull"))))
                                                discvalue = Val(discvalue)
                                                notTransferd += vbCrLf & Dr.Item("ItemID") & ":" & Dr.Item("CmbItemNameD") & vbCrLf & GetMsg("ItemNotTransferdLoss") & "=" & (Val(Dr.Item("Quantity")) - Val(prevQty))
                                            End If
                                        Else
                                            ' When no whole unit is free, the line is dropped by
                                            ' the check below, and the full requested quantity is
                                            ' reported.
                                            prevQty = 0
                                            discvalue = 0
                                            notTransferd += vbCrLf & Dr.Item("ItemID") & ":" & Dr.Item("CmbItemNameD") & vbCrLf & GetMsg("ItemNotTransferZero") & "=" & Val(Dr.Item("Quantity"))
                                        End If
                                    End If
                                End If
                            End If
                            ' This test also drops source lines whose own quantity is zero or
                            ' negative, whether or not the stock check ran.
                            If Val(prevQty) > 0 Then
                                Dim trNew As DataRow
                                trNew = TbD.NewRow
                                trNew.Item("ItemID") = Dr.Item("ItemID")
                                trNew.Item("CmbItemNameD") = Dr.Item("CmbItemNameD")
                                trNew.Item("UnitID") = Dr.Item("UnitID")
                                trNew.Item("WarehouseID") = Val(Dr.Item("WarehouseID"))
                                trNew.Item("QuantityBouns") = Val(Dr.Item("QuantityBouns"))
                                trNew.Item("QuantityFull") = Val(Dr.Item("QuantityFull"))
                                trNew.Item("Quantity") = Math.Round(Val(prevQty), 4)
                                trNew.Item("Price") = Math.Round(Val(Dr.Item("Price")), 4)
                                ' The line amounts are rebuilt from the possibly reduced quantity,
                                ' and each is rounded to 4 places. For example, quantity 4, price
                                ' 25, a unit discount of 3 and TaxPerItem 15 give total 100,
                                ' discount 12, tax 13.2 and net 101.2.
                                trNew.Item("TotalDetails") = Math.Round(Val(trNew.Item("Quantity")) * Val(trNew.Item("Price")), 4)
                                trNew.Item("DiscountDetails") = Math.Round(Val(trNew.Item("Quantity")) * Val(discvalue), 4)
                                trNew.Item("TaxPerItem") = Math.Round(Val(Dr.Item("TaxPerItem")), 4)
                                ' TaxPerItem is treated as a percentage and applied to the total
                                ' after discount.
                                trNew.Item("TaxDetails") = Math.Round(((Val(trNew.Item("TotalDetails")) - Val(trNew.Item("DiscountDetails"))) * Val(trNew.Item("TaxPerItem"))) * Val(0.01), 4)
                                trNew.Item("NetDetails") = Math.Round(Val(trNew.Item("TotalDetails")) - Val(trNew.Item("DiscountDetails")) + Val(trNew.Item("TaxDetails")), 4)
                                trNew.Item("CostPrice") = Math.Round(Val(Dr.Item("CostPrice")), 4)
                                trNew.Item("OtherPrice") = Math.Round(Val(Dr.Item("OtherPrice")), 4)
                                trNew.Item("OfferItem") = Val(Dr.Item("OfferItem"))
                                trNew.Item("ProductItem") = Val(Dr.Item("ProductItem"))
                                trNew.Item("SerialNo") = Dr.Item("SerialNo")
                                trNew.Item("NotesItem") = Dr.Item("NotesItem")
                                trNew.Item("EmployeeID") = Dr.Item("EmployeeID")
                                trNew.Item("BatchNo") = Dr.Item("BatchNo")
                                trNew.Item("ItemSpID") = Dr.Item("ItemSpID")
                                ' These working columns start at zero instead of being taken from
                                ' the reader. The queried QuantityS, SGroNo and UnitSpID values
                                ' are not copied.
                                trNew.Item("SNo") = 0
                                trNew.Item("QuantityS") = 0
                                trNew.Item("PriceS") = 0
                                trNew.Item("St") = "0"
                                trNew.Item("TaxCode") = Dr.Item("TaxCode")
                                trNew.Item("AmountVan") = Val(Dr.Item("AmountVan"))
                                trNew.Item("ItemTaxCode") = Dr.Item("ItemTaxCode")
                                TbD.Rows.Add(trNew)
                            End If
                        Loop
                    End Using
                End Using
            End Using
            ' If an exception stops the read, the rows added before it stay in TbD. The
            ' recalculation below still runs, because it sits outside the Try block.
            If bindGrid Then
                DGVINVOICE.DataSource = TbD
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If bindGrid Then
            ' The recalculations and the not-transferred message run only together with grid
            ' binding.
            SUMTotal()
            FillData()
            SumUnitItems()
            If notTransferd <> "" Then
                MessageBox.Show(GetMsg("ItemNotTransferd") & vbCr & notTransferd, GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counts disbursements in AllInvoices whose PreparationID is this order, limited to the
    ''' current branch and financial year. An ID of 0 or less returns False without a query, and any
    ''' exception also yields False.
    ''' </summary>
    Private Function HasOutStockDisbursementsForPreparationOrder(ByVal preparationOrderInvoiceId As Integer) As Boolean
        Dim hasDisbursements As Boolean = False
        Try
            If preparationOrderInvoiceId <= 0 Then Return False
            Dim disbursementsCount As String = MaxAccount("Select Count(*) from AllInvoices where PreparationID=" & preparationOrderInvoiceId & " and FrmValue=4 and PayType=2 and BranchID=" & BranchID & " and FinancialID=" & FinancialID)
            If Val(disbursementsCount) > 0 Then
                hasDisbursements = True
            End If
        Catch ex As Exception
        End Try
        Return hasDisbursements
    End Function
    ''' <summary>
    ''' Builds the key that matches order lines with disbursement lines, for example "A100|2|B7|3".
    ''' GetOutStockDisbursementMismatchItems splits it on '|', so the parts are read back by
    ''' position.
    ''' </summary>
    Private Function BuildPreparationOrderLineKey(ByVal itemId As String, ByVal unitId As Integer, ByVal batchNo As String, ByVal warehouseId As Integer) As String
        Return itemId & "|" & unitId & "|" & batchNo & "|" & warehouseId
    End Function
    ''' <summary>
    ''' Sums Quantity per key over all rows returned by the given SQL. Rows whose unit or warehouse
    ''' convert to the same number share a key and are added together. An exception is swallowed,
    ''' and whatever was collected up to that point is returned, possibly nothing.
    ''' </summary>
    Private Function GetInvoiceLineQuantities(ByVal sql As String) As Dictionary(Of String, Decimal)
        Dim quantities As New Dictionary(Of String, Decimal)
        Try
            Using connection As New SqlClient.SqlConnection(SqlConstring)
                connection.Open()
                Using command As New SqlClient.SqlCommand(sql, connection)
                    Using reader As SqlClient.SqlDataReader = command.ExecuteReader()
                        Do While reader.Read
                            Dim lineKey As String = BuildPreparationOrderLineKey(reader("ItemID").ToString(), Val(reader("UnitID").ToString()), reader("BatchNo").ToString(), Val(reader("WarehouseID").ToString()))
                            Dim quantity As Decimal = Val(reader("Quantity").ToString())
                            If quantities.ContainsKey(lineKey) Then
                                quantities(lineKey) = quantities(lineKey) + quantity
                            Else
                                quantities.Add(lineKey, quantity)
                            End If
                        Loop
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return quantities
    End Function
    ''' <summary>
    ''' Returns one row per key whose required quantity, from the order lines (FrmValue 38 with
    ''' InvoiceID), differs from the received quantity, from the disbursements pointing at it
    ''' through PreparationID. The result is an empty table with its columns when the ID is 0 or
    ''' less or when an error occurs.
    ''' </summary>
    Private Function GetOutStockDisbursementMismatchItems(ByVal preparationOrderInvoiceId As Integer) As DataTable
        Dim items As New DataTable()
        items.Columns.Add("SerialNo", GetType(Integer))
        items.Columns.Add("ItemID", GetType(String))
        items.Columns.Add("ItemName", GetType(String))
        items.Columns.Add("UnitName", GetType(String))
        items.Columns.Add("RequiredQuantity", GetType(Decimal))
        items.Columns.Add("ReceivedQuantity", GetType(Decimal))
        items.Columns.Add("RemainingQuantity", GetType(Decimal))
        Try
            If preparationOrderInvoiceId <= 0 Then Return items
            Dim preparationQuery As String = "Select ItemID,UnitID,isnull(BatchNo,'') as BatchNo,isnull(WarehouseID,0) as WarehouseID,Sum(Quantity) as Quantity from ViewAllInvoice_InvoiceDetails where InvoiceID=" & preparationOrderInvoiceId & " and FrmValue=38 and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " Group By ItemID,UnitID,isnull(BatchNo,''),isnull(WarehouseID,0)"
            Dim disbursementQuery As String = "Select ItemID,UnitID,isnull(BatchNo,'') as BatchNo,isnull(WarehouseID,0) as WarehouseID,Sum(Quantity) as Quantity from ViewAllInvoice_InvoiceDetails where PreparationID=" & preparationOrderInvoiceId & " and FrmValue=4 and PayType=2 and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " Group By ItemID,UnitID,isnull(BatchNo,''),isnull(WarehouseID,0)"
            Dim requiredQuantities As Dictionary(Of String, Decimal) = GetInvoiceLineQuantities(preparationQuery)
            Dim receivedQuantities As Dictionary(Of String, Decimal) = GetInvoiceLineQuantities(disbursementQuery)
            ' Keys from the order come first and disbursement-only keys follow, so SerialNo
            ' numbers rows in that order. A key present on only one side counts as 0 on the other.
            Dim allKeys As New List(Of String)
            For Each key In requiredQuantities.Keys
                If Not allKeys.Contains(key) Then allKeys.Add(key)
            Next
            For Each key In receivedQuantities.Keys
                If Not allKeys.Contains(key) Then allKeys.Add(key)
            Next
            Dim serialNo As Integer = 0
            For Each lineKey As String In allKeys
                Dim requiredQty As Decimal = 0
                Dim receivedQty As Decimal = 0
                If requiredQuantities.ContainsKey(lineKey) Then requiredQty = requiredQuantities(lineKey)
                If receivedQuantities.ContainsKey(lineKey) Then receivedQty = receivedQuantities(lineKey)
                ' Differences within 0.0001 count as equal. RemainingQuantity is required minus
                ' received, so it is negative when more was disbursed; for example, 0 required and
                ' 6 received gives -6.
                If Math.Abs(requiredQty - receivedQty) <= 0.0001D Then Continue For
                Dim keyParts As String() = lineKey.Split("|"c)
                Dim itemId As String = If(keyParts.Length > 0, keyParts(0), "")
                ' The warehouse part of the key is not shown, so two rows can differ only by
                ' warehouse.
                Dim unitId As Integer = If(keyParts.Length > 1, Val(keyParts(1)), 0)
                Dim batchNo As String = If(keyParts.Length > 2, keyParts(2), "")
                Dim itemName As String = itemId
                Dim unitName As String = ""
                ' In English, an empty English item or unit name falls back to the Arabic one.
                ' Unit names come from MainData rows with MFrmValue 1.
                If currentLanguage = "en-Us" Then
                    itemName = GetEnter4("Items", "ItemNameEng", "ItemID", itemId)
                    If itemName = "" Then itemName = GetEnter4("Items", "ItemName", "ItemID", itemId)
                    unitName = GetEnter6("MainData", "MNameEng", "MDCode", unitId, "MFrmValue", 1)
                    If unitName = "" Then unitName = GetEnter6("MainData", "MName", "MDCode", unitId, "MFrmValue", 1)
                Else
                    itemName = GetEnter4("Items", "ItemName", "ItemID", itemId)
                    unitName = GetEnter6("MainData", "MName", "MDCode", unitId, "MFrmValue", 1)
                End If
                ' An item with no name found is shown by its ID.
                If String.IsNullOrEmpty(itemName) Then itemName = itemId
                If batchNo <> "" Then itemName = itemName & " # " & batchNo
                serialNo += 1
                items.Rows.Add(serialNo, itemId, itemName, unitName, requiredQty, receivedQty, requiredQty - receivedQty)
            Next
        Catch ex As Exception
        End Try
        Return items
    End Function
    ''' <summary>
    ''' Shows the mismatch dialog modally, with this form as owner, and returns its result. Callers
    ''' treat only Yes as acceptance.
    ''' </summary>
    Private Function ShowOutStockDisbursementMismatchDialog(ByVal items As DataTable) As System.Windows.Forms.DialogResult
        Using dialog As New FrmGetOutStockDisbursementMismatchItems()
            dialog.LoadMismatchItems(items)
            Return dialog.ShowDialog(Me)
        End Using
    End Function
    ''' <summary>
    ''' Sets WarehouseID to 0 on every row that is not deleted, because a deleted DataRow's values
    ''' cannot be accessed. Errors are swallowed.
    ''' </summary>
    Private Sub ZeroWarehouseForOutStockPreparationOrder()
        Try
            If TbD Is Nothing Then Return
            For Each itemRow As DataRow In TbD.Rows
                If itemRow.RowState <> DataRowState.Deleted Then
                    itemRow("WarehouseID") = 0
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns 0 while a disbursed preparation order is loaded. Otherwise it returns the selected
    ''' warehouse, or 0 when nothing is selected.
    ''' </summary>
    Private Function GetInvoiceWarehouseId() As Object
        If HasOutStockDisbursementPreparationOrder Then
            Return 0
        Else
            If CmbWarehoseName.SelectedValue Is Nothing Then Return 0
            Return CmbWarehoseName.SelectedValue
        End If
    End Function
    ''' <summary>
    ''' Checks TbD first and then the grid, and leaves at the first line with WarehouseID 0. The
    ''' grid's new-row placeholder is skipped.
    ''' </summary>
    Private Function InvoiceHasZeroWarehouse() As Boolean
        Dim hasZero As Boolean = False
        Try
            If TbD IsNot Nothing Then
                For Each itemRow As DataRow In TbD.Rows
                    If itemRow.RowState <> DataRowState.Deleted AndAlso Val(itemRow("WarehouseID").ToString()) = 0 Then
                        hasZero = True
                        Exit Try
                    End If
                Next
            End If
            For Each gridRow As DataGridViewRow In DGVINVOICE.Rows
                If Not gridRow.IsNewRow AndAlso Val(gridRow.Cells("WarehouseID").Value) = 0 Then
                    hasZero = True
                    Exit Try
                End If
            Next
        Catch ex As Exception
        End Try
        Return hasZero
    End Function
    Private Sub SetOutStockPreparationOrderItemLock()
        Try
            ' Sets the flag from the lines themselves, without querying disbursements. It only
            ' ever sets the flag to True and never clears it.
            If Val(TxtPreparaNo.Text) <> 0 AndAlso InvoiceHasZeroWarehouse() Then
                HasOutStockDisbursementPreparationOrder = True
            End If
            ' Item, unit and warehouse selection are locked only while saving is enabled. Quantity
            ' stays editable, which is why FocusSalesItemEntry moves to TxtQty in this mode.
            If HasOutStockDisbursementPreparationOrder AndAlso BtnSave.Enabled Then
                CmbItemNo.Enabled = False
                CmbItemName.Enabled = False
                CmbUnitName.Enabled = False
                CmbWarehoseName.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FocusSalesItemEntry()
        If HasOutStockDisbursementPreparationOrder Then
            TxtQty.Focus()
        Else
            CmbItemNo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Both flags are cleared first so a previously loaded order does not carry over. The method
    ''' returns True, with the flag still False, when there is no preparation number or no
    ''' disbursement. It returns False when the user declines the dialog, leaving
    ''' HasOutStockDisbursementPreparationOrder True. Confirmation and zeroed warehouses follow only
    ''' when there is no mismatch or the user accepts. An exception also returns True.
    ''' </summary>
    Private Function ApplyOutStockDisbursementPreparationOrderConversion() As Boolean
        Dim canContinue As Boolean = True
        HasOutStockDisbursementPreparationOrder = False
        ConfirmOutStockDisbursementMismatch = False
        Try
            Dim preparationOrderInvoiceId As Integer = Val(TxtPreparaNo.Text)
            If preparationOrderInvoiceId <= 0 Then Return True
            If Not HasOutStockDisbursementsForPreparationOrder(preparationOrderInvoiceId) Then Return True
            HasOutStockDisbursementPreparationOrder = True
            Dim itemsWithNoDisbursement As DataTable = GetOutStockDisbursementMismatchItems(preparationOrderInvoiceId)
            If itemsWithNoDisbursement.Rows.Count > 0 Then
                Dim result As System.Windows.Forms.DialogResult = ShowOutStockDisbursementMismatchDialog(itemsWithNoDisbursement)
                If result <> System.Windows.Forms.DialogResult.Yes Then
                    Return False
                End If
            End If
            ConfirmOutStockDisbursementMismatch = True
            ZeroWarehouseForOutStockPreparationOrder()
        Catch ex As Exception
        End Try
        Return canContinue
    End Function
    ''' <summary>
    ''' Unlike the conversion step, this method does not reset the flags. The dialog appears only
    ''' when mismatches exist and none has been confirmed yet. Warehouses are zeroed again before
    ''' saving, so lines added since the conversion also carry 0. An exception returns True.
    ''' </summary>
    Private Function ConfirmOutStockDisbursementPreparationOrderOnSave() As Boolean
        Dim canContinue As Boolean = True
        Try
            Dim preparationOrderInvoiceId As Integer = Val(TxtPreparaNo.Text)
            If preparationOrderInvoiceId <= 0 Then Return True
            If Not HasOutStockDisbursementsForPreparationOrder(preparationOrderInvoiceId) Then Return True
            HasOutStockDisbursementPreparationOrder = True

            'أولاً: ابحث عن التباينات أولاً
            Dim itemsWithNoDisbursement As DataTable = GetOutStockDisbursementMismatchItems(preparationOrderInvoiceId)

            'ثانياً: لو فيه تباينات ونفس رقم الفاتورة لم يتم تأكيدها
            If itemsWithNoDisbursement.Rows.Count > 0 And Not ConfirmOutStockDisbursementMismatch Then
                Dim result As System.Windows.Forms.DialogResult = ShowOutStockDisbursementMismatchDialog(itemsWithNoDisbursement)
                If result <> System.Windows.Forms.DialogResult.Yes Then
                    Return False
                End If
                ' لو وافق المستخدم، وضع الإشارة في `ConfirmOutStockDisbursementMismatch`
                ConfirmOutStockDisbursementMismatch = True
            End If

            ZeroWarehouseForOutStockPreparationOrder()
        Catch ex As Exception
        End Try
        Return canContinue
    End Function

End Class
