' Adds or updates a free-offer line on the point-of-sale invoice when an item with an active offer
' is sold. GetOfferFree reads the offers valid now for the item and unit from
' ViewAllInvoice_InvoiceDetails, then takes one of three paths: one offer whose free item is the
' sold item, one offer with a different free item, or several offers from which the user picks one
' in FrmShowOffersItems. Each path works out the free quantity from the form's running total, then
' adds a row to TbD (bound to DGVINVOICE) or edits the existing free row. The paid and free rows
' are tagged with a shared SGroNo of "FR" plus the paid row's grid index, so the IsValis and
' IsValisOfferFree indices must match the grid's current row order.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Drawing.Text
Imports EInvoiceZatca.EncodingGS1
Imports BasicData
Imports EInvoiceZatca
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports ECRLIB
Imports SpanapiWrapper
Imports BasicData.ClsMeasure
Imports Classes
Imports MyReport = Accounting.ClsReports
Imports PointOfSales.ClsSalesInvoice
Imports Inventory_Stocks
Imports BasicData.ClsSalesInvoice

Partial Public Class FrmSalesInvoicesLocalPos
    Inherits Form


#Region "OfferFree"
    Sub GetOfferFree(ByVal ItemsID As String, ByVal UnitID As String, ByVal BatchNo As String)
        ' Every error is shown. Changes already made to TbD or the grid before a failure stay
        ' in place.
        Try

            ' Picks which free-item name column the query returns as ItemNameSp, based on the UI
            ' culture.
            Dim Language As String = ""
            If currentLanguage = "ar-Sa" Then
                Language = "ItemNameSp"
            ElseIf currentLanguage = "en-Us" Then
                Language = "ItemNameSpEng"
            End If
            Dim Str As String = ""
            Dim QtySelc As String = ""
            Dim FreeQty As String = ""
            Dim QtyTotal As String = ""
            Dim IndexSearch As Integer = 0
            Dim IndexOfferFree As Integer = 0
            ' An OfferItems value of "0" turns the whole offer lookup off before any query runs.
            If OfferItems = "0" Then
                Exit Sub
            End If
            Dim ItemSpID As String = ""
            Dim AmountVan As Int16 = 0
            Dim tbOffers As New DataTable
            ' Only offers whose window holds the current minute are returned. The check compares
            ' text, so stored DateGr/TimeIN and DateEnd/TimeDelivery values must use the same
            ' yyyy/MM/dd HH:mm layout for the ordering to hold. Item and unit are parameters,
            ' while branch and financial IDs are concatenated into the text.
            Ad = New SqlDataAdapter("Select InvoiceID,ItemID,ItemName,UnitID,ItemSpID," + Language + " as ItemNameSp,UnitSpID,Quantity,QuantityBouns,Price,DiscountDetails,NetDetails,AmountVan,BatchNo,TaxCode,ItemTaxCode,PayType,Note from ViewAllInvoice_InvoiceDetails where BranchID=" + BranchID + " and FinancialID=" + FinancialID + " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" + Format(Now, "yyyy/MM/dd HH:mm") + "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=1", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemsID, ""))
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", If(UnitID, ""))
            cmd = New SqlCommandBuilder(Ad)
            tbOffers.Clear()
            Ad.Fill(tbOffers)
            If tbOffers.Rows.Count > 0 Then

                ' A single offer skips the picker dialog. The Select on its own ItemSpID always
                ' returns at least that row, and Exit Sub at the end of the loop means only the
                ' first match is handled.
                If tbOffers.Rows.Count = 1 Then
                    Str = "ItemSpID='" + tbOffers.Rows(0)("ItemSpID").ToString + "'"
                    Dim FoundRows() As DataRow = tbOffers.Select(Str)
                    For Each Drow In FoundRows
                        ' This is the same-item offer: the free goods are the sold item and unit,
                        ' from the batch passed in. If any of the three tests fails, including
                        ' only the batch, the different-item branch below runs instead.
                        If Drow("ItemID").ToString = Drow("ItemSpID").ToString And Drow("UnitID").ToString = Drow("UnitSpID").ToString And Drow("BatchNo").ToString = BatchNo Then

                            ' Offers whose bonus is larger than the required quantity are ignored;
                            ' control falls through to Exit Sub with no grid change.
                            If Val(Drow("QuantityBouns").ToString) <= Val(Drow("Quantity").ToString) Then

                                ' Totals and row lookups use the item, unit and warehouse in the
                                ' form's combo boxes, not the ItemsID and UnitID arguments, so
                                ' those controls must still show the line being processed.
                                QtyTotal = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")), 2)
                                ' Free units come out of the same total, so a bundle is Quantity
                                ' plus bonus. For offer 10+2 and a total of 25: 25 \ 12 = 2
                                ' bundles, times 2 gives 4 free, leaving 21 paid. The \ operator
                                ' rounds both operands to whole numbers first. A zero bundle size
                                ' throws, and the Catch below reports it.
                                FreeQty = Math.Round(Val(QtyTotal) \ (Val(Drow("Quantity").ToString) + Val(Drow("QuantityBouns").ToString)), 0) * Val(Drow("QuantityBouns").ToString)
                                QtySelc = Math.Round(Val(QtyTotal) - Val(FreeQty), 2)
                                ' IndexSearch is the grid row of the paid line. It is used as a
                                ' row index and also becomes the number in the "FR" group tag.
                                IndexSearch = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")
                                ' An empty result means no free line exists yet for this pairing,
                                ' so one is created. Otherwise the existing one is updated in the
                                ' Else branch.
                                If IsValisOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "", CmbItemNo.Text, BatchNo) = "" Then
                                    If FreeQty <> 0 Then
                                        ' Must run before drNew is filled, since CostPrice,
                                        ' OtherPrice and TaxCode are read from ClsItem a few lines
                                        ' below.
                                        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, PriceSalesman)
                                        Dim drNew As DataRow
                                        drNew = TbD.NewRow()
                                        drNew("ItemID") = CmbItemNo.Text
                                        drNew("CmbItemNameD") = CmbItemName.Text
                                        drNew("UnitID") = CmbUnitName.SelectedValue
                                        drNew("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                        drNew("Quantity") = Val(FreeQty)
                                        drNew("QuantityBouns") = 0
                                        ' The free line is priced at the offer's price and
                                        ' discounted per unit by the offer's DiscountDetails. Its
                                        ' Net is therefore Total minus that discount plus tax, not
                                        ' necessarily zero.
                                        drNew("Price") = Math.Round(Val(Drow("Price").ToString), 4)
                                        drNew("TotalDetails") = Math.Round((Val(drNew("Quantity"))) * Val(drNew("Price")), 4)
                                        drNew("DiscountDetails") = Math.Round((Val(drNew("Quantity"))) * Val(Drow("DiscountDetails").ToString), 4)
                                        ' Tax is the rate in AmountVan taken as a percentage of
                                        ' (Total - Discount), then multiplied by BranchProTax. For
                                        ' example, 40 total, 4 discount and 15 give 36 × 0.15 =
                                        ' 5.4. A BranchProTax of 0 zeroes it.
                                        drNew("TaxDetails") = Math.Round((((Val(drNew("TotalDetails") - Val(drNew("DiscountDetails"))))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        drNew("TaxPerItem") = Math.Round((Val(Drow("AmountVan").ToString())), 4) * Val(BranchProTax)
                                        drNew("NetDetails") = Math.Round(Val(drNew("TotalDetails")) - Val(drNew("DiscountDetails")) + Val(drNew("TaxDetails")), 4)
                                        drNew("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                        drNew("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                        drNew("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                        drNew("OfferItem") = drNew("ItemID")
                                        drNew("ProductItem") = 0
                                        drNew("NotesItem") = ""
                                        ' In this path the free line's own BatchNo stays empty,
                                        ' and the sold line's batch is kept in ItemSpID.
                                        drNew("BatchNo") = ""
                                        drNew("ItemSpID") = BatchNo
                                        drNew("SNo") = 0
                                        drNew("QuantityS") = Val(Drow("QuantityBouns").ToString)
                                        drNew("PriceS") = 0
                                        drNew("St") = "0"
                                        ' "FR" plus the paid row's index ties the two rows
                                        ' together. A paid line at row 3 gives "FR3" on both rows.
                                        drNew("SGroNo") = "FR" & IndexSearch
                                        drNew("TaxCode") = ClsItem.ItemTaxCode
                                        drNew("AmountVan") = Math.Round(Val(Drow("AmountVan").ToString()), 2)
                                        TbD.Rows.Add(drNew)
                                        ' The grid is rebound before IndexSearch is used on it
                                        ' below, so the new row is already present when the paid
                                        ' row is edited.
                                        DGVINVOICE.DataSource = TbD

                                        If QtySelc <> 0 Then
                                            DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value = Val(QtySelc)

                                            DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexSearch).Cells("Price").Value), 4)
                                            ' The paid line's discount is scaled by paid/total, so
                                            ' a discount of 25 over 25 units becomes 21 once 4
                                            ' units turn free.
                                            DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value = Math.Round(((Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) * Val(QtySelc)) / Val(QtyTotal)), 4)
                                            DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                            DGVINVOICE.Rows(IndexSearch).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value), 4)
                                            DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = "FR" & IndexSearch
                                            DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                            DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = Val(Drow("Quantity").ToString)
                                        End If
                                    End If
                                Else


                                    ' The free line already exists. The paid line is shrunk to
                                    ' QtySelc, and the free line is then rewritten from the same
                                    ' offer. A non-zero QtySelc means QtyTotal is non-zero, so the
                                    ' division below is defined.
                                    If QtySelc <> 0 Then
                                        DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value = Val(QtySelc)

                                        DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexSearch).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) * Val(QtySelc)) / Val(QtyTotal), 4)
                                        DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexSearch).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value), 4)
                                    End If
                                    ' The lookup is repeated here to get the free line's grid row;
                                    ' its result is used as a row index.
                                    IndexOfferFree = IsValisOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "", CmbItemNo.Text, BatchNo)
                                    If FreeQty <> 0 Then
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value = Val(FreeQty)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value = Math.Round(Val(Drow("Price").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(Drow("DiscountDetails").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value), 4)
                                    Else
                                        ' The total has fallen below one bundle, so the free line
                                        ' is removed and the paid line's link fields are cleared.
                                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                                        CType(DGVINVOICE.Rows(IndexOfferFree).DataBoundItem, DataRowView).Delete()
                                        DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = ""
                                        DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                        DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = 0
                                    End If
                                    ' Input controls are cleared only on this update path; the add
                                    ' path above leaves them for the caller.
                                    ClearText()
                                End If
                            End If
                        Else
                            Dim Totalofferfree As String = 0
                            If Val(Drow("QuantityBouns").ToString) <= Val(Drow("Quantity").ToString) Then
                                ' When the free goods differ from the sold item, the whole total
                                ' counts toward bundles, so the divisor is Quantity alone: a total
                                ' of 25 with offer 10+2 gives 2 × 2 = 4 free units of the other
                                ' item. CLng throws on non-numeric text, and a zero Quantity
                                ' throws on division; both reach the Catch.
                                FreeQty = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")) \ CLng(Drow("Quantity").ToString), 0) * Val(Drow("QuantityBouns").ToString)
                                IndexSearch = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")
                                ' The existing free line is looked up by the free item's own item,
                                ' unit and batch, together with the sold item and batch.
                                If IsValisOfferFree(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, CmbWarehoseName.SelectedValue, Drow("BatchNo").ToString, CmbItemNo.Text, BatchNo) = "" Then
                                    If FreeQty <> 0 Then
                                        ' Cost, salesman price and tax code are loaded for the
                                        ' free item.
                                        ClsItem.GetItemsUintPrice(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, BranchID, 0, PriceSalesman)
                                        Dim drNew As DataRow
                                        drNew = TbD.NewRow()
                                        drNew("ItemID") = Drow("ItemSpID").ToString
                                        drNew("CmbItemNameD") = Drow("ItemNameSp").ToString
                                        drNew("UnitID") = Drow("UnitSpID").ToString
                                        drNew("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                        drNew("Quantity") = Val(FreeQty)
                                        drNew("QuantityBouns") = 0
                                        drNew("Price") = Math.Round(Val(Drow("Price").ToString), 4)
                                        drNew("TotalDetails") = Math.Round((Val(drNew("Quantity"))) * Val(drNew("Price")), 4)
                                        drNew("DiscountDetails") = Math.Round((Val(drNew("Quantity"))) * Val(Drow("DiscountDetails").ToString), 4)
                                        drNew("TaxDetails") = Math.Round((((Val(drNew("TotalDetails") - Val(drNew("DiscountDetails"))))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        drNew("TaxPerItem") = Math.Round((Val(Drow("AmountVan").ToString())), 4) * Val(BranchProTax)
                                        drNew("NetDetails") = Math.Round(Val(drNew("TotalDetails")) - Val(drNew("DiscountDetails")) + Val(drNew("TaxDetails")), 4)
                                        drNew("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                        drNew("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                        drNew("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                        drNew("OfferItem") = Drow("ItemID").ToString
                                        drNew("ProductItem") = 0
                                        drNew("NotesItem") = ""
                                        ' Here the free line carries the offer's batch in BatchNo
                                        ' and the sold line's batch in ItemSpID.
                                        drNew("BatchNo") = Drow("BatchNo").ToString

                                        drNew("ItemSpID") = BatchNo
                                        drNew("QuantityS") = Val(Drow("QuantityBouns").ToString)
                                        drNew("PriceS") = 0
                                        drNew("SNo") = 0
                                        drNew("St") = "0"
                                        drNew("SGroNo") = "FR" & IndexSearch
                                        drNew("TaxCode") = ClsItem.ItemTaxCode
                                        drNew("AmountVan") = Math.Round(Val(Drow("AmountVan").ToString()), 2)
                                        TbD.Rows.Add(drNew)
                                        DGVINVOICE.DataSource = TbD

                                        ' The paid line keeps its full quantity in this path. Only
                                        ' its link fields are set, because the free units are a
                                        ' different item.
                                        DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = "FR" & IndexSearch
                                        DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                        DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = Val(Drow("Quantity").ToString)
                                    End If
                                Else

                                    ' The free line's row is found with the same arguments used
                                    ' for the existence test above.
                                    IndexOfferFree = IsValisOfferFree(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, CmbWarehoseName.SelectedValue, Drow("BatchNo").ToString, CmbItemNo.Text, BatchNo)
                                    If FreeQty <> 0 Then
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value = Val(FreeQty)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value = Math.Round(Val(Drow("Price").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(Drow("DiscountDetails").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value), 4)
                                    Else
                                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                                        CType(DGVINVOICE.Rows(IndexOfferFree).DataBoundItem, DataRowView).Delete()
                                        DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = ""
                                        DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                        DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = 0
                                    End If
                                    ClearText()
                                End If
                            End If
                        End If

                        Exit Sub
                    Next
                Else


                    ' With several offers, any offer needing more than the current total is
                    ' removed before the user is asked. For a total of 15, an offer of 10 stays
                    ' and one of 20 goes.
                    QtyTotal = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")), 2)
                    For i = 0 To tbOffers.Rows.Count - 1
                        If tbOffers.Rows(i)("Quantity") > QtyTotal Then
                            tbOffers.Rows(i).BeginEdit()
                            ' Delete only marks the row as deleted, so indices stay stable during
                            ' the loop. AcceptChanges then removes the marked rows for good.
                            tbOffers.Rows(i).Delete()
                        End If
                    Next
                    tbOffers.AcceptChanges()

                    If tbOffers.Rows.Count < 1 Then
                        Exit Sub
                    End If

                    ' The picker receives only the offers the current total can satisfy, and it
                    ' reports the chosen free item and unit through IndexItemID and IndexUnitID.
                    Dim FrmOffer As New FrmShowOffersItems
                    FrmOffer.TbOfferItems = tbOffers
                    FrmOffer.ShowDialog()
                    ' The filter is built before the form is disposed. UnitSpID is left unquoted,
                    ' so it must be numeric text. The batch passed in must also match the offer's
                    ' BatchNo for any row to be found.
                    Str = "ItemSpID='" + FrmOffer.IndexItemID + "'" + " and UnitSpID=" + FrmOffer.IndexUnitID + " and BatchNo='" + BatchNo + "'"
                    FrmOffer.Dispose()
                    ' An empty IndexItemID means nothing was chosen, and the invoice is left
                    ' unchanged.
                    If FrmOffer.IndexItemID = "" Then Exit Sub
                    Dim FoundRows() As DataRow = tbOffers.Select(Str)
                    For Each Drow In FoundRows
                        If Val(Drow("QuantityBouns").ToString) <= Val(Drow("Quantity").ToString) Then
                            ' The quantity rule is the same as in the single different-item path:
                            ' whole multiples of Quantity times the bonus.
                            FreeQty = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")) \ CLng(Drow("Quantity").ToString), 0) * Val(Drow("QuantityBouns").ToString)
                            IndexSearch = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")
                            ' No existence check is made in this path, so each call with a
                            ' non-zero free quantity adds a new free row.
                            If FreeQty <> 0 Then
                                ClsItem.GetItemsUintPrice(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, BranchID, 0, PriceSalesman)
                                Dim drNew As DataRow
                                drNew = TbD.NewRow()
                                drNew("ItemID") = Drow("ItemSpID").ToString
                                drNew("CmbItemNameD") = Drow("ItemNameSp").ToString
                                drNew("UnitID") = Drow("UnitSpID").ToString
                                drNew("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                drNew("Quantity") = Val(FreeQty)
                                drNew("QuantityBouns") = 0
                                drNew("Price") = Math.Round(Val(Drow("Price").ToString), 4)
                                drNew("TotalDetails") = Math.Round((Val(drNew("Quantity"))) * Val(drNew("Price")), 4)
                                drNew("DiscountDetails") = Math.Round((Val(drNew("Quantity"))) * Val(Drow("DiscountDetails").ToString), 4)
                                drNew("TaxDetails") = Math.Round((((Val(drNew("TotalDetails") - Val(drNew("DiscountDetails"))))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                drNew("TaxPerItem") = Math.Round((Val(Drow("AmountVan").ToString())), 4) * Val(BranchProTax)
                                drNew("NetDetails") = Math.Round(Val(drNew("TotalDetails")) - Val(drNew("DiscountDetails")) + Val(drNew("TaxDetails")), 4)
                                drNew("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                drNew("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                drNew("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                drNew("OfferItem") = Drow("ItemID").ToString
                                drNew("ProductItem") = 0
                                drNew("NotesItem") = ""
                                drNew("BatchNo") = Drow("BatchNo").ToString
                                drNew("ItemSpID") = BatchNo
                                drNew("QuantityS") = Val(Drow("QuantityBouns").ToString)
                                drNew("PriceS") = 0
                                ' Unlike the single-offer paths, this one records the offer's
                                ' InvoiceID in SNo and uses St "2" on both lines, which separates
                                ' picked offers from automatic ones.
                                drNew("SNo") = Drow("InvoiceID").ToString
                                drNew("St") = "2"
                                drNew("SGroNo") = "FR" & IndexSearch
                                drNew("TaxCode") = ClsItem.ItemTaxCode
                                drNew("AmountVan") = Math.Round(Val(Drow("AmountVan").ToString()), 2)
                                TbD.Rows.Add(drNew)
                                DGVINVOICE.DataSource = TbD

                                DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = "FR" & IndexSearch
                                ' The paid line receives the same SNo, St and group tag, so both
                                ' rows point back to the chosen offer.
                                DGVINVOICE.Rows(IndexSearch).Cells("SNo").Value = Drow("InvoiceID").ToString
                                DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 2
                                DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = Val(Drow("Quantity").ToString)
                            End If
                        End If

                        ' Only the first row matching the picked item, unit and batch is applied.
                        Exit Sub
                    Next
                End If
            End If
        Catch ex As Exception
            ' Any failure in the lookup, arithmetic or grid indexing ends here. Rows already added
            ' to TbD and cells already changed are not rolled back.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

    End Sub
#End Region
End Class
