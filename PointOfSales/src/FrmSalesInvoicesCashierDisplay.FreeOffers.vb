' Adds, updates or removes the free "bonus" line on the cashier's invoice grid when the item just
' entered takes part in a quantity offer. GetOfferFree looks up the active offers for the item and
' unit (FrmValue=21, PayType=1, current time inside the offer window). With one offer, it computes
' the free quantity from the item's total on the invoice and either adds a free line to TbD or
' updates or deletes the existing one, found through IsValisOfferFree. With several offers, it
' drops those whose threshold is not met and lets the cashier pick one in FrmShowOffersItems. The
' paid line is found with IsValis from the item, unit, warehouse and batch combo boxes, so those
' controls must already describe the same item as the arguments. The free line and the paid line
' are then tied together through SGroNo, St and QuantityS.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Math
Imports CrystalDecisions.Shared
Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits Form

    '-------------------GetOfferFree------------
    Public Sub GetOfferFree(ByVal ItemsID As String, ByVal UnitID As String, ByVal BatchNo As String)
        Try

            ' When CustOffer is "1" or "2", free-item offers are skipped entirely and the grid is
            ' not touched.
            If CustOffer = "1" Or CustOffer = "2" Then Exit Sub
            Dim ItemName As String = ""
            ' Picks the name column that the query aliases as ItemNameSp; that alias is the
            ' display name given to a free line for a different item.
            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemNameSp"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameSpEng"
            End If
            Dim ItemSesrch As String = ""
            ' These quantity locals are Strings, so each rounded result is stored as text and read
            ' back through Val before any arithmetic.
            Dim SumQtyItem As String = ""
            Dim SumQtyFree As String = ""
            Dim QtyFree As String = ""
            Dim Indexx As Integer
            Dim IndexxDelete As Integer
            ' An OfferItems value of "0" turns the feature off before any database query runs.
            If OfferItems = "0" Then
                Exit Sub
            End If
            Dim Row1 As Short = 0
            Dim TbOfferItems As New DataTable
            Dim BatchWhere As String = ""

            ' The current time is formatted as yyyy/MM/dd HH:mm and compared with the concatenated
            ' date and time columns as text, so the window test holds only while the stored
            ' columns use the same layout.
            Ad = New SqlDataAdapter("Select InvoiceID,ItemID,ItemName,UnitID,ItemSpID," & ItemName & " as ItemNameSp,UnitSpID,Quantity,QuantityBouns,Price,DiscountDetails,NetDetails,AmountVan,BatchNo,TaxCode,ItemTaxCode,PayType,Note from ViewAllInvoice_InvoiceDetails where BranchID=" & _
                      BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & _
                                    Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery" & _
                      " and PayType=1", SqlConstring)
            ' A Nothing item ID is sent as an empty string, so the parameter always carries a
            ' value.
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemsID, ""))
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", UnitID)

            cmd = New SqlCommandBuilder(Ad)
            TbOfferItems.Clear() : Ad.Fill(TbOfferItems)

            '-----------------------------------------
            If TbOfferItems.Rows.Count > 0 Then
                ' Exactly one matching offer is applied automatically; two or more go through the
                ' selection dialog in the Else branch further down.
                If TbOfferItems.Rows.Count = 1 Then
                    ' With a single row, this filter on that row's own ItemSpID returns that same
                    ' row.
                    ItemSesrch = "ItemSpID='" & _
                           TbOfferItems.Rows(0)("ItemSpID").ToString() & "'"
                    Dim I As DataRow() = TbOfferItems.Select(ItemSesrch)
                    For Each MyRow As DataRow In I
                        ' Here the offer rewards the same item, unit and batch, so the free units
                        ' come out of the quantity already entered rather than being added on top
                        ' of it.
                        If MyRow("ItemID").ToString = MyRow("ItemSpID").ToString And MyRow("UnitID").ToString = MyRow("UnitSpID").ToString And MyRow("BatchNo").ToString = BatchNo Then
                            ' An offer whose bonus exceeds its purchase quantity is ignored, and
                            ' nothing changes in the grid.
                            If Val(MyRow("QuantityBouns").ToString) <= Val(MyRow("Quantity").ToString) Then
                                '-------------------------------
                                SumQtyFree = Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)), 2)
                                ' Each group is Quantity + QuantityBouns units, and integer
                                ' division counts the complete groups; e.g. Quantity 10, bonus 2,
                                ' total 25 gives 25 \ 12 = 2 groups, so QtyFree = 4. A group size
                                ' of zero throws and lands in the Catch.
                                QtyFree = CDbl(Round(CDec(CLng(Val(SumQtyFree)) \ CLng(Val(MyRow("Quantity").ToString) + Val(MyRow("QuantityBouns").ToString))), 0)) * Val(MyRow("QuantityBouns").ToString())
                                ' Continuing the example, the paid line keeps 25 - 4 = 21 units.
                                SumQtyItem = Round(Val(SumQtyFree) - Val(QtyFree), 2)
                                ' Indexx is the grid row of the paid line; it also builds the "FR"
                                ' group tag, e.g. row 3 gives "FR3".
                                Indexx = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)
                                '------------------------------------'
                                If IsValisOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, CmbItemNo.Text, BatchNo) = "" Then
                                    If QtyFree <> 0 Then
                                        ' Fills ClsItem with the cost price, salesman price and
                                        ' tax code that the new row reads below.
                                        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, PriceSalesman)
                                        Dim MyNewRow As DataRow = TbD.NewRow
                                        MyNewRow("ItemID") = CmbItemNo.Text
                                        If CmbBatchNo.SelectedValue = "" Then
                                            MyNewRow("CmbItemNameD") = CmbItemName.Text
                                        Else
                                            MyNewRow("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                                        End If
                                        MyNewRow("UnitID") = CmbUnitName.SelectedValue
                                        MyNewRow("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                        MyNewRow("Quantity") = Val(QtyFree)
                                        MyNewRow("QuantityBouns") = 0
                                        ' The free line is priced at the offer row's Price, and
                                        ' Total is Quantity × Price rounded to 4 places.
                                        MyNewRow("Price") = Round(Val(MyRow("Price").ToString), 4)
                                        MyNewRow("TotalDetails") = Round(Val(MyNewRow("Quantity")) * Val(MyNewRow("Price")), 4)
                                        MyNewRow("DiscountDetails") = Round(Val(MyNewRow("Quantity")) * Val(MyRow("DiscountDetails").ToString), 4)
                                        ' Tax is (Total − Discount) × AmountVan percent,
                                        ' multiplied by Val of ProTax and of BranchProTax, so a
                                        ' zero in either flag gives zero tax; e.g. 40 − 0 at 15
                                        ' gives 6.
                                        MyNewRow("TaxDetails") = Round(Val(MyNewRow("TotalDetails") - Val(MyNewRow("DiscountDetails"))) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                        MyNewRow("TaxPerItem") = Round(Val(MyRow("AmountVan").ToString), 4) * Val(ProTax) * Val(BranchProTax)
                                        MyNewRow("NetDetails") = Round(Val(MyNewRow("TotalDetails")) - Val(MyNewRow("DiscountDetails")) + Val(MyNewRow("TaxDetails")), 4)
                                        MyNewRow("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                        MyNewRow("CostPrice") = Round(Val(ClsItem.ItemCostPrice), 4)
                                        MyNewRow("OtherPrice") = Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                        ' For a same-item offer, OfferItem points back at the item
                                        ' itself.
                                        MyNewRow("OfferItem") = MyNewRow("ItemID")
                                        MyNewRow("ProductItem") = 0
                                        MyNewRow("SerialNo") = ""
                                        MyNewRow("NotesItem") = ""
                                        MyNewRow("BatchNo") = CmbBatchNo.SelectedValue
                                        ' The free line's ItemSpID column stores the BatchNo
                                        ' argument and UnitSpID is 0, which gives these offer rows
                                        ' their own values in those columns.
                                        MyNewRow("ItemSpID") = BatchNo
                                        MyNewRow("UnitSpID") = 0
                                        MyNewRow("SNo") = 0
                                        ' QuantityS on the free line holds the bonus count, and
                                        ' the paid line below gets the offer's purchase Quantity,
                                        ' so the pair records the offer ratio.
                                        MyNewRow("QuantityS") = Val(MyRow("QuantityBouns").ToString)
                                        MyNewRow("PriceS") = 0
                                        MyNewRow("St") = "0"
                                        MyNewRow("SGroNo") = "FR" & Indexx
                                        MyNewRow("TaxCode") = ClsItem.ItemTaxCode
                                        MyNewRow("AmountVan") = Round(Val(MyRow("AmountVan").ToString), 2)
                                        MyNewRow("ItemTaxCode") = MyRow("ItemTaxCode").ToString
                                        TbD.Rows.Add(MyNewRow)
                                        ' Rebinding shows the added row; Indexx was read before
                                        ' the add, so it still addresses the paid line.
                                        DGVINVOICE.DataSource = TbD
                                        '------------------------------------------------------
                                        If SumQtyItem <> 0 Then
                                            DGVINVOICE.Rows(Indexx).Cells("Quantity").Value = Val(SumQtyItem)
                                            DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value = Round(Val(DGVINVOICE.Rows(Indexx).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(Indexx).Cells("Price").Value), 4)
                                            ' The existing discount is scaled by the share of
                                            ' units still paid; e.g. a discount of 5 on 25 units
                                            ' becomes 5 × 21 / 25 = 4.2.
                                            DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value = Round(Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value) * Val(SumQtyItem) / Val(SumQtyFree), 4)
                                            DGVINVOICE.Rows(Indexx).Cells("TaxDetails").Value = Round((Val(DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value)) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                            DGVINVOICE.Rows(Indexx).Cells("NetDetails").Value = Round(Val(DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(Indexx).Cells("TaxDetails").Value), 4)
                                            DGVINVOICE.Rows(Indexx).Cells("SGroNo").Value = "FR" & Indexx
                                            DGVINVOICE.Rows(Indexx).Cells("St").Value = 0

                                            DGVINVOICE.Rows(Indexx).Cells("QuantityS").Value = Val(MyRow("Quantity").ToString)
                                        End If
                                        '------------------------------------------
                                    End If
                                Else

                                    '------------------------------------
                                    If SumQtyItem <> 0 Then
                                        ' A free line already exists: the paid line is recomputed
                                        ' the same way, and the free line is then resized or
                                        ' removed.
                                        DGVINVOICE.Rows(Indexx).Cells("Quantity").Value = Val(SumQtyItem)
                                        DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value = Round(Val(DGVINVOICE.Rows(Indexx).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(Indexx).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value = Round(Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value) * Val(SumQtyItem) / Val(SumQtyFree), 4)
                                        DGVINVOICE.Rows(Indexx).Cells("TaxDetails").Value = Round((Val(DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value)) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                        DGVINVOICE.Rows(Indexx).Cells("NetDetails").Value = Round(Val(DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(Indexx).Cells("TaxDetails").Value), 4)
                                    End If
                                    '----------------------------------'

                                    IndexxDelete = IsValisOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, CmbItemNo.Text, BatchNo)
                                    If QtyFree <> 0 Then
                                        ' The free line is refreshed with the new free quantity
                                        ' and repriced from the offer row, mirroring the
                                        ' calculation used for a new row.
                                        DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value = Val(QtyFree)

                                        DGVINVOICE.Rows(IndexxDelete).Cells("Price").Value = Round(Val(MyRow("Price").ToString), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value = Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(IndexxDelete).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value = Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value) * Val(MyRow("DiscountDetails").ToString), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("TaxDetails").Value = Round((Val(DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value)) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("NetDetails").Value = Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexxDelete).Cells("TaxDetails").Value), 4)
                                    Else
                                        ' With no free quantity left, the free line is removed.
                                        ' The paid line's group tag and QuantityS are cleared so
                                        ' it no longer counts as part of an offer.
                                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                                        CType(DGVINVOICE.Rows(IndexxDelete).DataBoundItem, DataRowView).Delete()
                                        DGVINVOICE.Rows(Indexx).Cells("SGroNo").Value = ""
                                        DGVINVOICE.Rows(Indexx).Cells("St").Value = 0

                                        DGVINVOICE.Rows(Indexx).Cells("QuantityS").Value = 0
                                    End If
                                    ' ClearText runs only on this update-or-remove path, not after
                                    ' a new free line has been added.
                                    ClearText()
                                End If

                            End If
                        Else
                            Dim QtyIsOffer As String = 0
                            If Val(MyRow("QuantityBouns").ToString) <= Val(MyRow("Quantity").ToString) Then
                                ' A different free item is given on top of the purchase, so the
                                ' group size is Quantity alone; e.g. Quantity 5, bonus 1, total 12
                                ' gives 12 \ 5 = 2 groups, so 2 free units. A zero or non-numeric
                                ' Quantity throws into the Catch.
                                QtyFree = CDbl(Round(CDec(CLng(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))) \ CLng(MyRow("Quantity").ToString)), 0)) * Val(MyRow("QuantityBouns").ToString())
                                Indexx = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)
                                '-------------ISSaleOfferFree-----------------'
                                If IsValisOfferFree(MyRow("ItemSpID").ToString, MyRow("UnitSpID").ToString, CmbWarehoseName.SelectedValue, MyRow("BatchNo").ToString, CmbItemNo.Text, BatchNo) = "" Then
                                    '--------------------------------
                                    If QtyFree <> 0 Then
                                        ' Prices come from the free item (ItemSpID/UnitSpID), not
                                        ' from the item typed by the cashier.
                                        ClsItem.GetItemsUintPrice(MyRow("ItemSpID").ToString, MyRow("UnitSpID").ToString, BranchID, 0, PriceSalesman)
                                        Dim MyNewRow As DataRow = TbD.NewRow
                                        MyNewRow("ItemID") = MyRow("ItemSpID").ToString
                                        If MyRow("BatchNo").ToString = "" Then
                                            MyNewRow("CmbItemNameD") = MyRow("ItemNameSp").ToString
                                        Else
                                            MyNewRow("CmbItemNameD") = MyRow("ItemNameSp").ToString & " # " & MyRow("BatchNo").ToString
                                        End If
                                        MyNewRow("UnitID") = MyRow("UnitSpID").ToString
                                        MyNewRow("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                        MyNewRow("Quantity") = Val(QtyFree)
                                        MyNewRow("QuantityBouns") = 0
                                        MyNewRow("Price") = Round(Val(MyRow("Price").ToString), 4)
                                        MyNewRow("TotalDetails") = Round(Val(MyNewRow("Quantity")) * Val(MyNewRow("Price")), 4)
                                        MyNewRow("DiscountDetails") = Round(Val(MyNewRow("Quantity")) * Val(MyRow("DiscountDetails").ToString), 4)
                                        MyNewRow("TaxDetails") = Round(Val(MyNewRow("TotalDetails") - Val(MyNewRow("DiscountDetails"))) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                        MyNewRow("TaxPerItem") = Round(Val(MyRow("AmountVan").ToString), 4) * Val(ProTax) * Val(BranchProTax)
                                        MyNewRow("NetDetails") = Round(Val(MyNewRow("TotalDetails")) - Val(MyNewRow("DiscountDetails")) + Val(MyNewRow("TaxDetails")), 4)
                                        MyNewRow("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                        MyNewRow("CostPrice") = Round(Val(ClsItem.ItemCostPrice), 4)
                                        MyNewRow("OtherPrice") = Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                        ' OfferItem records the paid item that triggered this free
                                        ' line.
                                        MyNewRow("OfferItem") = MyRow("ItemID").ToString
                                        MyNewRow("ProductItem") = 0
                                        MyNewRow("SerialNo") = ""
                                        MyNewRow("NotesItem") = ""
                                        MyNewRow("BatchNo") = MyRow("BatchNo").ToString
                                        MyNewRow("ItemSpID") = BatchNo
                                        MyNewRow("UnitSpID") = 0
                                        MyNewRow("QuantityS") = Val(MyRow("QuantityBouns").ToString)
                                        MyNewRow("PriceS") = 0
                                        MyNewRow("SNo") = 0
                                        MyNewRow("St") = "0"
                                        MyNewRow("SGroNo") = "FR" & Indexx
                                        MyNewRow("TaxCode") = ClsItem.ItemTaxCode
                                        MyNewRow("AmountVan") = Round(Val(MyRow("AmountVan").ToString), 2)
                                        MyNewRow("ItemTaxCode") = MyRow("ItemTaxCode").ToString
                                        TbD.Rows.Add(MyNewRow)
                                        DGVINVOICE.DataSource = TbD

                                        ' In this case the paid line keeps its quantity; only its
                                        ' group tag, St and QuantityS are set to link it with the
                                        ' free line.
                                        DGVINVOICE.Rows(Indexx).Cells("SGroNo").Value = "FR" & Indexx
                                        DGVINVOICE.Rows(Indexx).Cells("St").Value = 0

                                        DGVINVOICE.Rows(Indexx).Cells("QuantityS").Value = Val(MyRow("Quantity").ToString)
                                    End If
                                    '-------------------------------
                                Else
                                    ' Same lookup as the test above, now used to get the row index
                                    ' of the existing free line.
                                    IndexxDelete = IsValisOfferFree(MyRow("ItemSpID").ToString, MyRow("UnitSpID").ToString, CmbWarehoseName.SelectedValue, MyRow("BatchNo").ToString, CmbItemNo.Text, BatchNo)
                                    If QtyFree <> 0 Then
                                        DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value = Val(QtyFree)

                                        DGVINVOICE.Rows(IndexxDelete).Cells("Price").Value = Round(Val(MyRow("Price").ToString), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value = Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(IndexxDelete).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value = Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value) * Val(MyRow("DiscountDetails").ToString), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("TaxDetails").Value = Round((Val(DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value)) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("NetDetails").Value = Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexxDelete).Cells("TaxDetails").Value), 4)
                                    Else
                                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                                        CType(DGVINVOICE.Rows(IndexxDelete).DataBoundItem, DataRowView).Delete()
                                        DGVINVOICE.Rows(Indexx).Cells("SGroNo").Value = ""
                                        DGVINVOICE.Rows(Indexx).Cells("St").Value = 0

                                        DGVINVOICE.Rows(Indexx).Cells("QuantityS").Value = 0
                                    End If
                                    ' Resets the entry fields after the existing free line has
                                    ' been resized or removed.
                                    ClearText()
                                End If

                                '---------------------------------------------------
                            End If
                        End If
                        ' Only the first matching row is processed.
                        Exit For
                    Next
                Else

                    ' With several offers, the item's invoice total decides which offers are
                    ' reachable.
                    SumQtyFree = Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)), 2)
                    For k As Integer = 0 To TbOfferItems.Rows.Count - 1
                        ' Offers whose purchase threshold exceeds the total are dropped; e.g.
                        ' total 7 removes an offer needing 10 and keeps one needing 5.
                        If TbOfferItems.Rows(k).Item("Quantity") > SumQtyFree Then
                            TbOfferItems.Rows(k).BeginEdit()
                            ' Delete only marks the row, so the indexes stay valid through the
                            ' loop until AcceptChanges below removes the marked rows.
                            TbOfferItems.Rows(k).Delete()
                        End If
                    Next
                    TbOfferItems.AcceptChanges()
                    ' When no offer is reachable, nothing is shown and the grid is left unchanged.
                    If TbOfferItems.Rows.Count >= 1 Then

                        Dim FrmShfrmShowOffersItems As New FrmShowOffersItems
                        ' The dialog receives the already filtered table and reports the chosen
                        ' free item and unit through IndexItemID and IndexUnitID.
                        FrmShfrmShowOffersItems.TbOfferItems = TbOfferItems
                        FrmShfrmShowOffersItems.ShowDialog()
                        ' UnitSpID is compared without quotes, so IndexUnitID must be numeric; the
                        ' batch filter uses the BatchNo argument.
                        ItemSesrch = "ItemSpID='" & _
                              FrmShfrmShowOffersItems.IndexItemID & "' and UnitSpID=" & FrmShfrmShowOffersItems.IndexUnitID & " and BatchNo='" & BatchNo & "'"
                        FrmShfrmShowOffersItems.Dispose()
                        ' An empty IndexItemID means no offer was chosen, and the method ends
                        ' without changes.
                        If FrmShfrmShowOffersItems.IndexItemID = "" Then Exit Sub
                        Dim I As DataRow() = TbOfferItems.Select(ItemSesrch)
                        For Each MyRow As DataRow In I

                            If Val(MyRow("QuantityBouns").ToString) <= Val(MyRow("Quantity").ToString) Then
                                ' This path always uses Quantity alone as the group size, and it
                                ' does not look for an existing free line: a new one is added
                                ' whenever QtyFree is nonzero.
                                QtyFree = CDbl(Round(CDec(CLng(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))) \ CLng(MyRow("Quantity").ToString)), 0)) * Val(MyRow("QuantityBouns").ToString())
                                Indexx = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)
                                If QtyFree <> 0 Then
                                    ClsItem.GetItemsUintPrice(MyRow("ItemSpID").ToString, MyRow("UnitSpID").ToString, BranchID, 0, PriceSalesman)
                                    Dim MyNewRow As DataRow = TbD.NewRow
                                    MyNewRow("ItemID") = MyRow("ItemSpID").ToString
                                    If MyRow("BatchNo").ToString = "" Then
                                        MyNewRow("CmbItemNameD") = MyRow("ItemNameSp").ToString
                                    Else
                                        MyNewRow("CmbItemNameD") = MyRow("ItemNameSp").ToString & " # " & MyRow("BatchNo").ToString
                                    End If
                                    MyNewRow("UnitID") = MyRow("UnitSpID").ToString
                                    MyNewRow("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                    MyNewRow("Quantity") = Val(QtyFree)
                                    MyNewRow("QuantityBouns") = 0
                                    MyNewRow("Price") = Round(Val(MyRow("Price").ToString), 4)
                                    MyNewRow("TotalDetails") = Round(Val(MyNewRow("Quantity")) * Val(MyNewRow("Price")), 4)
                                    MyNewRow("DiscountDetails") = Round(Val(MyNewRow("Quantity")) * Val(MyRow("DiscountDetails").ToString), 4)
                                    MyNewRow("TaxDetails") = Round(Val(MyNewRow("TotalDetails") - Val(MyNewRow("DiscountDetails"))) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                    MyNewRow("TaxPerItem") = Round(Val(MyRow("AmountVan").ToString), 4) * Val(ProTax) * Val(BranchProTax)
                                    MyNewRow("NetDetails") = Round(Val(MyNewRow("TotalDetails")) - Val(MyNewRow("DiscountDetails")) + Val(MyNewRow("TaxDetails")), 4)
                                    MyNewRow("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                    MyNewRow("CostPrice") = Round(Val(ClsItem.ItemCostPrice), 4)
                                    MyNewRow("OtherPrice") = Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                    MyNewRow("OfferItem") = MyRow("ItemID").ToString
                                    MyNewRow("ProductItem") = 0
                                    MyNewRow("SerialNo") = ""
                                    MyNewRow("NotesItem") = ""
                                    MyNewRow("BatchNo") = MyRow("BatchNo").ToString
                                    MyNewRow("ItemSpID") = BatchNo
                                    MyNewRow("UnitSpID") = 0
                                    MyNewRow("QuantityS") = Val(MyRow("QuantityBouns").ToString)
                                    MyNewRow("PriceS") = 0
                                    ' Lines set up through the dialog carry the offer's InvoiceID
                                    ' in SNo and St "2", while the single-offer paths use 0 and
                                    ' "0".
                                    MyNewRow("SNo") = MyRow("InvoiceID").ToString
                                    MyNewRow("St") = "2"
                                    MyNewRow("SGroNo") = "FR" & Indexx
                                    MyNewRow("TaxCode") = ClsItem.ItemTaxCode
                                    MyNewRow("AmountVan") = Round(Val(MyRow("AmountVan").ToString), 2)
                                    MyNewRow("ItemTaxCode") = MyRow("ItemTaxCode").ToString
                                    TbD.Rows.Add(MyNewRow)
                                    DGVINVOICE.DataSource = TbD
                                    ' The paid line gets the same group tag, SNo and St as the
                                    ' free line, plus the offer's purchase Quantity in QuantityS.
                                    DGVINVOICE.Rows(Indexx).Cells("SGroNo").Value = "FR" & Indexx
                                    DGVINVOICE.Rows(Indexx).Cells("SNo").Value = MyRow("InvoiceID").ToString
                                    DGVINVOICE.Rows(Indexx).Cells("St").Value = 2
                                    DGVINVOICE.Rows(Indexx).Cells("QuantityS").Value = Val(MyRow("Quantity").ToString)
                                End If
                            End If
                            ' Only the first row matching the chosen offer is applied.
                            Exit For
                        Next
                    End If
                End If
            End If
            ''---------------------------------------------

        Catch ex As Exception
            ' Any exception ends the method with its message, and grid rows already added or
            ' changed stay as they are.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End Try

    End Sub

End Class
