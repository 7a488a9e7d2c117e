' Handles the cashier screen's item-entry step: validating the entered item, quantity and price,
' then adding it to the invoice grid or merging it into an existing line. BtnAddItems drives the
' flow. It reloads the item, asks for serial numbers when the item needs them, calls
' ValidationsData, and then either appends a new row to TbD or hands an existing row to
' EditInvoice. GetOffer fills the shared ObOffer array, which BtnAddItems reads right after
' calling it. DeleteROW holds the grid row being edited and is cleared at the end of every
' successful add.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports BarcodeLib.Barcode
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the base-unit quantity already on the invoice for one item, warehouse and batch, as
    ''' Quantity times QuantityFull summed over matching rows. For example, rows of 2 × 12 and 1 × 1
    ''' give 25. The row whose index matches DeleteROW is skipped, so an edited line is not counted
    ''' twice. On any exception the total built so far is returned.
    ''' </summary>
    Public Function SumQty(It As String, Wr As String, Ba As String)
        Try
            SumQty = 0
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                ' DeleteROW holds a row index as text, so it is compared with the index turned to
                ' a string.
                If DeleteROW <> r.Cells("ItemID").RowIndex.ToString Then
                    If r.Cells("ItemID").Value = It And r.Cells("WareHouseID").Value = Wr And r.Cells("BatchNo").Value = Ba Then
                        SumQty = Val(r.Cells("Quantity").Value) * Val(r.Cells("QuantityFull").Value) + Val(SumQty)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Sums the entered Quantity, not multiplied by QuantityFull, of lines for the same item, unit,
    ''' warehouse and batch. The running total is kept as a string, and Val of the starting "" is 0.
    ''' </summary>
    Public Function SumQtyOfferFree(It As String, Un As String, Wr As String, Ba As String) As String
        Try
            SumQtyOfferFree = ""
            ' In add mode only lines with St "0" are counted. While a row is being edited, lines
            ' are filtered on OfferItem "0" instead.
            If DeleteROW = "" Then
                For Each r As DataGridViewRow In DGVINVOICE.Rows
                    If r.Cells("ItemID").Value = It And r.Cells("UnitID").Value = Un And r.Cells("WareHouseID").Value = Wr And r.Cells("BatchNo").Value = Ba And r.Cells("St").Value = "0" Then
                        SumQtyOfferFree = Val(r.Cells("Quantity").Value) + Val(SumQtyOfferFree)
                    End If
                Next
            Else
                For Each r As DataGridViewRow In DGVINVOICE.Rows
                    If r.Cells("OfferItem").Value = "0" Then

                        If r.Cells("ItemID").Value = It And r.Cells("UnitID").Value = Un And r.Cells("WareHouseID").Value = Wr And r.Cells("BatchNo").Value = Ba Then
                            SumQtyOfferFree = Val(r.Cells("Quantity").Value) + Val(SumQtyOfferFree)
                        End If

                    End If
                Next
            End If

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure. Each failure plays a sound,
    ''' shows a message and returns False. Focus moves to the offending field unless BarCodeAdd is
    ''' "True". The item-stopped and zero-unit-factor failures always move focus.
    ''' </summary>
    Public Function ValidationsData() As Boolean

        ' Reloads the item data into ClsItem before any check reads it. CmbItemNo is then
        ' overwritten with the code that was resolved, and it is empty when no item matched.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, 5)
        CmbItemNo.Text = ClsItem.ItemCodeID
        ValidationsData = True
        If ClsItem.ItemCodeID = "" Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                Me.CmbItemNo.Focus()
            End If
            ValidationsData = False
        ElseIf ClsItem.ItemStats = "1" Then

            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                Me.CmbItemNo.Focus()
            End If
            ValidationsData = False
        ElseIf Len(Me.CmbItemName.Text) = 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbItemName.Focus()
            End If
            ValidationsData = False

        ElseIf Len(CmbUnitName.Text) = 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbUnitName.Focus()
            End If
            ValidationsData = False
        ElseIf CmbWarehoseName.Text.Trim = "" Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbWarehoseName.Focus()
            End If
            ValidationsData = False
        ElseIf Clsmain.GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) = "1" Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("ItemStop"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
        ElseIf Val(TxtQty.Text) = 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtQty.Focus()
            End If
            ValidationsData = False
        ElseIf Val(TxtPrice.Text) < 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("EnterPriceItemN"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtPrice.Focus()
            End If
            ValidationsData = False
        ElseIf Val(TxtQtyFill.Text) = 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQtyFill.Focus()
            ValidationsData = False
        ElseIf Val(TxtQty.Text) > 100000 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CheckQunatity"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtQty.Focus()
            End If
            ValidationsData = False
        ElseIf Val(TxtNetItems.Text) < 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("ItemTotalLessThanZero"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtPrice.Focus()
            End If
            ValidationsData = False
        Else
            ' Compares the net unit price before tax with the cost price, both rounded to 2
            ' decimals. For example, Net 23, Tax 3 and Qty 2 give 10, so a cost of 10.5 fails.
            ' Permission 287 lets the sale go through anyway.
            If Math.Round((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text), 2) < Math.Round(Val(TxtCostPrice.Text), 2) Then
                If ClsPer.HasPermission(PermissionString, 287) Then
                Else
                    PlayBackgroundSoundFile()
                    MessageBox.Show(Clsmain.GetMsg("EnterCostN"), Clsmain.GetMsg("HeaderRepN"))
                    TxtPrice.Focus()
                    ValidationsData = False
                    Exit Function
                End If
            End If
            ' The same unit-price figure is checked against the item's minimum sales price, and
            ' permission 343 overrides this check.
            If Math.Round((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text), 2) < Math.Round(Val(ClsItem.ItemMinSalesPrics), 2) Then
                If ClsPer.HasPermission(PermissionString, 343) Then
                Else
                    PlayBackgroundSoundFile()
                    MessageBox.Show(Clsmain.GetMsg("MinPrice"), Clsmain.GetMsg("HeaderRepN"))
                    TxtPrice.Focus()
                    ValidationsData = False
                    Exit Function
                End If
            End If
            ' Item types 1 and 6 skip the stock check. For other types, GetQuantity returning True
            ' rejects the line and also clears the entry fields.
            If ClsItem.ItemType = 1 Or ClsItem.ItemType = 6 Then
            ElseIf GetQuantity() Then
                ValidationsData = False
                ClearText()
                CmbItemNo.Focus()
                Exit Function
            End If
            ' Items with tax code Z or E must carry an exemption reason code.
            If ClsItem.ItemTaxCode = "Z" Or ClsItem.ItemTaxCode = "E" Then
                If ClsItem.ItemReasonCode = "" Then
                    PlayBackgroundSoundFile()
                    MessageBox.Show(Clsmain.GetMsg("SelectExempReason"), Clsmain.GetMsg("HeaderRepN"))
                    CmbItemNo.Focus()
                    ValidationsData = False
                    Exit Function
                End If
                ' The education and health exemption reasons are accepted only for customer type
                ' 0, and only when both an ID number and a customer name are filled in. Any other
                ' customer type is rejected.
                If ClsItem.ItemReasonCode = "VATEX-SA-EDU" Or ClsItem.ItemReasonCode = "VATEX-SA-HEA" Then
                    If ClsCust.CustomerPCType = 0 Then
                        If TxtIdNo.Text = "" Then
                            PlayBackgroundSoundFile()
                            MessageBox.Show(Clsmain.GetMsg("IdentNoCustomer"), Clsmain.GetMsg("HeaderRepN"))
                            CmbNameCustomers.Focus()
                            ValidationsData = False
                            Exit Function
                        ElseIf CmbNameCustomers.Text = "" Then
                            PlayBackgroundSoundFile()
                            MessageBox.Show(Clsmain.GetMsg("CmbCustomerN"), Clsmain.GetMsg("HeaderRepN"))
                            CmbNameCustomers.Focus()
                            ValidationsData = False
                            Exit Function
                        End If
                    Else
                        PlayBackgroundSoundFile()
                        MessageBox.Show(Clsmain.GetMsg("CustomerOut"), Clsmain.GetMsg("HeaderRepN"))
                        CmbNameCustomers.Focus()
                        ValidationsData = False
                        Exit Function
                    End If
                End If

            End If
        End If
    End Function

    ''' <summary>
    ''' Adds the entered item to the invoice. The join-item count is read before the empty-code
    ''' check so it can later decide whether to offer the linked items.
    ''' </summary>
    Public Sub BtnAddItems()
        Dim NumberJoin As String = Clsmain.GetCount3("ItemsJoin", "JoinItem", CmbItemNo.Text)
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If
        Try
            ' Recalculates the line discount from the entered value before the item is reloaded
            ' and validated.
            ShowAmountPercent(TxtDiscountItems.Text)

            ' Reloads the item at the price level in PriceSalesman. ValidationsData later reloads
            ' it again with level 5.
            ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, PriceSalesman)

            ' Serial-tracked items open the serial dialog. The serial count is turned into sale
            ' units by dividing by the unit factor, so 24 serials with a factor of 12 give a
            ' quantity of 2.
            If ClsItem.ItemStatsSerail = "True" Then

                Dim NewFrm As New FrmInvoiceSerialNo
                NewFrm.IID = CmbItemNo.Text
                NewFrm.ShowDialog()
                If Val(NewFrm.TotalQty) > 0 Then
                    If Val(TxtQtyFill.Text) > 0 Then
                        TxtQty.Text = Math.Round(Val(NewFrm.TotalQty) / Val(TxtQtyFill.Text), 2)
                    End If
                End If

            End If

            If ValidationsData() = True Then

                ' An empty DeleteROW means a new entry, while a value means a grid row is being
                ' edited.
                If DeleteROW = "" Then

                    ' IsValis returns the index of an existing matching line, or "" when there is
                    ' none. With no match, or for item type "2", a new row is appended. Otherwise
                    ' the quantities are merged into the existing row.
                    If IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue) = "" Or ClsItem.ItemType = "2" Then
                        Dim RowITem As DataRow
                        RowITem = TbD.NewRow
                        ' The offer lookups run before the row is filled so their results are
                        ' ready. GetOffer, called below, refreshes ObOffer for this item and unit.
                        GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                        RowITem("ItemID") = CmbItemNo.Text
                        If CmbBatchNo.SelectedValue = "" Then
                            RowITem("CmbItemNameD") = CmbItemName.Text
                        Else
                            ' A batch number is appended to the displayed name so lines from
                            ' different batches can be told apart.
                            RowITem("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                        End If

                        GetOffer(CmbItemNo.Text, CmbUnitName.SelectedValue)
                        RowITem("UnitID") = CmbUnitName.SelectedValue

                        RowITem("WarehouseID") = Val(CmbWarehoseName.SelectedValue)

                        ' When an offer applies, the quantity is rounded down to a whole multiple
                        ' of the offer quantity. For example, 7 with an offer quantity of 3
                        ' becomes 6. A quantity below the offer quantity becomes 1.
                        If ObOffer(0) <> "0" Then
                            If Val(TxtQty.Text) >= Val(ObOffer(1)) Then
                                TxtQty.Text = Math.Floor(Val(TxtQty.Text) / ObOffer(1)) * Val(ObOffer(1))
                            Else
                                TxtQty.Text = 1
                            End If
                        End If

                        RowITem("Quantity") = Val(TxtQty.Text)

                        RowITem("Price") = Math.Round(Val(TxtPrice.Text), 4)

                        RowITem("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)

                        RowITem("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)

                        RowITem("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)

                        RowITem("QuantityFull") = Val(TxtQtyFill.Text).ToString
                        RowITem("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)

                        RowITem("OtherPrice") = Math.Round(Val(TxtPriceSalsman.Text), 4)
                        ' OfferItem 0 and St "0" mark a normal sold line. SumQtyOfferFree filters
                        ' on exactly these values.
                        RowITem("OfferItem") = 0
                        RowITem("ProductItem") = 0
                        RowITem("SerialNo") = ""
                        RowITem("NotesItem") = ""
                        RowITem("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                        RowITem("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 4)

                        RowITem("BatchNo") = CmbBatchNo.SelectedValue
                        RowITem("ItemSpID") = ""
                        RowITem("UnitSpID") = 0

                        ' Stores the offer id, offer quantity and offer price on the row, taken
                        ' from ObOffer.
                        RowITem("SNo") = ObOffer(0)
                        RowITem("QuantityS") = ObOffer(1)
                        RowITem("PriceS") = ObOffer(2)
                        RowITem("St") = "0"
                        RowITem("TaxCode") = TxtTaxCode.Text
                        RowITem("AmountVan") = Val(TaxPerOld)
                        RowITem("ItemTaxCode") = TxtTaxCode.Text
                        TbD.Rows.Add(RowITem)

                        ' Both grids are rebound to TbD after the row is added so they show the
                        ' new line.
                        DGVINVOICE.DataSource = TbD
                        DataGridViewD.DataSource = TbD
                        ' Any applied coupon and invoice discount are removed because the line
                        ' totals have changed.
                        CouponDelete()
                        DiscountDelete("U")
                        DisplayLEDCustomerWelcome("P", RowITem("NetDetails"))

                        ' If the item has join items, the cashier is asked whether to add them,
                        ' using the same unit, quantity, warehouse and batch.
                        If Val(NumberJoin) > 0 Then
                            If MessageBox.Show(Clsmain.GetMsg("ItemJoinAdd"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(TxtQty.Text), CmbWarehoseName.SelectedValue, "0", CmbBatchNo.SelectedValue)
                            End If
                        End If


                        ' Free-item offers are evaluated after the line exists so the new quantity
                        ' is included.
                        GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)

                        MoveRow(1)

                    Else

                        GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                        ' Merges the entry into the matching line found by IsValis, then the same
                        ' coupon, discount and free-offer steps as a new row follow.
                        EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))
                        CouponDelete()
                        DiscountDelete("U")
                        GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)

                        ClearText()

                    End If
                Else

                    GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                    ' Edit mode writes the entered values back to the row held in DeleteROW.
                    EditInvoice(DeleteROW)
                    CouponDelete()
                    DiscountDelete("U")
                    GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                    ClearText()
                End If
                ' Shared finishing steps for all three paths: reprice offers, recompute totals,
                ' refresh data, leave edit mode and hide the batch selector.
                GetOfferPrice("S")
                SUMTotal()
                FillData()
                DeleteROW = ""
                ClearText()
                DeletePermission()
                ClearText()
                CmbItemNo.Focus()
                LblBatchNo.Visible = False
                CmbBatchNo.Visible = False
            End If
        Catch ex As Exception
            ' Any failure during the add is shown to the cashier and nothing further runs.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Finds an active quantity offer for the item and unit and stores it in ObOffer. Index 0 holds
    ''' the offer id ("0" or 0 when none), index 1 the offer quantity and index 2 the offer price.
    ''' The array is returned only when the lookup completes.
    ''' </summary>
    Public Function GetOffer(ItemsID As String, UnitsID As String)
        Try
            ' Customers whose CustOffer is "1" or "2" get no quantity offers, so ObOffer is zeroed
            ' and the lookup is skipped.
            If CustOffer = "1" Or CustOffer = "2" Then
                ObOffer(0) = 0
                ObOffer(1) = 0
                ObOffer(2) = 0
                Exit Function
            End If
            Using conn As New SqlConnection(SqlConstring)
                conn.Open()
                ' Selects offers for this branch and financial period with FrmValue 21 and PayType
                ' 2. The current time is formatted as text and compared with the start and end
                ' date-time strings, so it matches only when the stored columns use the same
                ' layout. Only the first row read is used.
                Using cmd As New SqlCommand("Select Quantity,Price,InvoiceID,UpdatePrice,PayType from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=2", conn)
                    cmd.Parameters.AddWithValue("@ItemID", If(ItemsID, ""))
                    cmd.Parameters.AddWithValue("@UnitID", If(UnitsID, ""))
                    Using sdr As SqlDataReader = cmd.ExecuteReader
                        If sdr.Read Then
                            ObOffer(0) = sdr("InvoiceID").ToString
                            ObOffer(1) = Math.Round(Val(sdr("Quantity").ToString), 3)
                            ' The offer price is kept only when UpdatePrice is 0. Otherwise it is
                            ' stored as 0.
                            If Val(sdr("UpdatePrice").ToString) = 0 Then
                                ObOffer(2) = Math.Round(Val(sdr("Price").ToString), 4)
                            Else
                                ObOffer(2) = 0
                            End If
                        Else
                            ObOffer(0) = 0
                            ObOffer(1) = 0
                            ObOffer(2) = 0

                        End If
                    End Using
                End Using
            End Using
            GetOffer = ObOffer
        Catch ex As Exception
            ' On a database error the offer is cleared so that callers reading ObOffer see no
            ' offer.
            ObOffer(0) = 0
            ObOffer(1) = 0
            ObOffer(2) = 0
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

    End Function


End Class
