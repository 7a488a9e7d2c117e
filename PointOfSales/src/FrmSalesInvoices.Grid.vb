' Builds the sales invoice detail grid. The add-item button checks the entry fields and can open a
' serial-number dialog that sets the quantity. It then adds a new row to TbD, which is bound to
' DGVINVOICE, or sends an existing row index to EditInvoice, and afterwards recomputes totals and
' resets the entry panel. GetOfferDiscount can overwrite the price and discount boxes from an
' active offer, so it runs before any row is built from them. loadDispalyItemJoin adds or updates
' the component rows of a joined item and tags them through ProductItem and UnitSpID.
' IsValisJoinItem and IsValisProPrint later scan for those tags. DeleteROW, TbD and the entry text
' boxes are the state these methods share.
Imports System.Data.SqlClient
Partial Public Class FrmSalesInvoices
    Inherits Form

    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        ' Stays 0 and is written to ProductItem, so rows added by this handler count as main
        ' items, not components, for IsValisJoinItem and IsValisProPrint.
        Dim JoinItem As Integer = 0
        ' Read before the empty-item check. A positive value later offers to add the item's
        ' component rows.
        Dim ItemJoin As String = Clsmain.GetItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue)
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If
        Try
            ShowAmountPercent(TxtDiscountItems.Text)
            ' Items flagged for serial tracking open the serial dialog for the chosen car and
            ' item. Its total quantity replaces the typed quantity when that total is positive.
            If Clsmain.GetEnter4("Items", "StatusSerialNo", "ItemID", CmbItemNo.Text) = "True" Then
                Dim ForSerial As New FrmInvoiceSerialNo
                ForSerial.CID = CmbCarName.SelectedValue
                ForSerial.IID = CmbItemNo.Text
                ForSerial.ShowDialog()
                If Val(ForSerial.TotalQty) > 0 Then
                    ' Converts pieces to units when a fill size is set. For example, a total of 24
                    ' with a fill of 12 gives a quantity of 2. With a fill of 0 or blank, the raw
                    ' total is used, which avoids dividing by zero.
                    If Val(TxtQtyFill.Text) > 0 Then
                        TxtQty.Text = Math.Round(Val(ForSerial.TotalQty) / Val(TxtQtyFill.Text), 2)
                    Else
                        TxtQty.Text = Math.Round(Val(ForSerial.TotalQty), 2)
                    End If
                End If

            End If
            If ValidationsData() = True Then
                ' While an outstanding preparation order exists, only an edit of a row already
                ' picked through DeleteROW is allowed. A new add stops here with nothing changed.
                If HasOutStockDisbursementPreparationOrder Then
                    If DeleteROW = "" Then Exit Sub
                End If
                ' An empty DeleteROW means adding. Otherwise it holds the grid index of the row
                ' being edited, which is passed to EditInvoice further down.
                If DeleteROW = "" Then
                    ' IsValis returns an empty string when no grid row matches this item, unit,
                    ' warehouse, batch and price. Otherwise its result is the index that the edit
                    ' branches convert with CInt.
                    If IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text)) = "" Then
                        Dim R As DataRow = TbD.NewRow

                        ' Must come before the text boxes are copied, because an active offer
                        ' replaces TxtPrice and TxtDiscountItems.
                        GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                        R("ItemID") = CmbItemNo.Text
                        ' The batch number is appended to the displayed name after " # " so that
                        ' lines for different batches can be told apart.
                        If CmbBatchNo.SelectedValue = "" Then
                            R("CmbItemNameD") = CmbItemName.Text
                        Else
                            R("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                        End If

                        R("UnitID") = CmbUnitName.SelectedValue
                        ' The stored warehouse comes from GetInvoiceWarehouseId, while the
                        ' duplicate check and the join loader use the warehouse combo's value.
                        R("WarehouseID") = GetInvoiceWarehouseId()
                        R("QuantityBouns") = Val(TxtBounsQty.Text)
                        R("Quantity") = Val(TxtQty.Text)
                        R("Price") = Math.Round(Val(TxtPrice.Text), 4)
                        ' The gross line amount before discount, for example 3 × 2.5 = 7.5. The
                        ' net amount is taken as already shown in TxtNetItems, not recomputed
                        ' here.
                        R("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                        R("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)
                        R("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
                        R("QuantityFull") = Val(TxtQtyFill.Text)
                        R("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                        R("OtherPrice") = Math.Round(Val(TxtPriceSalsman.Text), 4)
                        R("OfferItem") = 0
                        R("ProductItem") = JoinItem
                        R("SerialNo") = SerialNoR
                        R("NotesItem") = NotesItemR
                        R("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                        R("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 4)
                        R("EmployeeID") = EmpID
                        R("BatchNo") = CmbBatchNo.SelectedValue
                        ' Main items leave these linking fields blank or zero. loadDispalyItemJoin
                        ' fills them for component rows with the parent's batch, unit and per-unit
                        ' quantity.
                        R("ItemSpID") = ""
                        R("UnitSpID") = 0
                        R("SNo") = 0
                        R("QuantityS") = 0
                        R("PriceS") = 0
                        R("St") = "0"
                        R("TaxCode") = TxtTaxCode.Text
                        R("AmountVan") = Val(TaxPerOld)
                        R("ItemTaxCode") = TxtTaxCode.Text


                        TbD.Rows.Add(R)
                        ' Rebinds the grid so the new row shows before FillData runs.
                        DGVINVOICE.DataSource = TbD
                        FillData()
                        ' NewR "0" makes loadDispalyItemJoin append component rows scaled by this
                        ' line's quantity.
                        If Val(ItemJoin) > 0 Then
                            If MessageBox.Show(Clsmain.GetMsg("ItemJoinAdd"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(TxtQty.Text), CmbWarehoseName.SelectedValue, "0", CmbBatchNo.SelectedValue)
                            End If
                        End If
                        ' After the entry fields are cleared, MoveRow selects the last row, which
                        ' is the one just added.
                        ClearText()
                        MoveRow()
                    ElseIf IsValisJoinItem(CmbItemNo.Text, CmbUnitName.SelectedValue) Then
                        If MessageBox.Show(Clsmain.GetMsg("ItemRepetN") & vbCrLf & Clsmain.GetMsg("AddItemsN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            Dim R As DataRow = TbD.NewRow

                            GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                            R("ItemID") = CmbItemNo.Text
                            If CmbBatchNo.SelectedValue = "" Then
                                R("CmbItemNameD") = CmbItemName.Text
                            Else
                                R("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                            End If

                            R("UnitID") = CmbUnitName.SelectedValue
                            R("WarehouseID") = GetInvoiceWarehouseId()
                            R("QuantityBouns") = Val(TxtBounsQty.Text)
                            R("Quantity") = Val(TxtQty.Text)
                            R("Price") = Math.Round(Val(TxtPrice.Text), 4)
                            R("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                            R("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)
                            R("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
                            R("QuantityFull") = Val(TxtQtyFill.Text)
                            R("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                            R("OtherPrice") = Math.Round(Val(TxtPriceSalsman.Text), 4)
                            R("OfferItem") = 0
                            R("ProductItem") = JoinItem
                            R("SerialNo") = SerialNoR
                            R("NotesItem") = NotesItemR
                            R("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                            R("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 4)
                            R("EmployeeID") = EmpID
                            R("BatchNo") = CmbBatchNo.SelectedValue
                            R("ItemSpID") = ""
                            R("UnitSpID") = 0
                            R("SNo") = 0
                            R("QuantityS") = 0
                            R("PriceS") = 0
                            R("St") = "0"
                            R("TaxCode") = TxtTaxCode.Text
                            R("AmountVan") = Val(TaxPerOld)
                            R("ItemTaxCode") = TxtTaxCode.Text

                            TbD.Rows.Add(R)
                            DGVINVOICE.DataSource = TbD
                            FillData()
                            If Val(ItemJoin) > 0 Then
                                If MessageBox.Show(Clsmain.GetMsg("ItemJoinAdd"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                    loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(TxtQty.Text), CmbWarehoseName.SelectedValue, "0", CmbBatchNo.SelectedValue)
                                End If
                            End If

                            ClearText()
                            MoveRow()
                        Else
                            GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                            ' Merges into the matching row found by IsValis, whose index text is
                            ' converted with CInt.
                            EditInvoice(CInt(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text))))
                            ClearText()
                        End If
                    Else
                        ' The item already has component rows in the grid, so the matching line is
                        ' edited without asking.
                        GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                        EditInvoice(CInt(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text))))
                        ClearText()
                    End If
                Else
                    GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                    ' Edit path, using the row index picked earlier and stored in DeleteROW.
                    EditInvoice(CInt(DeleteROW))
                    ClearText()
                End If
                ' Every successful path ends here. Totals and unit sums are recomputed, DeleteROW
                ' is reset so the next click adds, and the optional entry fields are hidden again.
                SUMTotal()
                FillData()
                SumUnitItems()
                DeleteROW = ""
                TxtCostPrice.Visible = False
                TxtPriceSalsman.Visible = False
                LblPriceSalesman.Visible = False
                TxtTaxPerItem.Visible = False
                LblPerTax.Visible = False
                LblQtyBouns.Visible = False
                TxtBounsQty.Visible = False
                LblBatchNo.Visible = False
                CmbBatchNo.Visible = False
                ' The item lock and entry focus are refreshed last, after the panel has been
                ' reset.
                SetOutStockPreparationOrderItemLock()
                FocusSalesItemEntry()
            End If
        Catch ex As Exception
            ' Any failure is shown to the user. Rows already added before the error stay in TbD.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Does nothing when offers are off (OfferItems "0") or the customer's offer setting is "1" or
    ''' "2". Otherwise it looks for cash offer invoices (FrmValue 21, PayType 0) for this branch,
    ''' financial period, item and unit whose start and end date-times enclose the current minute.
    ''' </summary>
    Public Sub GetOfferDiscount(ItemsID As String, UnitID As String, BatchNo As String)
        Try
            If OfferItems = "0" Then
                Exit Sub
            Else
                If CustOffer = "1" Or CustOffer = "2" Then
                    Exit Sub
                End If

                Dim addcmp As String = ""
                Dim statusD As Short = 0
                Dim bd As New DataTable
                ' The current time is formatted as "yyyy/MM/dd HH:mm" text and compared as text
                ' against the start and end columns, each joined with a space as date plus time.
                Ad = New SqlDataAdapter("Select Price,DiscountDetails from ViewAllInvoice_InvoiceDetails where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=0", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
                Ad.SelectCommand.Parameters.AddWithValue("@ItemID", ItemsID)
                Ad.SelectCommand.Parameters.AddWithValue("@UnitID", UnitID)
                cmd = New SqlClient.SqlCommandBuilder(Ad)
                bd.Clear()
                Ad.Fill(bd)
                If bd.Rows.Count > 0 Then

                    ' Only the first matching offer is used. Its price replaces the entry price.
                    TxtPrice.Text = Val(bd.Rows(0).Item("Price").ToString)

                    ' The offer's discount is per unit, so it is scaled by the current quantity.
                    ' For example, 0.5 × 4 gives a line discount of 2.
                    TxtDiscountItems.Text = Math.Round(Val(bd.Rows(0).Item("DiscountDetails").ToString) * Val(TxtQty.Text), 4)

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter in the bonus quantity field moves on to the price field.
    ''' </summary>
    Private Sub TxtBounsQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtBounsQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtPrice.Focus()
        End Select
    End Sub


    ''' <summary>
    ''' Reads the component definitions of a joined item and either appends them as grid rows (NewR
    ''' "0") or updates the rows already there. Each component's quantity is its per-unit quantity
    ''' times Qty, for example 2 × 3 = 6. Errors are swallowed, leaving the rows already processed
    ''' in place.
    ''' </summary>
    Public Sub loadDispalyItemJoin(ItemID As String, UnitID As String, Qty As String, WarID As String, NewR As String, BatchNo As String)
        Try
            Dim STR As String = ""
            ' Chooses the Arabic or English name column according to the current UI language.
            If currentLanguage = "ar-Sa" Then
                STR = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                STR = "ItemNameEng"

            End If
            ' The price column names returned by GetPrice are placed into the SQL text directly,
            ' as are WarID and Qty. Only branch, item and unit are sent as parameters.
            Dim UnitPrice As String = Clsmain.GetPrice(CmbPrice.SelectedIndex)
            Dim SalesmanPrice As String = Clsmain.GetPrice(PriceSalesman)
            Dim UnitSpID As String = ""
#Region "Append In Dr"

            Using conflag As New SqlConnection(SqlConstring)
                conflag.Open()
                ' Join items whose TypeItems is 5 are excluded, so such items get no component
                ' rows.
                Using cmdflag As New SqlCommand("SELECT ItemID  As ItemIDJ," & STR & " as ItemName,UnitID as UnitIDJ," & WarID & " as WareHouseIDJ,(Quantity*" & Qty & ") as QuantityJ,Quantity, Qty as QuantityFullJ,JoinItem as JoinItemID,JoinUnitID," & UnitPrice & " as PriceJ,UnitPriceAverage as CostPriceJ,HidePriceJoin,HidePriceMain,AmountVan,BatchNo,TaxCode," & SalesmanPrice & " As PriceSalesman  FROM View_ItemsJoin  where BranchID= @BranchID And JoinItem=@ItemID And JoinUnitID=@UnitID And JoinItem in (Select ItemID from items where TypeItems<>5) ", conflag)
                    cmdflag.Parameters.AddWithValue("@BranchID", BranchID)
                    cmdflag.Parameters.AddWithValue("@ItemID", ItemID)
                    cmdflag.Parameters.AddWithValue("@UnitID", UnitID)
                    Using readerflag As SqlDataReader = cmdflag.ExecuteReader()
                        While readerflag.Read()
                            If NewR = "0" Then
                                Dim R As DataRow = TbD.NewRow
                                R("ItemID") = readerflag("ItemIDJ").ToString()
                                If readerflag("BatchNo").ToString() = "" Then
                                    R("CmbItemNameD") = readerflag("ItemName").ToString()
                                Else
                                    R("CmbItemNameD") = readerflag("ItemName").ToString() & " # " & readerflag("BatchNo").ToString()
                                End If

                                R("UnitID") = readerflag("UnitIDJ").ToString()
                                R("WarehouseID") = readerflag("WareHouseIDJ").ToString
                                R("Quantity") = readerflag("QuantityJ").ToString
                                R("QuantityBouns") = 0

                                ' When HidePriceJoin is set, the component is added at price 0, so
                                ' only the main item carries the amount.
                                If readerflag("HidePriceJoin").ToString() = False Then
                                    R("Price") = Math.Round(Val(readerflag("PriceJ").ToString), 4)
                                Else
                                    R("Price") = 0
                                End If

                                R("TotalDetails") = Math.Round(Val(R("Quantity")) * Val(R("Price")), 4)
                                R("DiscountDetails") = 0
                                ' Tax is total × AmountVan percent × ProTax × BranchProTax. For
                                ' example, 100 at 15 with both factors 1 gives 15; if either
                                ' factor is 0, there is no tax. Component rows carry no discount,
                                ' so net is total plus tax.
                                R("TaxDetails") = Math.Round(Val(R("TotalDetails") * Val(readerflag("AmountVan").ToString) * 0.01), 4) * Val(ProTax) * Val(BranchProTax)
                                R("TaxPerItem") = Math.Round(Val(readerflag("AmountVan").ToString), 2) * Val(ProTax) * Val(BranchProTax)
                                R("NetDetails") = Math.Round(Val(R("TotalDetails")) + Val(R("TaxDetails")), 4)
                                R("QuantityFull") = Val(readerflag("QuantityFullJ").ToString)
                                R("CostPrice") = Math.Round(Val(readerflag("CostPriceJ").ToString), 4)
                                R("OtherPrice") = Math.Round(Val(readerflag("PriceSalesman").ToString), 4)
                                R("OfferItem") = 0
                                ' Links the component to its parent. ProductItem holds the parent
                                ' item, UnitSpID the parent unit, ItemSpID the parent batch and
                                ' QuantityS the per-unit component quantity.
                                R("ProductItem") = readerflag("JoinItemID").ToString()
                                R("SerialNo") = ""
                                R("NotesItem") = ""
                                R("EmployeeID") = EmpID
                                R("BatchNo") = readerflag("BatchNo").ToString()
                                R("ItemSpID") = BatchNo
                                R("UnitSpID") = readerflag("JoinUnitID").ToString()
                                R("SNo") = 0
                                R("QuantityS") = Val(readerflag("Quantity").ToString)
                                R("PriceS") = 0
                                R("St") = "0"
                                R("TaxCode") = readerflag("TaxCode").ToString()
                                R("AmountVan") = Math.Round(Val(readerflag("AmountVan").ToString), 2)
                                R("ItemTaxCode") = readerflag("TaxCode").ToString()
                                TbD.Rows.Add(R)
                                DGVINVOICE.DataSource = TbD
                            Else
                                ' Update path. IsValisJoin finds the existing component row for
                                ' this parent, and its quantity, total, tax and net are
                                ' recomputed. Unlike the append path, tax here is charged on total
                                ' minus discount.
                                Dim IDRow As Integer = IsValisJoin(readerflag("ItemIDJ").ToString(), readerflag("UnitIDJ").ToString(), readerflag("WareHouseIDJ").ToString(), readerflag("BatchNo").ToString(), BatchNo, ItemID, UnitID)
                                DGVINVOICE.Rows(IDRow).Cells("Quantity").Value = Val(readerflag("QuantityJ").ToString)
                                DGVINVOICE.Rows(IDRow).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IDRow).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(IDRow).Cells("Price").Value), 4)
                                DGVINVOICE.Rows(IDRow).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IDRow).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IDRow).Cells("DiscountDetails").Value)) * Val(readerflag("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                DGVINVOICE.Rows(IDRow).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IDRow).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IDRow).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IDRow).Cells("TaxDetails").Value), 4)

                            End If


                        End While

                    End Using


                End Using

            End Using

#End Region

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns False as soon as any grid row is a component (ProductItem not "0") whose parent item
    ''' and unit match. On an empty grid, or with no such row, it returns True.
    ''' </summary>
    Public Function IsValisJoinItem(ItemID As String, UnitID As String) As Boolean
        Try
            IsValisJoinItem = True
            For Each dr As DataGridViewRow In DGVINVOICE.Rows
                If dr.Cells("ProductItem").Value <> "0" Then
                    If dr.Cells("ProductItem").Value = ItemID And dr.Cells("UnitSpID").Value = UnitID Then
                        IsValisJoinItem = False
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Returns "1" when the grid holds at least one component row and "" otherwise, including on an
    ''' empty grid.
    ''' </summary>
    Public Function IsValisProPrint() As String
        Try
            IsValisProPrint = ""
            For Each dr As DataGridViewRow In DGVINVOICE.Rows
                If dr.Cells("ProductItem").Value <> "0" Then
                    IsValisProPrint = "1"
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Makes the first cell of the last grid row current so a newly added line is selected. On an
    ''' empty grid it does nothing.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then

                Dim i As Integer = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(0, i)
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
