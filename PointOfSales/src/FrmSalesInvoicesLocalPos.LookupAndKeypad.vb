' Fills the point-of-sale invoice line from what the cashier types, scans or taps, and reprices
' rows in the invoice grid that share an offer. An item code typed in CmbItemNo is resolved by
' CmbItemNo_Leave in one of three ways: as an item ID, as a unit barcode or batch number through
' GetBarcodeUnitItems, or as a scale barcode through GetItemWeight. Each way fills the unit and
' warehouse combos, the quantity and the price, and may add the line at once when BarCodeAdd is
' "True". Any change to the line's price, quantity, discount or tax percent runs
' TxtQty_TextChanged, which recomputes the line's tax and net. IsValisIndexPriceZero and
' IsValisIndexPriceStand walk DGVINVOICE, discount rows with the same SNo that are still unmarked,
' then mark them in St and SGroNo so that a later pass skips them. Dialogs hand their result back
' through shared form-level values such as TabNo, PosNo and DataKeyBord, which are read once the
' dialog closes.
Imports System.Security.Cryptography
Imports VB = Microsoft.VisualBasic
Partial Public Class FrmSalesInvoicesLocalPos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies a free-item offer to unmarked rows whose SNo matches. A row that holds enough units
    ''' by itself gets one unit free for every QuantityS units. Otherwise rows are pooled until
    ''' their combined quantity reaches QuantityS, and the cheapest row in the pool is discounted.
    ''' Errors are swallowed, and the function sets no return value.
    ''' </summary>
    Function IsValisIndexPriceZero(ByVal SNo As String) As String
        Try
            Dim Quantity As String = "0"
            Dim ItemID As String = ""
            Dim Price As String = "0"
            Dim St As String = "0"
            For Each dgr As DataGridViewRow In DGVINVOICE.Rows

                ' St is 0 on rows not yet counted in any offer. It is set to 1 once a row has been
                ' used, so running this again leaves that row alone.
                If dgr.Cells("St").Value = 0 Then
                    If Val(dgr.Cells("SNo").Value) = SNo Then
                        If Val(dgr.Cells("Quantity").Value) >= Val(dgr.Cells("QuantityS").Value) Then
                            ' The discount is the price times the whole number of completed sets.
                            ' For example, with Price 5, Quantity 7 and QuantityS 3, Int(7/3) is
                            ' 2, so the discount is 10.
                            dgr.Cells("DiscountDetails").Value = Math.Round(Val(dgr.Cells("Price").Value) * Int(Val(dgr.Cells("Quantity").Value) / Val(dgr.Cells("QuantityS").Value)), 4)
                            ' Tax is taken on the total after the discount, at the row's
                            ' TaxPerItem percent. The net is then the total, less the discount,
                            ' plus the tax.
                            dgr.Cells("TaxDetails").Value = Math.Round((Val(dgr.Cells("TotalDetails").Value) - Val(dgr.Cells("DiscountDetails").Value)) * Val(dgr.Cells("TaxPerItem").Value) * 0.01, 4)
                            dgr.Cells("NetDetails").Value = Math.Round(Val(dgr.Cells("TotalDetails").Value) - Val(dgr.Cells("DiscountDetails").Value) + Val(dgr.Cells("TaxDetails").Value), 4)
                            dgr.Cells("St").Value = 1
                            ' The "ZF" tag together with the row's own index marks a row that
                            ' earned the offer alone.
                            dgr.Cells("SGroNo").Value = "ZF" & dgr.Index.ToString
                        Else

                            ' A row too small for the offer by itself adds its quantity to the
                            ' running pool.
                            Quantity = Val(dgr.Cells("Quantity").Value) + Val(Quantity)


                            If ItemID = "" Then
                                ' Despite the variable's name, the pool records grid row indexes,
                                ' not item IDs, joined by "&".
                                ItemID = dgr.Cells("ItemID").RowIndex.ToString
                            Else
                                ItemID = ItemID & "&" & dgr.Cells("ItemID").RowIndex.ToString
                            End If

                            ' The threshold is read from the current row's QuantityS, so the pool
                            ' closes as soon as its summed quantity reaches that value.
                            If Val(Quantity) >= Val(dgr.Cells("QuantityS").Value) Then
                                Dim str As Array = ItemID.Split("&")

                                For i = 0 To str.Length - 1
                                    If i = 0 Then
                                        ' The first pooled row's price seeds the minimum before
                                        ' any comparison is made.
                                        St = Val(DGVINVOICE.Rows(str(0)).Cells("Price").Value)
                                    End If
                                    If Val(St) >= Val(DGVINVOICE.Rows(str(i)).Cells("Price").Value) Then
                                        St = Val(DGVINVOICE.Rows(str(i)).Cells("Price").Value)
                                        ' St keeps the lowest price seen and Price keeps that
                                        ' row's index. Because the test is >=, a tie goes to the
                                        ' later row. For example, rows priced 10 and 8 leave St =
                                        ' 8 and Price pointing at the second row.
                                        Price = str(i)
                                    End If

                                    DGVINVOICE.Rows(str(i)).Cells("St").Value = 1
                                    ' Every row in the pool is marked as used and tagged "PZ" with
                                    ' the first pooled row's index, which links the group
                                    ' together.
                                    DGVINVOICE.Rows(str(i)).Cells("SGroNo").Value = "PZ" & str(0)

                                Next
                                Dim FromDiscound As String = "0"
                                ' A cheapest row with fewer units than QuantityS gets one unit
                                ' free. Otherwise its quantity divided by QuantityS sets how many
                                ' units are free, and this ratio is not rounded down.
                                If Val(DGVINVOICE.Rows(Price).Cells("Quantity").Value) < Val(DGVINVOICE.Rows(Price).Cells("QuantityS").Value) Then
                                    FromDiscound = 1
                                Else
                                    FromDiscound = Val(DGVINVOICE.Rows(Price).Cells("Quantity").Value) / Val(DGVINVOICE.Rows(Price).Cells("QuantityS").Value)
                                End If
                                DGVINVOICE.Rows(Price).Cells("DiscountDetails").Value = Math.Round(Val(St * FromDiscound), 4)
                                DGVINVOICE.Rows(Price).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(Price).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Price).Cells("DiscountDetails").Value)) * Val(DGVINVOICE.Rows(Price).Cells("TaxPerItem").Value) * 0.01, 4)
                                DGVINVOICE.Rows(Price).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(Price).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Price).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(Price).Cells("TaxDetails").Value), 4)
                                ' The accumulators are reset so that the next matching rows start
                                ' a new pool.
                                Quantity = 0
                                St = 0
                                Price = 0
                                ItemID = ""
                            End If

                        End If
                    End If
                End If
            Next

        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Applies a fixed bundle price: QuantityS units sell for PriceS, and PriceS is treated as
    ''' tax-inclusive. A single row at or above QuantityS is repriced by itself. Smaller rows are
    ''' pooled, and the difference between the pool and the bundle price is spread as discount
    ''' across the pooled rows. Errors are swallowed, and no return value is set.
    ''' </summary>
    Function IsValisIndexPriceStand(ByVal SNo As String) As String
        Try
            Dim Quantity As Decimal = 0
            Dim ItemID As String = ""
            Dim Price As Decimal = 0
            Dim St As String = "0"
            Dim Amount3 As Decimal = 0
            For Each dgr As DataGridViewRow In DGVINVOICE.Rows
                If dgr.Cells("St").Value = 0 Then

                    If Val(dgr.Cells("SNo").Value) = SNo Then

                        If Val(dgr.Cells("Quantity").Value) >= Val(dgr.Cells("QuantityS").Value) Then
                            Dim Amount1 As Decimal
                            Dim Tax As Decimal
                            Dim Discount1 As Decimal
                            ' The bundle price is pro-rated over all units on the row. For
                            ' example, with PriceS 20, QuantityS 2 and Quantity 3, Amount1 is 30.
                            Amount1 = Math.Round(Val(dgr.Cells("PriceS").Value) / Val(dgr.Cells("QuantityS").Value) * Val(dgr.Cells("Quantity").Value), 4)

                            ' This takes out the tax part contained in the inclusive Amount1. At
                            ' 15% that is 30 − 30/1.15 = 3.913.
                            Tax = Math.Round(((Amount1)) - (Convert.ToDouble(Amount1) / (Val(dgr.Cells("TaxPerItem").Value) * 0.01 + 1)), 4)
                            ' The discount is chosen so that the row's net comes out equal to
                            ' Amount1. For example, with a total of 36 the discount is 36 − 30 +
                            ' 3.913 = 9.913, and the net is 36 − 9.913 + 3.913 = 30.
                            Discount1 = (Val(dgr.Cells("TotalDetails").Value) - Amount1) + Tax
                            dgr.Cells("DiscountDetails").Value = Math.Round(Discount1, 4)
                            dgr.Cells("TaxDetails").Value = Math.Round(Tax, 4)
                            dgr.Cells("NetDetails").Value = Math.Round(Val(dgr.Cells("TotalDetails").Value) - Convert.ToDouble(Discount1) + Convert.ToDouble(Tax), 4)
                            dgr.Cells("St").Value = 1
                            dgr.Cells("SGroNo").Value = "SF" & dgr.Index.ToString
                        Else
                            Quantity = Quantity + Val(dgr.Cells("Quantity").Value)
                            ' Amount3 sums the pooled rows' TotalDetails, the pre-tax amount that
                            ' is compared with the bundle.
                            Amount3 = Amount3 + Val(dgr.Cells("TotalDetails").Value)
                            If ItemID = "" Then
                                ItemID = dgr.Cells("ItemID").RowIndex.ToString

                            Else
                                ItemID = ItemID & "&" & dgr.Cells("ItemID").RowIndex.ToString
                            End If

                            If Convert.ToDouble(Quantity) >= Val(dgr.Cells("QuantityS").Value) Then
                                ' Amount is the bundle price with tax removed. For example, PriceS
                                ' 23 at 15% gives 20.
                                Dim Amount As Decimal = Math.Round(Val(dgr.Cells("PriceS").Value) / (Val(dgr.Cells("TaxPerItem").Value) * 0.01 + 1), 4)
                                ' The pool is repriced only when it costs at least the bundle. A
                                ' cheaper pool would otherwise end up with a negative discount.
                                If Amount3 >= Amount Then
                                    Dim str As Array = ItemID.Split("&")
                                    Dim Amount1 As Decimal = 0
                                    For Each oo In str
                                        If (oo <> "") Then

                                            ' Amount1 here is the pool's total, used as the base
                                            ' for sharing out the discount. Empty entries, which
                                            ' can be left behind by the trimming below, are
                                            ' skipped.
                                            Amount1 += Val(DGVINVOICE.Rows(oo).Cells("TotalDetails").Value)
                                        End If
                                    Next
                                    Dim OtherAMount As Decimal = 0
                                    For i = 0 To str.Length - 1

                                        St = str(i)
                                        If St <> "" Then


                                            Dim Amount1ItemCurr As Decimal = Val(DGVINVOICE.Rows(St).Cells("TotalDetails").Value)
                                            Dim Amount2PerItem As Decimal = (Amount1ItemCurr / Amount1)
                                            ' Each row's share of the excess follows its part of
                                            ' the pool total. For example, rows of 10 and 20
                                            ' against a bundle of 24 leave an excess of 6, so the
                                            ' first row gets 2.
                                            Dim Amount3PerItem As Decimal = Math.Round(((Amount3 - Amount) * Amount2PerItem), 4)
                                            If i = str.Length - 1 Then
                                                ' The last row takes whatever is left, so the
                                                ' rounded shares add up exactly to the excess. In
                                                ' the example above, 6 − 2 = 4.
                                                Amount3PerItem = (Amount3 - Amount) - OtherAMount
                                            End If
                                            OtherAMount = OtherAMount + Amount3PerItem
                                            ' Tax is charged on the row's total after its share of
                                            ' the discount, at the row's own tax percent.
                                            Dim TaxKhasm As Decimal = Math.Round((Amount1ItemCurr - Amount3PerItem) * (Val(DGVINVOICE.Rows(St).Cells("TaxPerItem").Value) * 0.01), 4)

                                            DGVINVOICE.Rows(St).Cells("DiscountDetails").Value = Amount3PerItem

                                            DGVINVOICE.Rows(St).Cells("TaxDetails").Value = TaxKhasm
                                            DGVINVOICE.Rows(St).Cells("NetDetails").Value = (Amount1ItemCurr - Amount3PerItem) + TaxKhasm
                                            DGVINVOICE.Rows(St).Cells("St").Value = 1
                                            ' The "PS" tag with the first pooled row's index links
                                            ' the bundle's rows.
                                            DGVINVOICE.Rows(St).Cells("SGroNo").Value = "PS" & str(0)
                                        End If
                                    Next
                                    Quantity = 0
                                    Amount3 = 0
                                    ItemID = ""

                                Else
                                    ' When the pool costs less than the bundle, the current row is
                                    ' taken back out. Its index digits are cut from the end of the
                                    ' list, which leaves a trailing "&" (or an empty string)
                                    ' behind. This is why the loops above skip empty entries.
                                    ItemID = ItemID.Substring(0, ItemID.Length - dgr.Cells("ItemID").RowIndex.ToString.Length)
                                    Quantity = Quantity - Val(dgr.Cells("Quantity").Value)
                                    Amount3 -= Val(dgr.Cells("TotalDetails").Value)
                                End If
                            End If

                        End If
                    End If
                End If

            Next

        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Looks up CmbItemNo's text within the current branch. Ty "0" matches it against UnitBarcode,
    ''' and any other value matches it against BatchNo. Only the first matching row is used.
    ''' </summary>
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Try
            ' The result stays False on no match. An exception is passed on to the caller.
            GetBarcodeUnitItems = False
            Dim SelectCmd As String = ""
            Using CN2 As New SqlClient.SqlConnection(SqlConstring)
                CN2.Open()
                ' Only the column in the WHERE clause differs between the two queries. The code
                ' itself is always passed as a parameter.
                If Ty = "0" Then
                    SelectCmd = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=@BranchID"
                Else
                    SelectCmd = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=@BranchID"
                End If
                Using CMD As New SqlClient.SqlCommand(SelectCmd, CN2)
                    CMD.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                    CMD.Parameters.AddWithValue("@BranchID", BranchID)
                    Using DR As SqlClient.SqlDataReader = CMD.ExecuteReader
                        If DR.Read = True Then
                            ' The scanned code in the box is replaced by the item ID it resolves
                            ' to, and the lookups below use that ID.
                            CmbItemNo.Text = DR("ItemID").ToString
                            If currentLanguage = "ar-Sa" Then
                                CmbItemName.Text = DR("ItemName").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            ElseIf currentLanguage = "en-Us" Then
                                CmbItemName.Text = DR("ItemNameEng").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            End If
                            ' The item's tax percent is multiplied by BranchProTax, so a branch
                            ' value of 0 gives a tax percent of 0.
                            TxtTaxPerItem.Text = Val(DR("AmountVan").ToString) * Val(BranchProTax)
                            ' The unit is selected from the matched row. This happens after the
                            ' unit combo has been refilled for this item, and that order is needed
                            ' for the selection to hold.
                            CmbUnitName.SelectedValue = DR("UnitID").ToString
                            ' A WarehousePosID of "0" leaves the warehouse open for the cashier to
                            ' choose. Any other value locks the warehouse to that ID.
                            If WarehousePosID <> "0" Then
                                CmbWarehoseName.Enabled = False
                                CmbWarehoseName.SelectedValue = WarehousePosID
                            End If

                            TxtQty.Text = 1
                            GetBarcodeUnitItems = True
                        End If
                    End Using
                End Using
            End Using
        Catch
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Splits a scale barcode into item code and embedded price or weight, then fills the line.
    ''' Each setting (POSFlag, PosCode, TotalPriceCategory, Weight, CheckDigit) is a 1-based
    ''' character position at which a segment ends, and 0 turns that split off.
    ''' </summary>
    Public Sub GetItemWeight(ByVal BarCode As String)
        Try
            Dim str As String = ""
            WeightValue = 0
            Dim index As Integer = 0
            Dim counter As Integer = BarCode.Length
            ' A "." is added after the character at each configured position. Because this is an
            ' ElseIf chain, a position is split at most once. For example, with POSFlag 2, PosCode
            ' 7 and TotalPriceCategory 12, the barcode "2112345012508" becomes "21.12345.01250.8".
            For index = 1 To counter
                str &= (BarCode(index - 1))
                If index = Val(POSFlag) And Val(POSFlag) > 0 Then
                    str &= "."

                ElseIf index = Val(PosCode) And Val(PosCode) > 0 Then
                    str &= "."

                ElseIf index = Val(TotalPriceCategory) And Val(TotalPriceCategory) > 0 Then
                    str &= "."

                ElseIf index = Val(Weight) And Val(Weight) > 0 Then
                    str &= "."

                ElseIf index = Val(CheckDigit) And Val(CheckDigit) > 0 Then
                    str &= "."

                End If
            Next
            TotalPriceCategoryValue = 0
            Dim deliminator As Char = "."
            Dim words As String() = str.Split(deliminator)
            ' Segments are taken in order. When a flag position is set, the first segment is the
            ' flag and is skipped; the next is the item code, then the embedded price or weight digits.
            Dim FlagShift As Integer = If(Val(POSFlag) > 0, 1, 0)
            ' Continuing the example, PosCodeValue becomes "12345" and TotalPriceCategoryValue
            ' becomes "01250".
            If words.Length > FlagShift Then PosCodeValue = words(FlagShift)
            If words.Length > 1 + FlagShift Then TotalPriceCategoryValue = words(1 + FlagShift)
            If words.Length > 2 + FlagShift Then WeightValue = words(2 + FlagShift)
            If words.Length > 3 + FlagShift Then CheckDigitValue = words(3 + FlagShift)
            CmbItemNo.Text = PosCodeValue
            Dim ItemName As String = ""
            If currentLanguage = "ar-Sa" Then
                ItemName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
            ElseIf currentLanguage = "en-Us" Then
                ItemName = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
            End If
            ' A code that matches no item plays the sound, shows the message and clears both boxes
            ' for a new scan.
            If ItemName = "" Then
                PlayBackgroundSoundFile()
                MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
                CmbItemNo.Text = ""
                CmbItemName.Text = ""
                CmbItemNo.Focus()
            Else
                CmbItemName.Text = ItemName
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                End If
                'LOAD WARHOUSE
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
                ' The unit price is filled before the barcode value is applied, and the code below
                ' then overrides quantity and price.
                FillUnitPrice()
                Dim Pr
                Dim StrSS As String = ""
                If Val(TotalPriceCategory) > 0 Then
                    ' The price segment is read as three integer digits and two decimal digits,
                    ' because StrSS is 3 long here and Substring(3, 2) follows. For example,
                    ' "01250" becomes "012.50", which is 12.5. A segment shorter than 5 characters
                    ' throws an error, which ends up in the Catch below.
                    StrSS = TotalPriceCategoryValue.Substring(0, 3)
                    StrSS += "." & TotalPriceCategoryValue.Substring(3, StrSS.Length - 1)
                    TotalPriceCategoryValue = StrSS

                    WeightValue = "0"
                    ' When WeightTax is "True", the unit price has tax added, so it is comparable
                    ' with a tax-inclusive barcode amount.
                    If WeightTax = "True" Then
                        Pr = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                        Pr = Math.Round(Val(Pr) + (Val(Pr) * Val(TxtTaxPerItem.Text) * 0.01), 4)
                    Else
                        Pr = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                    End If
                    If Pr > 0 Then
                        ' The quantity is the barcode amount divided by the unit price. For
                        ' example, 11.5 / 4.6 = 2.5. A price of zero leaves WeightValue at "0",
                        ' and the quantity then falls back to 1.
                        WeightValue = TotalPriceCategoryValue / Pr
                    End If
                    If Val(WeightValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(WeightValue), 4)
                    Else
                        TxtQty.Text = 1
                    End If
                    If WeightTax = "True" Then
                        ' With a tax-inclusive barcode, the net is fixed to the scanned amount and
                        ' the unit price is worked back from it.
                        TxtNetItems.Text = TotalPriceCategoryValue
                        If Val(TxtQty.Text) > 0 Then

                            ' The tax contained in the net is removed. For example, net 11.5 at
                            ' 15% gives 1.5, so the price is (11.5 + discount − 1.5) / 2.5, which
                            ' is 4 when there is no discount.
                            Dim TxtTaxPerItemValue As String = Math.Round(Val(TxtNetItems.Text) - (Val(TxtNetItems.Text) / ((Val(TxtTaxPerItem.Text) * 0.01) + 1)), 4)
                            ' Setting TxtPrice fires TxtQty_TextChanged, which recomputes the tax
                            ' and net from price, quantity and tax percent.
                            TxtPrice.Text = Math.Round((Val(TxtNetItems.Text) + Val(TxtDiscountItems.Text) - Val(TxtTaxPerItemValue)) / Val(TxtQty.Text), 4)
                        Else
                            TxtPrice.Text = 0
                        End If
                    Else
                        TxtPrice.Text = Pr
                    End If

                ElseIf Val(Weight) > 0 Then
                    ' The weight segment is read as two integer digits and three decimals, because
                    ' Substring(2, 3) follows. For example, "01250" becomes "01.250", which is
                    ' 1.25, and that becomes the quantity.
                    StrSS = TotalPriceCategoryValue.Substring(0, 2)
                    StrSS += "." & TotalPriceCategoryValue.Substring(2, StrSS.Length + 1)
                    TotalPriceCategoryValue = StrSS

                    WeightValue = "0"
                    Pr = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                    If Val(TotalPriceCategoryValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(TotalPriceCategoryValue), 4)
                    Else
                        TxtQty.Text = 1
                    End If
                    TxtPrice.Text = Pr
                End If
                ' With automatic adding on, the line is added at once and the code box is cleared,
                ' ready for the next scan.
                If BarCodeAdd = "True" Then
                    BtnAddItem()
                    CmbItemNo.Focus()
                    CmbItemNo.Text = ""
                End If
            End If
        Catch ex As Exception
            ' Any failure here, including a segment that is too short, is reported the same way as
            ' an unknown item.
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            CmbItemNo.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Fills DataGridView2 with every unit of the item in this branch, sorted by pack size and then
    ''' by price. Each row shows the unit's price and how many whole units are in stock.
    ''' </summary>
    Private Sub LoadDisplaySalesDateialsUnit(ByVal ItemID As String)
        Try
            Dim ItemName As String = ""
            Dim MName As String = ""
            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
                MName = "MName"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
                MName = "MNameEng"
            End If
            Dim LastPrice As String = ""
            ' When BranchProTax is 1, the listed price includes tax, rounded to 2 places.
            ' Otherwise the plain unit price is shown.
            If Val(BranchProTax) = 1 Then
                LastPrice = "Round(UnitSalesPrice+(UnitSalesPrice*AmountVan*0.01),2)"
            Else
                LastPrice = "Round(UnitSalesPrice,2)"
            End If
            ' QtyActual is the whole number of units that fit in positive stock. For example, 25
            ' pieces in a unit of 12 gives 2. QtyActual1 is the smallest joined stock divided in
            ' the same way. Both come back as 0 when there is nothing.
            Dim AdU As New SqlClient.SqlDataAdapter("select ItemID as ItemIDU," & ItemName & " as ItemNameU,UnitID as UnitIDU," & MName & " as UnitNameU," & LastPrice & " as PriceU,Qty as QuantityU,UnitPriceAverage,isnull(Floor((Select sum(QuantityAv) from Quantity where Quantity.ItemID=ViewUnits.ItemID and Quantity.BranchID=ViewUnits.BranchID and Quantity.QuantityAv>0)/Qty),0) as QtyActual,isnull(Floor((Select min(qtyav) from ViewQuantityJoin where ViewQuantityJoin.JoinItem=ViewUnits.ItemID and ViewQuantityJoin.JoinUnitID=ViewUnits.UnitID and ViewQuantityJoin.BranchID=ViewUnits.BranchID)/Qty),0) as QtyActual1 from ViewUnits where ItemID=@ItemID and BranchID=@BranchID order by Qty,UnitSalesPrice", SqlConstring)
            ' A Nothing item ID is passed as an empty string, so the query simply matches no rows.
            AdU.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemID, ""))
            AdU.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            ' TbU is cleared first so that units from the previous item do not stay in the grid.
            TbU.Clear()
            AdU.Fill(TbU)
            For x As Integer = 0 To TbU.Rows.Count - 1
                ' Whichever stock figure is larger is kept as the one shown.
                If Val(TbU.Rows(x)("QtyActual")) < Val(TbU.Rows(x)("QtyActual1")) Then
                    TbU.Rows(x)("QtyActual") = Val(TbU.Rows(x)("QtyActual1"))
                End If
            Next
            DataGridView2.DataSource = TbU
            If DataGridView2.Rows.Count > 1 Then
                DataGridView2.Visible = True
            Else
                DataGridView2.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the pending order of the table in TxtTableNo (FrmValue 29, bookmarked) into the invoice.
    ''' </summary>
    Private Sub FillGridAdjuSite()
        Dim Code As String = Clsmain.MaxAccount("Select InvoiceCode from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=29 and BookMark='True' and TablePosNo=" & Val(TxtTableNo.Text) & " and TablePosNo<>0")
        ' A Code of 0 (or empty) means the table has no bookmarked order, and the current invoice
        ' is left untouched.
        If Val(Code) = 0 Then Exit Sub
        TxtID.Text = Code
        FillGridAdju()
    End Sub

    ''' <summary>
    ''' F7: the saved invoices, to find one.
    ''' </summary>
    Sub BTNSEARCHRECOD()
        BTNFINDRECORD()
    End Sub

    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        ' Enter is suppressed, so it never reaches KeyPress and never enters a character into the
        ' invoice-number box.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress
        ' Only digits, Enter (13), Backspace (8) and the null character are let through. Every
        ' other key is swallowed.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' The item-code box always switches the keyboard to English. Any failure to switch is
            ' ignored.
            Clsmain.SetKeyboardLanguage("EN")
        Catch
        End Try
    End Sub

    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
        ' The name box follows the interface language, so names can be typed in the same language
        ' that the list shows.
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Handles price, quantity and discount changes, and is also called when the tax percent
    ''' changes. The discount may be a plain amount such as "10", or a percent written as "10%" or
    ''' "%10".
    ''' </summary>
    Private Sub TxtQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQty.TextChanged, TxtDiscountItems.TextChanged, TxtPrice.TextChanged
        Try
            ' Tax is taken on the amount after discount. A percent discount is first turned into
            ' an amount the same way as for the net below.
            Dim DiscountParts = TxtDiscountItems.Text.Split("%")
            Dim DiscAmount As Double = Val(TxtDiscountItems.Text)
            ' A "%" in the text marks a percent. The string test >= "0" picks the part that holds
            ' the number: in "10%" that is the first part, and in "%10" the empty first part fails
            ' the test, so the second part is used.
            If DiscountParts.Length - 1 > 0 Then
                DiscAmount = Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(If(DiscountParts(0) >= "0", DiscountParts(0), DiscountParts(1))) * 0.01
            End If
            ' Assigning TxtTaxItem fires TxtTaxItem_TextChanged before the net below is written.
            ' The assignment below therefore decides the final net.
            TxtTaxItem.Text = Math.Round(((Val(TxtPrice.Text) * Val(TxtQty.Text)) - DiscAmount) * Val(TxtTaxPerItem.Text) * 0.01, 4)

            Dim s As String = TxtDiscountItems.Text
            Dim sAmp = s.ToString().Split("%")
            ' For example, with quantity 2, price 50, discount "10%" and tax 15%: the discount is
            ' 10, the tax is 13.5 and the net is 100 − 10 + 13.5 = 103.5.
            If sAmp.Length - 1 > 0 Then
                If sAmp(0) >= "0" Then
                    TxtNetItems.Text = Math.Round(((Val(TxtPrice.Text) * Val(TxtQty.Text)) - Val((Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(sAmp(0)) * 0.01)) + Val(TxtTaxItem.Text)), 4)
                Else
                    TxtNetItems.Text = Math.Round(((Val(TxtPrice.Text) * Val(TxtQty.Text)) - Val((Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(sAmp(1)) * 0.01)) + Val(TxtTaxItem.Text)), 4)
                End If
            Else
                ' Without a "%", the discount is taken as an amount for the whole line.
                TxtNetItems.Text = Math.Round(((Val(TxtPrice.Text) * Val(TxtQty.Text)) - Val(TxtDiscountItems.Text)) + Val(TxtTaxItem.Text), 4)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub TxtQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves on to the price only when the quantity is positive. Otherwise focus
                ' stays on the quantity.
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else
                    TxtPrice.Focus()
                End If
        End Select
    End Sub

    Private Sub CmbWarehoseName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    Private Sub CmbItemName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If (CmbItemName.Text.Trim = "") Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If
        End Select
    End Sub

    Private Sub CmbItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' A code recognised as a unit barcode goes straight to the unit box. Otherwise a
                ' blank code keeps focus on the item-code box.
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                Else
                    If (CmbItemNo.Text.Trim = "") Then
                        CmbItemNo.Focus()
                    Else
                        CmbUnitName.Focus()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Like the other KeyUp handlers, this one acts only on Enter, and adds the item each time.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitName.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' TxtQtyNo holds the quantity entered on the on-screen keypad. When it is empty or zero,
        ' the quantity defaults to 1.
        If Val(TxtQtyNo.Text) = 0 Then
            TxtQty.Text = 1
        Else
            TxtQty.Text = Val(TxtQtyNo.Text)
        End If
        BtnAddItem()
    End Sub

    Private Sub BtnBrowse_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnBrowse.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbUnitName.Focus()
        End Select
    End Sub

    Private Sub BtnCashier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTEDC()
    End Sub

    Private Sub BtnBrowseOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowseOrder.Click
        Dim frm As New FrmReportOfSalesInvoicesPOS
        frm.ShowDialog()
        ' A PosNo of "0" means nothing was chosen. Otherwise the chosen order is loaded.
        If PosNo <> "0" Then
            TxtID.Text = PosNo
            FillGridAdju()
            PosNo = "0"
        End If
        ' Save and print are enabled only when the user's permission string grants them.
        BtnSave.Enabled = ClsPer.HasPermission(PermissionString, 592)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 593)
    End Sub

    ''' <summary>
    ''' Picking a unit row selects that unit, runs the unit-change handler, sets the keypad quantity
    ''' and adds the line, all in a single tap.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        CmbUnitName.SelectedValue = DataGridView2.CurrentRow.Cells("UnitIDU").Value.ToString
        CmbUnitName_SelectionChangeCommitted(sender, e)
        If Val(TxtQtyNo.Text) = 0 Then
            TxtQty.Text = 1
        Else
            TxtQty.Text = Val(TxtQtyNo.Text)
        End If
        BtnAddItem()
    End Sub

    ''' <summary>
    ''' After each addition, the SR column is renumbered from 1, skipping the new-row placeholder.
    ''' </summary>
    Private Sub DataGridView2_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView2.RowsAdded
        Try
            Dim ind As Integer = 1
            For Each dr As DataGridViewRow In DataGridView2.Rows
                If Not dr.IsNewRow Then
                    dr.Cells("SR").Value = ind
                    ind += 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the typed text in order: as an item ID, then as a unit barcode, and finally as a
    ''' scale barcode. A failed lookup shows its error.
    ''' </summary>
    Private Sub CmbItemNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.Text.Trim <> "" Then
                Dim ItemName As String = ""
                If currentLanguage = "ar-Sa" Then
                    ItemName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    ItemName = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If
                If ItemName = "" Then
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        ' On the unit-barcode path, the lookup's result is not checked before the
                        ' unit handler runs.
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            ' The scale-barcode path returns early, because GetItemWeight does its
                            ' own adding when BarCodeAdd is "True". Without this return, the line
                            ' would be added twice.
                            GetItemWeight(CmbItemNo.Text)
                            Exit Sub
                        End If
                    End If
                Else
                    CmbItemName.Text = ItemName
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    'LOAD WARHOUSE
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    ' An item picked by its ID starts with a quantity of 1.
                    TxtQty.Text = 1
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                End If
                ' With automatic adding on, an item ID or barcode resolved above is added to the
                ' invoice at once.
                If BarCodeAdd = "True" Then
                    BtnAddItem()
                End If
            End If
        Catch ex As Exception
            ' A failed lookup, including an error passed on from GetBarcodeUnitItems, is shown to
            ' the cashier.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub CmbItemName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim <> "" Then
                Dim ItemNo As String = ""
                If currentLanguage = "ar-Sa" Then
                    ' The reverse lookup finds the item ID from the typed name, in the language
                    ' currently in use.
                    ItemNo = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    ItemNo = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If
                ' An unknown name plays the sound and clears both boxes. No message is shown.
                If ItemNo = "" Then
                    PlayBackgroundSoundFile()
                    CmbItemNo.Text = ""
                    CmbItemName.Text = ""
                    CmbItemName.Focus()
                Else
                    CmbItemNo.Text = ItemNo
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)

                    End If
                    ' On this path the warehouse is always disabled and set to WarehousePosID.
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                    TxtQty.Text = 1
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub C9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C9.Click
        ' Each digit key appends its own caption to the keypad quantity and returns focus to it,
        ' so typing can continue.
        TxtQtyNo.Text = TxtQtyNo.Text & C9.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C8.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C8.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C7.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C7.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C6.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C6.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C5.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C5.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C4.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C4.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C3.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C3.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C2.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C2.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C1.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C0.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C0.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub CC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CC.Click
        ' The C key empties the keypad quantity, which the add handlers then treat as 1.
        TxtQtyNo.Text = ""
        TxtQtyNo.Focus()
    End Sub

    Private Sub BtnIDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnIDown.Click
        ' AutoScrollPosition reads back as a negative Y but is set as a positive offset. Negating
        ' it and adding 570 scrolls the item panel down by 570 pixels.
        RWI = -PanelItem.AutoScrollPosition.Y + 570
        PanelItem.AutoScrollPosition = New Drawing.Point(0, RWI)
        PanelItem.Text = PanelItem.AutoScrollPosition.Y.ToString()
    End Sub

    Private Sub BtnIUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnIUp.Click
        ' This is the same conversion, moving 570 pixels up.
        RUI = -PanelItem.AutoScrollPosition.Y - 570
        PanelItem.AutoScrollPosition = New Drawing.Point(0, RUI)
        PanelItem.Text = PanelItem.AutoScrollPosition.Y.ToString()
    End Sub


    Private Sub BtnAddItems_Click(sender As Object, e As EventArgs) Handles BtnAddItems.Click
        BtnAddItem()
    End Sub

    Private Sub BtnAddNotes_Click(sender As Object, e As EventArgs) Handles BtnAddNotes.Click
        ' The note typed on the touch keyboard goes to the selected line.
        If DGVINVOICE.CurrentRow Is Nothing Then Exit Sub
        Dim FGD As New FrmKeyBored
        ' DataKeyBordEn is set before the touch keyboard opens, and DataKeyBord is read after it
        ' closes. An empty result leaves the line's note unchanged.
        DataKeyBordEn = 1
        FGD.ShowDialog()
        If DataKeyBord <> "" Then DGVINVOICE.CurrentRow.Cells("NotesItem").Value = DataKeyBord
    End Sub

    Private Sub BtnBrowseTable_Click(sender As Object, e As EventArgs) Handles BtnBrowseTable.Click, TxtTableNo.Click
        ' The table number comes from the keypad; its pending order is loaded.
        Dim F As New FrmNumbersAll
        F.ShowDialog()
        ' A TabNo of "0" leaves the table number and the invoice as they were.
        If TabNo <> "0" Then
            TxtTableNo.Text = TabNo
            FillGridAdjuSite()
        End If
    End Sub

    Private Sub TxtPersonNo_Click(sender As Object, e As EventArgs) Handles TxtPersonNo.Click
        Dim F As New FrmNumbersAll
        F.ShowDialog()
        ' The same number pad is used to enter the person count, and "0" again changes nothing.
        If TabNo <> "0" Then TxtPersonNo.Text = TabNo
    End Sub

    Private Sub BtnFreeItems_Click(sender As Object, e As EventArgs) Handles BtnFreeItems.Click
        Dim F As New FrmFreeSalesInvoicesLocalPos
        F.LblSiteNo.Text = TxtTableNo.Text
        F.ShowDialog()
        ' After the free-items dialog closes, the table's order is reloaded so the invoice shows
        ' any changes made there.
        FillGridAdjuSite()
    End Sub

    Private Sub BtnReturnItems_Click(sender As Object, e As EventArgs) Handles BtnReturnItems.Click
        Dim F As New FrmReturnSalesInvoicesLocalPos
        F.LblSiteNo.Text = TxtTableNo.Text
        F.ShowDialog()
        F.Dispose()
        ' The return dialog is disposed before the table's order is reloaded.
        FillGridAdjuSite()
    End Sub

    Private Sub BtnInvoiceDetials_Click(sender As Object, e As EventArgs) Handles BtnInvoiceDetials.Click
        ' The table's lines split by guest.
        Dim F As New FrmGuestsSalesInvoicesLocalPos
        F.LblSiteNo.Text = TxtTableNo.Text
        F.ShowDialog()
    End Sub

    Private Sub BtnPrintIn_Click(sender As Object, e As EventArgs) Handles BtnPrintIn.Click
        BTNPRINTSITE()
    End Sub

    Private Sub BtnSearchItem_Click(sender As Object, e As EventArgs) Handles BtnSearchItem.Click
        Dim Add As New BasicData.FrmSearchItemsAll
        ' The search opens pre-filtered by the text in the name box.
        Add.GETITEMSNO(CmbItemName.Text, "")
        Add.ShowDialog()
        ' Only the first row of the dialog's result is taken. It then goes through
        ' CmbItemNo_Leave, so it is resolved exactly like a typed code.
        If Add.TbI.Tables("T").Rows.Count > 0 Then
            CmbItemNo.Text = Add.TbI.Tables("T").Rows(0).Item("ItemIDI").ToString
            CmbItemNo_Leave(sender, e)
        End If
    End Sub

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' A double-click on the header row, where RowIndex is −1, does nothing.
        If e.RowIndex >= 0 Then EditInvoice(e.RowIndex)
    End Sub

    Private Sub CmbItemName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbItemName.SelectedIndexChanged, CmbUnitName.SelectedIndexChanged
    End Sub

    Private Sub TxtTaxPerItem_TextChanged(sender As Object, e As EventArgs) Handles TxtTaxPerItem.TextChanged
        ' A change in the tax percent reuses the same recalculation as price and quantity.
        TxtQty_TextChanged(sender, e)
    End Sub

    Private Sub TxtTaxItem_TextChanged(sender As Object, e As EventArgs) Handles TxtTaxItem.TextChanged
        ' The discount is taken here as a plain amount. When this fires from within
        ' TxtQty_TextChanged, that method overwrites the net straight afterwards, including the
        ' percent handling.
        TxtNetItems.Text = Math.Round(Val(TxtPrice.Text) * Val(TxtQty.Text) - Val(TxtDiscountItems.Text) + Val(TxtTaxItem.Text), 4)
    End Sub

End Class
