' Adds the item currently entered on the cashier form to the invoice detail table TbD, which is
' bound to DGVINVOICE, or updates its existing line, applying quantity offers, serial-number
' capture and component ("join") items along the way. BtnAddItems drives the flow: it loads
' prices, resolves offers through GetOffer and the other offer helpers, writes or edits a row,
' then recalculates totals and resets the entry controls. GetOffer fills the shared ObOffer array
' that BtnAddItems reads right after calling it. loadDispalyItemJoin appends or updates the
' component lines of a joined item. Setting SkipOffersOnTransfer bypasses every offer, coupon,
' discount, serial and join step.
Imports System.Data.SqlClient
Imports System.Drawing.Text
Imports System.Globalization
Imports Classes
Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for adding or editing an invoice line; DeleteROW set by other code selects
    ''' editing of that row instead of adding.
    ''' </summary>
    Public Sub BtnAddItems()
        Dim JoinR As Integer = 0
        ' Looked up before the empty-item check; a value above zero later means the item has
        ' component items to offer.
        Dim JoinItems As String = Clsmain.GetItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue)
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If

        Try
            ShowAmountPercent(TxtDiscountItems.Text)
            ' Loads unit price data for the chosen price list and salesman price, including
            ' ClsItem.ItemStatsSerail and ClsItem.ItemType used below.
            ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, CmbPrice.SelectedIndex, PriceSalesman)
            If Not SkipOffersOnTransfer Then
                If ClsItem.ItemStatsSerail = "True" Then
                    Dim Frm As New FrmInvoiceSerialNo
                    Frm.IID = CmbItemNo.Text
                    Frm.ShowDialog()

                    ' The serial dialog's total is a count of base pieces; dividing by TxtQtyFill
                    ' turns it into the selected unit, e.g. 12 serials with 6 per unit gives
                    ' quantity 2, and a zero or blank fill uses the count as is.
                    If Val(Frm.TotalQty) > 0 Then
                        If Val(TxtQtyFill.Text) > 0 Then
                            TxtQty.Text = Math.Round(Val(Frm.TotalQty) / Val(TxtQtyFill.Text), 2)
                        Else
                            TxtQty.Text = Math.Round(Val(Frm.TotalQty), 2)
                        End If

                    End If
                End If
            End If

            ' Nothing is changed unless validation passes; a failed validation leaves the entered
            ' values on screen.
            If ValidationsData() = True Then


                If DeleteROW = "" Then
                    ' An empty result from IsValis means no existing line matches this item, unit,
                    ' warehouse and batch, so a new row is added; item type "2" always gets its
                    ' own row even when a match exists.
                    If IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue) = "" Or ClsItem.ItemType = "2" Then
                        Dim R As DataRow

                        R = TbD.NewRow

                        If Not SkipOffersOnTransfer Then
                            ' Runs before GetOffer, so any discount it applies to the entry
                            ' controls is in place before the row values are copied.
                            GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                        End If
                        R("ItemID") = CmbItemNo.Text
                        If CmbBatchNo.SelectedValue = "" Then
                            R("CmbItemNameD") = CmbItemName.Text
                        Else
                            R("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue

                        End If
                        If Not SkipOffersOnTransfer Then
                            GetOffer(CmbItemNo.Text, CmbUnitName.SelectedValue)
                        End If
                        R("UnitID") = CmbUnitName.SelectedValue
                        R("WarehouseID") = Val(CmbWarehoseName.SelectedValue)

                        ' ObOffer(0) holds the offer invoice ID written by GetOffer, "0" meaning
                        ' no offer applies.
                        If Not SkipOffersOnTransfer Then
                            If ObOffer(0) <> "0" Then
                                If Val(TxtQty.Text) >= Val(ObOffer(1)) Then
                                    ' Quantity is cut down to a whole multiple of the offer
                                    ' quantity, e.g. 7 with an offer of 3 gives Floor(7/3)*3 = 6;
                                    ' a quantity below the offer size, e.g. 2, falls back to 1.
                                    TxtQty.Text = Math.Floor(Val(TxtQty.Text) / ObOffer(1)) * Val(ObOffer(1))
                                Else
                                    TxtQty.Text = 1
                                End If
                            End If
                        End If
                        R("Quantity") = Val(TxtQty.Text)
                        R("Price") = Math.Round(Val(TxtPrice.Text), 4)
                        ' Total is recomputed from the possibly adjusted quantity, while net, tax
                        ' and discount are taken from the entry fields as they stand.
                        R("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                        R("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)
                        R("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
                        R("QuantityFull") = Val(TxtQtyFill.Text).ToString
                        R("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                        R("OtherPrice") = Math.Round(Val(TxtPriceSalsman.Text), 4)
                        R("OfferItem") = 0
                        R("ProductItem") = 0
                        R("SerialNo") = SerialNoR
                        R("NotesItem") = NotesItemR
                        R("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                        R("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 4)

                        R("EmployeeID") = EmpID
                        R("BatchNo") = CmbBatchNo.SelectedValue
                        R("ItemSpID") = ""
                        R("UnitSpID") = 0
                        ' SNo, QuantityS and PriceS store the matched offer's ID, quantity and
                        ' price on the line, or zeros when offers are skipped.
                        If SkipOffersOnTransfer Then
                            R("SNo") = 0
                            R("QuantityS") = 0
                            R("PriceS") = 0
                        Else
                            R("SNo") = ObOffer(0)
                            R("QuantityS") = ObOffer(1)
                            R("PriceS") = ObOffer(2)
                        End If
                        R("St") = "0"
                        R("TaxCode") = TxtTaxCode.Text
                        R("AmountVan") = Val(TaxPerOld)
                        R("ItemTaxCode") = TxtTaxCode.Text
                        ' Rebinding the grid and calling FillData make the new row visible before
                        ' the offer, coupon and join steps read the grid.
                        TbD.Rows.Add(R)
                        DGVINVOICE.DataSource = TbD
                        FillData()
                        If Not SkipOffersOnTransfer Then
                            ' Coupons and the "U" discount are cleared after every change, since
                            ' the invoice total they were based on has changed.
                            CouponDelete()
                            DiscountDelete("U")
                        End If

                        DisplayLEDCustomerWelcome("P", R("NetDetails"))
                        If Not SkipOffersOnTransfer Then
                            ' The user is asked whether to add the component lines; they are added
                            ' with NewR "0", so each component becomes a new row scaled by this
                            ' line's quantity.
                            If Val(JoinItems) > 0 Then
                                If MessageBox.Show(Clsmain.GetMsg("ItemJoinAdd"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                    loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(TxtQty.Text), CmbWarehoseName.SelectedValue, "0", CmbBatchNo.SelectedValue)
                                End If
                            End If
                            ' Free-item offers are evaluated after components are added, so they
                            ' see the final set of rows.
                            GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)

                        End If
                        MoveRow(1)
                    Else
                        If Not SkipOffersOnTransfer Then
                            GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                        End If
                        ' IsValis is called again to get the matching row, which EditInvoice then
                        ' updates in place.
                        EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))
                        If Not SkipOffersOnTransfer Then
                            CouponDelete()
                            DiscountDelete("U")
                            GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)

                        End If
                        ClearText()

                    End If
                Else
                    If Not SkipOffersOnTransfer Then
                        GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                    End If


                    ' Editing an explicitly selected row follows the same offer, coupon and
                    ' discount sequence as editing a matched row.
                    EditInvoice(DeleteROW)
                    If Not SkipOffersOnTransfer Then
                        CouponDelete()
                        DiscountDelete("U")
                        GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)

                    End If
                    ClearText()

                End If
                ' Shared tail for all three paths: reapply offer prices, recompute totals, refresh
                ' the grid and reset the edit state, so the next entry starts as an add.
                If Not SkipOffersOnTransfer Then
                    GetOfferPrice("S")
                End If
                SUMTotal()
                FillData()
                ' Clearing DeleteROW ends edit mode; without it the next add would overwrite the
                ' same row again.
                DeleteROW = ""
                DeletePermission()
                ClearText()
                CmbItemNo.Focus()
                LblBatchNo.Visible = False
                CmbBatchNo.Visible = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Fills and returns the shared three-slot ObOffer array: offer invoice ID, offer quantity and
    ''' offer price, all zero when no offer applies.
    ''' </summary>
    Function GetOffer(ItemsID As String, UnitsID As String)

        Try

            ' Customers with offer setting "1" or "2" never get quantity offers; the array is
            ' zeroed and the function exits without returning it.
            If CustOffer = "1" Or CustOffer = "2" Then
                ObOffer(0) = 0
                ObOffer(1) = 0
                ObOffer(2) = 0
                Exit Function

            End If
            Using Sqlconnection1 As New SqlConnection(SqlConstring)

                Sqlconnection1.Open()
                ' Searches offer documents (FrmValue 21, PayType 2) of this branch and financial
                ' year for the item and unit whose start date-time to end date-time window
                ' contains the current time; only the first matching row is used.
                Using SqlCommand1 As New SqlCommand("Select Quantity,Price,InvoiceID,UpdatePrice,PayType from ViewAllInvoice_InvoiceDetails where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and @NowText BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=2", Sqlconnection1)
                    SqlCommand1.Parameters.AddWithValue("@BranchID", BranchID)
                    SqlCommand1.Parameters.AddWithValue("@FinancialID", FinancialID)
                    SqlCommand1.Parameters.AddWithValue("@ItemID", ItemsID)
                    SqlCommand1.Parameters.AddWithValue("@UnitID", UnitsID)
                    ' The current time is sent as text in "yyyy/MM/dd HH:mm" form, matching the
                    ' concatenated date and time columns it is compared against.
                    SqlCommand1.Parameters.AddWithValue("@NowText", Format(Now, "yyyy/MM/dd HH:mm"))

                    Using reader As SqlDataReader = SqlCommand1.ExecuteReader()
                        If reader.Read Then
                            ObOffer(0) = reader("InvoiceID").ToString
                            ' Quantity is kept to 3 decimals; BtnAddItems uses it as the step size
                            ' that line quantities are rounded down to.
                            ObOffer(1) = Math.Round(Val(reader("Quantity").ToString), 3)
                            ' When UpdatePrice is non-zero the offer keeps the normal price and
                            ' the stored offer price is 0.
                            If Val(reader("UpdatePrice").ToString) = 0 Then
                                ObOffer(2) = Math.Round(Val(reader("Price").ToString), 4)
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

            Return ObOffer

        Catch ex As Exception
            ' Any database error is treated as "no offer" so adding the item can go on.
            ObOffer(0) = 0
            ObOffer(1) = 0
            ObOffer(2) = 0


        End Try

    End Function

    ''' <summary>
    ''' Lists the components of joined item ItemID/UnitID and either appends them as new lines (NewR
    ''' "0") or updates the quantities and amounts of component lines already on the invoice.
    ''' </summary>
    Public Sub loadDispalyItemJoin(ItemID As String, UnitID As String, Qty As String, WarID As String, NewR As String, BatchNo As String)
        Try

            Dim ItemNameVar As String = ""

            ' Chooses the name column by UI language; for any other language the column name stays
            ' empty.
            If currentLanguage = "ar-Sa" Then
                ItemNameVar = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                ItemNameVar = "ItemNameEng"
            End If

            ' GetPrice maps the selected price list, and separately the salesman price, to the
            ' view column read as PriceJ and PriceSalesman.
            Dim PriceVar As String = Clsmain.GetPrice(CmbPrice.SelectedIndex)


            Dim PriceOther As String = Clsmain.GetPrice(PriceSalesman)
            Dim NotesV As String = ""
            Using sqlconnection As New SqlConnection(SqlConstring)

                sqlconnection.Open()
                ' Warehouse and quantity are embedded as invariant-culture numbers so a comma
                ' decimal separator cannot break the SQL; QuantityJ is the per-unit component
                ' quantity times the main quantity, e.g. 2 per unit times 3 gives 6.
                Using SQLCommand As New SqlCommand("SELECT ItemID  As ItemIDJ,UnitID as UnitIDJ," & ItemNameVar & " as ItemName," & Val(WarID).ToString(CultureInfo.InvariantCulture) & " as WareHouseIDJ,(Quantity*" & Val(Qty).ToString(CultureInfo.InvariantCulture) & ") as QuantityJ,Quantity,Qty as QuantityFullJ,JoinItem As JoinItemID,JoinUnitID," & PriceVar & " as PriceJ,UnitPriceAverage as CostPriceJ,HidePriceJoin,HidePriceMain,AmountVan,BatchNo,TaxCode," & PriceOther & " As PriceSalesman  FROM View_ItemsJoin  where BranchID= @BranchID And JoinItem=@JoinItem And JoinUnitID=@JoinUnitID And JoinItem in (Select ItemID from items where TypeItems<>5) ", sqlconnection)
                    SQLCommand.Parameters.AddWithValue("@BranchID", BranchID)
                    SQLCommand.Parameters.AddWithValue("@JoinItem", ItemID)
                    SQLCommand.Parameters.AddWithValue("@JoinUnitID", UnitID)
                    Using reader As SqlDataReader = SQLCommand.ExecuteReader()

                        Do While reader.Read

                            If NewR = "0" Then
                                Dim R As DataRow

                                R = TbD.NewRow
                                R("ItemID") = reader("ItemIDJ").ToString
                                If reader("BatchNo").ToString = "" Then
                                    R("CmbItemNameD") = reader("ItemName").ToString
                                Else
                                    R("CmbItemNameD") = reader("ItemName").ToString & " # " & reader("BatchNo").ToString

                                End If

                                R("UnitID") = reader("UnitIDJ").ToString
                                R("WarehouseID") = reader("WareHouseIDJ").ToString
                                ' New component lines start with no discount and no bonus
                                ' quantity.
                                R("Quantity") = reader("QuantityJ").ToString
                                R("QuantityBouns") = 0
                                ' Components flagged HidePriceJoin are listed at price 0, so they
                                ' add nothing to the total.
                                If CBool(reader("HidePriceJoin").ToString) = False Then
                                    R("Price") = Math.Round(Val(reader("PriceJ").ToString), 4)
                                Else
                                    R("Price") = 0
                                End If

                                R("TotalDetails") = Math.Round(Val(R("Quantity")) * Val(R("Price")), 4)
                                R("DiscountDetails") = 0
                                ' Tax is total times AmountVan percent, e.g. 100 at 15 gives 15,
                                ' then multiplied by ProTax and BranchProTax, so a zero in either
                                ' switch makes the tax zero.
                                R("TaxDetails") = Math.Round(Val(R("TotalDetails") * Val(reader("AmountVan").ToString) * 0.01), 4) * Val(ProTax) * Val((BranchProTax))

                                R("TaxPerItem") = Math.Round(Val(reader("AmountVan").ToString), 2) * Val(ProTax) * Val((BranchProTax))
                                R("NetDetails") = Math.Round(Val(R("TotalDetails")) + Val(R("TaxDetails")), 4)
                                R("QuantityFull") = Val(reader("QuantityFullJ").ToString)
                                R("CostPrice") = Math.Round(Val(reader("CostPriceJ").ToString), 4)
                                R("OtherPrice") = Math.Round(Val(reader("PriceSalesman").ToString), 4)
                                R("OfferItem") = 0
                                ' ProductItem, ItemSpID and UnitSpID link each component line to
                                ' its main item, batch and unit, and IsValisJoin uses them to find
                                ' the line again.
                                R("ProductItem") = reader("JoinItemID").ToString
                                R("SerialNo") = ""
                                R("NotesItem") = ""

                                R("EmployeeID") = EmpID
                                R("BatchNo") = reader("BatchNo").ToString
                                R("ItemSpID") = BatchNo
                                R("UnitSpID") = reader("JoinUnitID").ToString
                                R("SNo") = 0
                                ' QuantityS keeps the per-unit component quantity, unlike
                                ' Quantity, which is already multiplied by the main quantity.
                                R("QuantityS") = Val(reader("Quantity").ToString)
                                R("PriceS") = 0
                                R("St") = "0"
                                R("TaxCode") = reader("TaxCode").ToString
                                R("AmountVan") = Math.Round(Val(reader("AmountVan").ToString), 2)
                                R("ItemTaxCode") = reader("TaxCode").ToString
                                TbD.Rows.Add(R)
                                DGVINVOICE.DataSource = TbD
                            Else
                                Dim ICount As Integer = 0
                                ' Finds the grid row of the existing component line from the
                                ' component and main item keys; the grid cells are then edited
                                ' directly.
                                ICount = IsValisJoin(reader("ItemIDJ").ToString, reader("UnitIDJ").ToString, reader("WareHouseIDJ").ToString, reader("BatchNo").ToString, BatchNo, ItemID, UnitID)

                                DGVINVOICE.Rows(ICount).Cells("Quantity").Value = Val(reader("QuantityJ").ToString)
                                DGVINVOICE.Rows(ICount).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ICount).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ICount).Cells("Price").Value), 4)
                                ' On update, tax is charged on total minus the line's existing
                                ' discount, e.g. total 100, discount 10, rate 15 gives 13.5 before
                                ' the ProTax and BranchProTax factors.
                                DGVINVOICE.Rows(ICount).Cells("TaxDetails").Value = Math.Round(((Val(DGVINVOICE.Rows(ICount).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ICount).Cells("DiscountDetails").Value)) * Val(reader("AmountVan").ToString) * 0.01), 4) * Val(ProTax) * Val((BranchProTax))
                                ' Net equals total minus discount plus tax, so 100 - 10 + 13.5 =
                                ' 103.5 in the example above.
                                DGVINVOICE.Rows(ICount).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ICount).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ICount).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ICount).Cells("TaxDetails").Value), 4)
                            End If


                        Loop

                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Errors are shown to the user; component rows added before the failure stay in TbD.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

End Class
