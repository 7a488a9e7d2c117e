' Drives the cashier sales invoice form in four areas: line discounts, free-item offers, form
' setup and closing, and display of saved invoices. Line discounts are checked against a
' percentage cap taken from the customer field or the user's invoice setting. GetOfferFree reads
' the offers valid now for the sold item and either adds a free line to the detail table TbD or
' updates an existing one. It then tags the paid line with an "FR" group number, so the paid line
' must already be in the grid DGVINVOICE, which is bound to TbD. Load reads company, branch and
' SettingSystem values into form-level fields such as PriceSalesman, BranchProTax and Price3D, and
' the later pricing code uses them. Shown loads PermissionString before NEWRECORD, and closing,
' DeletePermission and LoadDispayInvoices use it or lock saving.
Imports Classes
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports EInvoicing.Classes
Imports BasicData
Imports PointOfSales.Classes
Imports System.Linq
Imports System.Media
Imports PointOfSales.Payments

Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Caps the typed item discount at a percentage of the line value. Example: qty 3, price 20 and
    ''' percent 10 give a cap of 3 × 20 × 10 × 0.01 = 6, so a typed discount of 8 shows the message
    ''' and is reset to 6. Any exception is swallowed without a message.
    ''' </summary>
    Sub PriceCustomerAndUser()

        Try

            ' Runs first so that a "%" entry is already turned into an amount before it is
            ' compared with the cap.
            ShowAmountPercent(TxtDiscountItems.Text)

            Dim PERSENT As String = ""

            ' A blank, zero or non-numeric customer percentage falls back to the user's invoice
            ' percentage.
            If Val(TxtPerCu.Text) <> 0 Then

                PERSENT = TxtPerCu.Text

            Else

                PERSENT = Val(GETPERCENTINVOICEUSER())

            End If


            ' The cap is kept as text rounded to 4 decimals, and both sides are re-read with Val
            ' for the comparison.
            Dim NDis As String = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(PERSENT) * 0.01, 4)


            ' Only a discount above the cap is corrected; an equal or lower discount is left as
            ' typed.
            If Val(TxtDiscountItems.Text) > Val(NDis) Then
                MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & " = " & NDis & "", Clsmain.GetMsg("HeaderRepN"))
                TxtDiscountItems.Text = Val(NDis)
                TxtDiscountItems.Focus()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns a percentage discount into an amount of the line total price × qty. Example: price
    ''' 12.5, qty 4 and S = "10 %" give MM = 50 and a discount of 5. Without "%", the textbox's own
    ''' value (not S) is rounded to 4 decimals. Exceptions are swallowed.
    ''' </summary>
    Sub ShowAmountPercent(S As String)

        Try

            Dim Dn As Boolean = S.Contains("%")

            ' MM holds the line total as text and is read back with Val below.
            Dim MM As String = Val(TxtPrice.Text) * Val(TxtQty.Text)


            If Dn = True Then

                Dim Str As String

                ' The "%" is removed and spaces trimmed, so "10%" and " 10 % " give the same rate.
                Str = S.Replace("%", "").Trim
                TxtDiscountItems.Text = Math.Round(Val(MM) * (Val(Str) * 0.01), 4)

            Else

                TxtDiscountItems.Text = Math.Round(Val(TxtDiscountItems.Text), 4)

            End If


        Catch ex As Exception

        End Try

    End Sub

    '-------------------GetOfferFree------------
    Public Sub GetOfferFree(ByVal ItemsID As String, ByVal UnitID As String, ByVal BatchNo As String)
        ' Any failure is caught at the end and shown as a message, while grid changes made before
        ' the failure are kept.
        Try

            ' Customers whose offer flag is "1" or "2" never get free items, and the method exits
            ' before any query.
            If CustOffer = "1" Or CustOffer = "2" Then Exit Sub
            Dim ItemName As String = ""
            ' Picks the Arabic or English name column of the free item, which the query returns
            ' under the alias ItemNameSp.
            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemNameSp"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameSpEng"
            End If
            Dim ItemSesrch As String = ""
            Dim SumQtyItem As String = ""
            Dim SumQtyFree As String = ""
            Dim QtyFree As String = ""
            Dim Indexx As Integer
            Dim IndexxDelete As Integer
            ' An OfferItems setting of "0" turns all free offers off.
            If OfferItems = "0" Then
                Exit Sub
            End If
            ' Row1 is not read anywhere in this method.
            Dim Row1 As Short = 0
            Dim TbOfferItems As New DataTable
            Dim BatchWhere As String = ""

            ' Offers are rows of FrmValue 21 for this branch and financial year, with the sold
            ' item and unit and PayType 1, whose start (DateGr + TimeIN) to end (DateEnd +
            ' TimeDelivery) window contains the current time. The window test compares text, so it
            ' relies on the stored values having the same "yyyy/MM/dd HH:mm" layout.
            Ad = New SqlDataAdapter("Select InvoiceID,ItemID,ItemName,UnitID,ItemSpID," & ItemName & " as ItemNameSp,UnitSpID,Quantity,QuantityBouns,Price,DiscountDetails,NetDetails,AmountVan,BatchNo,TaxCode,ItemTaxCode,PayType,Note from ViewAllInvoice_InvoiceDetails where BranchID=" & _
                      BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & _
                                    Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery" & _
                      " and PayType=1", SqlConstring)
            ' A Nothing item id is sent as an empty string, so the parameter always carries a
            ' value.
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemsID, ""))
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", UnitID)

            cmd = New SqlCommandBuilder(Ad)
            ' The table is cleared before Fill, so only this query's rows are present.
            TbOfferItems.Clear() : Ad.Fill(TbOfferItems)

            '-----------------------------------------
            If TbOfferItems.Rows.Count > 0 Then
                ' One valid offer is applied directly. With several, the ones the sold quantity
                ' can't reach are dropped and the cashier picks one of the rest.
                If TbOfferItems.Rows.Count = 1 Then
                    ItemSesrch = "ItemSpID='" & _
                           TbOfferItems.Rows(0)("ItemSpID").ToString() & "'"
                    Dim I As DataRow() = TbOfferItems.Select(ItemSesrch)
                    For Each MyRow As DataRow In I
                        ' Same-item offer: the free goods are the sold item itself, in the same
                        ' unit and batch. The Else branch below handles offers whose free goods
                        ' are another item.
                        If MyRow("ItemID").ToString = MyRow("ItemSpID").ToString And MyRow("UnitID").ToString = MyRow("UnitSpID").ToString And MyRow("BatchNo").ToString = BatchNo Then
                            ' An offer whose bonus exceeds its required quantity is ignored.
                            If Val(MyRow("QuantityBouns").ToString) <= Val(MyRow("Quantity").ToString) Then
                                '-------------------------------
                                SumQtyFree = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)), 2)
                                ' Free quantity = whole sets of (Quantity + QuantityBouns) in the
                                ' sold total × bonus. Example: buy 3 get 1 with 9 sold gives 9 \ 4
                                ' = 2 sets, so QtyFree = 2 and SumQtyItem = 7 paid units. CLng
                                ' rounds each side to a whole number before the integer division,
                                ' and a zero divisor throws into the Catch.
                                QtyFree = CDbl(Math.Round(CDec(CLng(Val(SumQtyFree)) \ CLng(Val(MyRow("Quantity").ToString) + Val(MyRow("QuantityBouns").ToString))), 0)) * Val(MyRow("QuantityBouns").ToString())
                                SumQtyItem = Math.Round(Val(SumQtyFree) - Val(QtyFree), 2)
                                ' Indexx is the grid row of the paid line, and the new free line's
                                ' "FR" group tag is built from it.
                                Indexx = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)
                                '------------------------------------'
                                If IsValisOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, CmbItemNo.Text, BatchNo) = "" Then
                                    ' A zero QtyFree means the sold quantity doesn't yet fill one
                                    ' set, and nothing is added.
                                    If QtyFree <> 0 Then
                                        ' Loads the cost price, salesman price and tax code into
                                        ' ClsItem for the free line.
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
                                        MyNewRow("Price") = Math.Round(Val(MyRow("Price").ToString), 4)
                                        ' Line amounts chain: total = qty × price, discount = qty
                                        ' × the offer's per-unit discount, tax = (total −
                                        ' discount) × AmountVan% × ProTax × BranchProTax, net =
                                        ' total − discount + tax. Example: qty 2, price 5, unit
                                        ' discount 1 and AmountVan 15 give total 10, discount 2,
                                        ' tax 1.2 and net 9.2.
                                        MyNewRow("TotalDetails") = Math.Round(Val(MyNewRow("Quantity")) * Val(MyNewRow("Price")), 4)
                                        MyNewRow("DiscountDetails") = Math.Round(Val(MyNewRow("Quantity")) * Val(MyRow("DiscountDetails").ToString), 4)
                                        ' Either tax flag at 0 makes the tax 0, so a non-taxable
                                        ' customer or branch gets no tax on free lines.
                                        MyNewRow("TaxDetails") = Math.Round(Val(MyNewRow("TotalDetails") - Val(MyNewRow("DiscountDetails"))) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                        MyNewRow("TaxPerItem") = Math.Round(Val(MyRow("AmountVan").ToString), 4) * Val(ProTax) * Val(BranchProTax)
                                        MyNewRow("NetDetails") = Math.Round(Val(MyNewRow("TotalDetails")) - Val(MyNewRow("DiscountDetails")) + Val(MyNewRow("TaxDetails")), 4)
                                        MyNewRow("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                        MyNewRow("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                        MyNewRow("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                        ' OfferItem names the item that triggered the offer.
                                        ' ItemSpID receives the BatchNo argument, and QuantityS
                                        ' receives the bonus per set.
                                        MyNewRow("OfferItem") = MyNewRow("ItemID")
                                        MyNewRow("ProductItem") = 0
                                        MyNewRow("SerialNo") = ""
                                        MyNewRow("NotesItem") = ""
                                        MyNewRow("BatchNo") = CmbBatchNo.SelectedValue
                                        MyNewRow("ItemSpID") = BatchNo
                                        MyNewRow("UnitSpID") = 0
                                        MyNewRow("SNo") = 0
                                        MyNewRow("QuantityS") = Val(MyRow("QuantityBouns").ToString)
                                        MyNewRow("PriceS") = 0
                                        MyNewRow("St") = "0"
                                        ' "FR" & Indexx ties this free line to the paid line at
                                        ' grid row Indexx.
                                        MyNewRow("SGroNo") = "FR" & Indexx
                                        MyNewRow("TaxCode") = ClsItem.ItemTaxCode
                                        MyNewRow("AmountVan") = Math.Round(Val(MyRow("AmountVan").ToString), 2)
                                        MyNewRow("ItemTaxCode") = MyRow("ItemTaxCode").ToString
                                        TbD.Rows.Add(MyNewRow)
                                        ' Re-binding the grid to TbD shows the new row before the
                                        ' paid line's cells are edited by index.
                                        DGVINVOICE.DataSource = TbD
                                        '------------------------------------------------------
                                        If SumQtyItem <> 0 Then
                                            DGVINVOICE.Rows(Indexx).Cells("Quantity").Value = Val(SumQtyItem)
                                            DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(Indexx).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(Indexx).Cells("Price").Value), 4)
                                            DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value = Math.Round(Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value) * Val(SumQtyItem) / Val(SumQtyFree), 4)
                                            DGVINVOICE.Rows(Indexx).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value)) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                            DGVINVOICE.Rows(Indexx).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(Indexx).Cells("TaxDetails").Value), 4)
                                            DGVINVOICE.Rows(Indexx).Cells("SGroNo").Value = "FR" & Indexx
                                            DGVINVOICE.Rows(Indexx).Cells("St").Value = 0

                                            ' The paid line's QuantityS holds the quantity one set
                                            ' requires, matching the bonus held on the free line.
                                            DGVINVOICE.Rows(Indexx).Cells("QuantityS").Value = Val(MyRow("Quantity").ToString)
                                        End If
                                        '------------------------------------------
                                    End If
                                Else

                                    '------------------------------------
                                    If SumQtyItem <> 0 Then
                                        DGVINVOICE.Rows(Indexx).Cells("Quantity").Value = Val(SumQtyItem)
                                        DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(Indexx).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(Indexx).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value = Math.Round(Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value) * Val(SumQtyItem) / Val(SumQtyFree), 4)
                                        DGVINVOICE.Rows(Indexx).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value)) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                        DGVINVOICE.Rows(Indexx).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(Indexx).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Indexx).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(Indexx).Cells("TaxDetails").Value), 4)
                                    End If
                                    '----------------------------------'

                                    IndexxDelete = IsValisOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, CmbItemNo.Text, BatchNo)
                                    ' IndexxDelete is the existing free line's row. A nonzero
                                    ' QtyFree resets its quantity and price from the offer and
                                    ' recomputes its amounts in the same chain as a new line.
                                    If QtyFree <> 0 Then
                                        DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value = Val(QtyFree)

                                        DGVINVOICE.Rows(IndexxDelete).Cells("Price").Value = Math.Round(Val(MyRow("Price").ToString), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(IndexxDelete).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value) * Val(MyRow("DiscountDetails").ToString), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value)) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexxDelete).Cells("TaxDetails").Value), 4)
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
                                    ' Entry fields are cleared after an existing offer line is
                                    ' updated or removed.
                                    ClearText()
                                End If

                            End If
                        Else
                            ' Other-item offer: the free goods are the offer's ItemSpID and
                            ' UnitSpID, and the paid line's quantity is not reduced.
                            Dim QtyIsOffer As String = 0
                            If Val(MyRow("QuantityBouns").ToString) <= Val(MyRow("Quantity").ToString) Then
                                ' The divisor here is Quantity alone, because the free units come
                                ' from another item. Example: buy 5 get 2 with 12 sold gives 12 \
                                ' 5 = 2 sets, so 4 free.
                                QtyFree = CDbl(Math.Round(CDec(CLng(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))) \ CLng(MyRow("Quantity").ToString)), 0)) * Val(MyRow("QuantityBouns").ToString())
                                ' The existing free line is looked up by the offer's free item,
                                ' unit and batch, not by the sold item.
                                Indexx = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)
                                '-------------ISSaleOfferFree-----------------'
                                If IsValisOfferFree(MyRow("ItemSpID").ToString, MyRow("UnitSpID").ToString, CmbWarehoseName.SelectedValue, MyRow("BatchNo").ToString, CmbItemNo.Text, BatchNo) = "" Then
                                    '--------------------------------
                                    If QtyFree <> 0 Then
                                        ' Prices and tax code are loaded for the free item rather
                                        ' than the sold one.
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
                                        MyNewRow("Price") = Math.Round(Val(MyRow("Price").ToString), 4)
                                        MyNewRow("TotalDetails") = Math.Round(Val(MyNewRow("Quantity")) * Val(MyNewRow("Price")), 4)
                                        MyNewRow("DiscountDetails") = Math.Round(Val(MyNewRow("Quantity")) * Val(MyRow("DiscountDetails").ToString), 4)
                                        MyNewRow("TaxDetails") = Math.Round(Val(MyNewRow("TotalDetails") - Val(MyNewRow("DiscountDetails"))) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                        MyNewRow("TaxPerItem") = Math.Round(Val(MyRow("AmountVan").ToString), 4) * Val(ProTax) * Val(BranchProTax)
                                        MyNewRow("NetDetails") = Math.Round(Val(MyNewRow("TotalDetails")) - Val(MyNewRow("DiscountDetails")) + Val(MyNewRow("TaxDetails")), 4)
                                        MyNewRow("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                        MyNewRow("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                        MyNewRow("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                        ' OfferItem records the sold item that earned this free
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
                                        MyNewRow("AmountVan") = Math.Round(Val(MyRow("AmountVan").ToString), 2)
                                        MyNewRow("ItemTaxCode") = MyRow("ItemTaxCode").ToString
                                        TbD.Rows.Add(MyNewRow)
                                        DGVINVOICE.DataSource = TbD

                                        ' The paid line gets the same "FR" group and the quantity
                                        ' one set requires, with St 0 as on its free line.
                                        DGVINVOICE.Rows(Indexx).Cells("SGroNo").Value = "FR" & Indexx
                                        DGVINVOICE.Rows(Indexx).Cells("St").Value = 0

                                        DGVINVOICE.Rows(Indexx).Cells("QuantityS").Value = Val(MyRow("Quantity").ToString)
                                    End If
                                    '-------------------------------
                                Else
                                    ' The free line found for this offer is recalculated with the
                                    ' new QtyFree, or removed when QtyFree is 0.
                                    IndexxDelete = IsValisOfferFree(MyRow("ItemSpID").ToString, MyRow("UnitSpID").ToString, CmbWarehoseName.SelectedValue, MyRow("BatchNo").ToString, CmbItemNo.Text, BatchNo)
                                    If QtyFree <> 0 Then
                                        DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value = Val(QtyFree)

                                        DGVINVOICE.Rows(IndexxDelete).Cells("Price").Value = Math.Round(Val(MyRow("Price").ToString), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(IndexxDelete).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("Quantity").Value) * Val(MyRow("DiscountDetails").ToString), 4)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value)) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexxDelete).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexxDelete).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexxDelete).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexxDelete).Cells("TaxDetails").Value), 4)
                                    Else
                                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                                        CType(DGVINVOICE.Rows(IndexxDelete).DataBoundItem, DataRowView).Delete()
                                        DGVINVOICE.Rows(Indexx).Cells("SGroNo").Value = ""
                                        DGVINVOICE.Rows(Indexx).Cells("St").Value = 0

                                        DGVINVOICE.Rows(Indexx).Cells("QuantityS").Value = 0
                                    End If
                                    ClearText()
                                End If

                                '---------------------------------------------------
                            End If
                        End If
                        ' Only the first matching offer row is applied.
                        Exit For
                    Next
                Else

                    ' Several offers: the sold total is computed once and used to drop offers it
                    ' can't reach.
                    SumQtyFree = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)), 2)
                    For k As Integer = 0 To TbOfferItems.Rows.Count - 1
                        ' Delete only marks rows until AcceptChanges, so the row count and indexes
                        ' stay fixed while the loop runs.
                        If TbOfferItems.Rows(k).Item("Quantity") > SumQtyFree Then
                            TbOfferItems.Rows(k).BeginEdit()
                            TbOfferItems.Rows(k).Delete()
                        End If
                    Next
                    TbOfferItems.AcceptChanges()
                    ' When every offer was dropped, nothing is shown or added.
                    If TbOfferItems.Rows.Count >= 1 Then

                        Dim FrmShfrmShowOffersItems As New FrmShowOffersItems
                        FrmShfrmShowOffersItems.TbOfferItems = TbOfferItems
                        ' The modal list returns the chosen offer through IndexItemID and
                        ' IndexUnitID. An empty IndexItemID means none was chosen, and the method
                        ' exits.
                        FrmShfrmShowOffersItems.ShowDialog()
                        ' The chosen offer is located by free item, free unit and the current
                        ' batch.
                        ItemSesrch = "ItemSpID='" & _
                              FrmShfrmShowOffersItems.IndexItemID & "' and UnitSpID=" & FrmShfrmShowOffersItems.IndexUnitID & " and BatchNo='" & BatchNo & "'"
                        FrmShfrmShowOffersItems.Dispose()
                        If FrmShfrmShowOffersItems.IndexItemID = "" Then Exit Sub
                        Dim I As DataRow() = TbOfferItems.Select(ItemSesrch)
                        For Each MyRow As DataRow In I

                            If Val(MyRow("QuantityBouns").ToString) <= Val(MyRow("Quantity").ToString) Then
                                ' Same per-set count as the other-item branch: the sold total \
                                ' Quantity × QuantityBouns.
                                QtyFree = CDbl(Math.Round(CDec(CLng(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))) \ CLng(MyRow("Quantity").ToString)), 0)) * Val(MyRow("QuantityBouns").ToString())
                                Indexx = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)
                                ' This path only adds a free line and doesn't look for an existing
                                ' free line first.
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
                                    MyNewRow("Price") = Math.Round(Val(MyRow("Price").ToString), 4)
                                    MyNewRow("TotalDetails") = Math.Round(Val(MyNewRow("Quantity")) * Val(MyNewRow("Price")), 4)
                                    MyNewRow("DiscountDetails") = Math.Round(Val(MyNewRow("Quantity")) * Val(MyRow("DiscountDetails").ToString), 4)
                                    MyNewRow("TaxDetails") = Math.Round(Val(MyNewRow("TotalDetails") - Val(MyNewRow("DiscountDetails"))) * Val(MyRow("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                                    MyNewRow("TaxPerItem") = Math.Round(Val(MyRow("AmountVan").ToString), 4) * Val(ProTax) * Val(BranchProTax)
                                    MyNewRow("NetDetails") = Math.Round(Val(MyNewRow("TotalDetails")) - Val(MyNewRow("DiscountDetails")) + Val(MyNewRow("TaxDetails")), 4)
                                    MyNewRow("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                    MyNewRow("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                    MyNewRow("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                    MyNewRow("OfferItem") = MyRow("ItemID").ToString
                                    MyNewRow("ProductItem") = 0
                                    MyNewRow("SerialNo") = ""
                                    MyNewRow("NotesItem") = ""
                                    MyNewRow("BatchNo") = MyRow("BatchNo").ToString
                                    MyNewRow("ItemSpID") = BatchNo
                                    MyNewRow("UnitSpID") = 0
                                    MyNewRow("QuantityS") = Val(MyRow("QuantityBouns").ToString)
                                    MyNewRow("PriceS") = 0
                                    ' Here SNo carries the offer's InvoiceID and St is "2" on both
                                    ' the free line and the paid line, while the single-offer
                                    ' paths use 0.
                                    MyNewRow("SNo") = MyRow("InvoiceID").ToString
                                    MyNewRow("St") = "2"
                                    MyNewRow("SGroNo") = "FR" & Indexx
                                    MyNewRow("TaxCode") = ClsItem.ItemTaxCode
                                    MyNewRow("AmountVan") = Math.Round(Val(MyRow("AmountVan").ToString), 2)
                                    MyNewRow("ItemTaxCode") = MyRow("ItemTaxCode").ToString
                                    TbD.Rows.Add(MyNewRow)
                                    DGVINVOICE.DataSource = TbD
                                    DGVINVOICE.Rows(Indexx).Cells("SGroNo").Value = "FR" & Indexx
                                    DGVINVOICE.Rows(Indexx).Cells("SNo").Value = MyRow("InvoiceID").ToString
                                    DGVINVOICE.Rows(Indexx).Cells("St").Value = 2
                                    DGVINVOICE.Rows(Indexx).Cells("QuantityS").Value = Val(MyRow("Quantity").ToString)
                                End If
                            End If
                            ' Only the first row matching the choice is used.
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

    ''' <summary>
    ''' Prepares the form from company, branch and system settings before it is shown.
    ''' </summary>
    Private Sub FrmSalesInvoicesCashier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        ClsCom.GetCompanyInfo(BranchID)
        ' The UI language selects the Arabic or English columns for the combo boxes and the
        ' printed company header. Any other language leaves them unfilled.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOXIN10("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "2", CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatArb", "TypeInvoiceCode", CmbTypeInvoiceVat)
            ' NameComPrint joins company name, branch name, address, VAT number and commercial
            ' registration number on separate lines for printing.
            NameComPrint = ClsCom.CompNameArb + vbNewLine + (ClsCom.ComBranchNameArb) + vbNewLine + (ClsCom.ComBranchAddress) + vbNewLine + "رقم السجل الضريبي : " + ClsCom.CompVatNo + vbNewLine + "رقم السجل التجاري : " & ClsCom.CompCRNNo
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOXIN10("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "2", CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatEng", "TypeInvoiceCode", CmbTypeInvoiceVat)
            NameComPrint = ClsCom.CompNameEng + vbNewLine + ClsCom.ComBranchNameEng + vbNewLine + ClsCom.ComBranchAddress + vbNewLine + "VAT No : " + ClsCom.CompVatNo + vbNewLine + "CRN No : " & ClsCom.CompCRNNo
        End If
        ' A branch marked not taxable turns the line tax off, as the customer's tax flag does.
        If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then BranchProTax = 0 Else BranchProTax = 1
        ' Only the first SettingSystem row is read. If the table is empty, the fields keep the
        ' values they had before.
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Using cm As New SqlCommand("SELECT * FROM SettingSystem", Con)
                Using dr As SqlDataReader = cm.ExecuteReader()
                    If dr.Read Then
                        Price3 = dr("PriceDeci").ToString
                        ' Price3D is the length of the PriceDeci text minus 2. Example: "0.000"
                        ' has length 5, so Price3D is 3 and the grid formats use "N3".
                        Price3D = Val(Len(Price3)) - 2
                        CalnderID = Val(dr("TypeCalendarNo").ToString)
                        PriceSalesman = dr("SalesmanPrice").ToString
                        BarCodeAdd = dr("BarcodeInvoice").ToString
                        PrintInvoice = dr("ChSelectPrint").ToString
                        PrintBala = dr("ShowBalanceCustomer").ToString
                        ShowPa = dr("ShowPaymentPos").ToString
                        SelectMobile = dr("MobieCustCahsier").ToString
                        SelectCostCenterID = dr("ChCostCenter").ToString
                        MinInvoiceDiscount = Val(dr("MinAmount").ToString)
                        PointInvoiceDiscount = Val(dr("DisPoint").ToString)
                        ZacatApprovedInvoice = dr("ZacatApproved").ToString
                        ZacatApprovedTypeInvoice = Val(dr("ZacatTypeApproved").ToString)
                    End If
                End Using
            End Using
        End Using
        ' Price, discount, tax and net columns all show the number of decimals set by Price3D.
        DGVINVOICE.Columns("Price").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("DiscountDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("TaxDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D
        Clsmain.SetAutoComplete(Nothing, CmbItemName, BranchID)
        Dim Ds3 As New DataSet
        ' Only salesmen of this branch with HisWarhouse = 0 and customers with FrmValueCust = 0
        ' are listed. Both combos then start at value 0.
        Clsmain.filldataset(CmbNameSalesman, Ds3, "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where  BranchID=" & BranchID & " and HisWarhouse=0", "2")
        CmbNameSalesman.SelectedValue = 0
        Dim DsCust As New DataSet
        Clsmain.filldataset(CmbNameCustomers, DsCust, "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where  BranchID=" & BranchID & " and FrmValueCust=0", "4")
        CmbNameCustomers.SelectedValue = 0
        GetScaleSetting()
        TsUserName.Text = Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserLoginID)
        ' The third VAT category is preselected only when the list has more than two entries.
        If CmbCategoryVat.Items.Count > 2 Then CmbCategoryVat.SelectedIndex = 2
    End Sub

    Private Sub FrmSalesInvoicesCashier_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The permission string must be loaded before any HasPermission call of this form.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        ' Price type is set before NEWRECORD starts the first empty invoice.
        PriceType()
        NEWRECORD()
        ' Users of TypeUser 0 may change the fund and the salesman. For other users these combos
        ' keep their design-time state.
        If Clsmain.GetEnter4("UsersData", "TypeUser", "UserID", UserLoginID) = 0 Then
            CmbFund.Enabled = True
            CmbNameSalesman.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close attempt, and swallows any exception.
    ''' </summary>
    Private Sub FrmSalesInvoicesCashier_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Sent before the unsaved-lines check, so it runs even when closing is then cancelled.
            DisplayLEDCustomerWelcome("N", "0")
            ' An invoice with unsaved lines closes only after a confirmation (permission 633) or
            ' the authorization of FrmDeleteItemCashier.
            If BtnSave.Enabled = True AndAlso DGVINVOICE.Rows.Count > 0 Then
                If ClsPer.HasPermission(PermissionString, 633) = True Then
                    If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> DialogResult.Yes Then
                        e.Cancel = True
                        CmbItemNo.Focus()
                    End If
                Else
                    ' DeleteDone is cleared first, so closing goes ahead only if it is non-empty
                    ' after the authorization dialog.
                    DeleteDone = ""
                    Dim FRD As New FrmDeleteItemCashier
                    FRD.ShowDialog()
                    If DeleteDone = "" Then e.Cancel = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Save depends on permission 589 and delete needs only grid lines. With no lines, both buttons
    ''' are off.
    ''' </summary>
    Public Sub DeletePermission()
        If DGVINVOICE.Rows.Count > 0 Then
            BtnSave.Enabled = ClsPer.HasPermission(PermissionString, 589)
            BtnDelete.Enabled = True
            PictureBox3.Visible = False
        Else
            BtnSave.Enabled = False
            BtnDelete.Enabled = False
        End If
        ' Outside demo mode more than 100 cashier invoices in the branch close saving.
        If Demo <> "1" Then
            ' The count covers cashier invoices (FrmValue 9) of the branch across all financial
            ' years.
            If Val(MaxAccount("Select Count(*) from AllInvoices where FrmValue =9 and BranchID=" & BranchID & "")) > 100 Then FYear = True
        End If
        ' This method only sets FYear to True, never back, and once True it keeps Save disabled.
        If FYear = True Then BtnSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Puts the name of the user UserIDR in the window title, and ignores lookup failures.
    ''' </summary>
    Public Sub PostGaid(UserIDR As String)
        Try
            Me.Text = Clsmain.GetMsg("SalesInvoicePOS") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub NewInvoice()
        ' Opens a separate invoice window beside this one.
        Dim frm As New FrmSalesInvoicesCashier
        ' Sharing this form's MDI parent keeps the new invoice inside the same main window.
        frm.MdiParent = Me.MdiParent
        frm.Show()
        CmbItemNo.Focus()
    End Sub

    ''' <summary>
    ''' The drawer report is printed only when the "printcashier" registry value names a printer.
    ''' </summary>
    Public Function OpenCashDrower()
        ' Any report or printer error is ignored, and focus still returns to the item field.
        Try
            If Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier") <> "" Then
                ' The report file is read from the application's startup folder.
                Report.Load(Application.StartupPath & "\OpenCashDrower.rpt")
                Report.PrintOptions.NoPrinter = False
                Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier")
                ' Prints one collated copy, and the start and end pages of 0 print all pages.
                Report.PrintToPrinter(1, True, 0, 0)
            End If
        Catch ex As Exception
        End Try
        CmbItemNo.Focus()
    End Function

    ''' <summary>
    ''' Shows the invoice just saved (number, net, paid, remaining, quantity) in the status bar.
    ''' </summary>
    Sub SaveShowInvoiceOldData(InvoiceNo As String, Net As String, Pay As Object, Remain As Object, Qty As String)
        TsInOld.Text = InvoiceNo
        ' Amounts pass through GetDisNo for display. Pay and Remain are read as text and then Val,
        ' so non-numeric values show as 0.
        TsNetOld.Text = GetDisNo(Net)
        TsPayOld.Text = GetDisNo(Val(Pay.ToString))
        TsRemOld.Text = GetDisNo(Val(Remain.ToString))
        TSQtyOld.Text = Qty
    End Sub

    ''' <summary>
    ''' Shows the cashier invoice whose number is typed in TxtSeachInNo, read only.
    ''' </summary>
    Sub LoadDispayInvoices()
        ' Any error is swallowed and the form stays as it was.
        Try
            Using CN As New SqlConnection(SqlConstring)
                CN.Open()
                ' The lookup is limited to cashier invoices (FrmValue 9) of the current branch and
                ' financial year, and the typed number is trimmed.
                Dim CM As New SqlCommand("Select * from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=9 and InvoiceID=@InvoiceID", CN)
                CM.Parameters.AddWithValue("@BranchID", BranchID)
                CM.Parameters.AddWithValue("@FinancialID", FinancialID)
                CM.Parameters.AddWithValue("@InvoiceID", TxtSeachInNo.Text.Trim)
                Using dr As SqlDataReader = CM.ExecuteReader
                    ' An unknown number leaves the form unchanged, and the Using blocks still
                    ' close the reader and the connection.
                    If Not dr.Read Then Exit Sub
                    TxtID.Text = dr("InvoiceCode").ToString
                    TxtInvoiceNo.Text = dr("InvoiceID").ToString
                    DTInvoice.Text = dr("DateGr").ToString
                    TxtTime.Text = dr("TimeIN").ToString
                    ' The stored PayType is used directly as the index of the invoice-type combo.
                    CmbTypeInvoice.SelectedIndex = Val(dr("PayType").ToString)
                    CmbNameCustomers.SelectedValue = dr("PrCuID").ToString
                End Using
            End Using
            ' The grid is filled and totalled after the reader closes. Save and delete are then
            ' disabled, so the loaded invoice is for viewing only.
            FillGridAdju()
            SUMTotal()
            BtnSave.Enabled = False
            BtnDelete.Enabled = False
        Catch ex As Exception
        End Try
    End Sub

End Class
