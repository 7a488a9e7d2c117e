Imports System.Security.Cryptography
Imports VB = Microsoft.VisualBasic
Partial Public Class FrmSalesInvoicesLocalPos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the free-item promotion to unused lines of promotion SNo, in grid order. Results are
    ''' written into the grid cells and nothing is returned. Any exception ends the pass silently,
    ''' and rows already written keep their values.
    ''' </summary>
    Function IsValisIndexPriceZero(ByVal SNo As String) As String
        Try
            Dim Quantity As String = "0"
            Dim ItemID As String = ""
            Dim Price As String = "0"
            Dim St As String = "0"
            For Each dgr As DataGridViewRow In DGVINVOICE.Rows

                ' Rows with St = 1 already belong to a group and are skipped, so one pass never
                ' discounts a line twice.
                If dgr.Cells("St").Value = 0 Then
                    If Val(dgr.Cells("SNo").Value) = SNo Then
                        If Val(dgr.Cells("Quantity").Value) >= Val(dgr.Cells("QuantityS").Value) Then
                            dgr.Cells("DiscountDetails").Value = Math.Round(Val(dgr.Cells("Price").Value), 4)
                            ' Tax is charged after discount. Example: total 30, discount 10, tax
                            ' 15 gives tax 3 and net 23.
                            dgr.Cells("TaxDetails").Value = Math.Round((Val(dgr.Cells("TotalDetails").Value) - Val(dgr.Cells("DiscountDetails").Value)) * Val(dgr.Cells("TaxPerItem").Value) * 0.01, 4)
                            dgr.Cells("NetDetails").Value = Math.Round(Val(dgr.Cells("TotalDetails").Value) - Val(dgr.Cells("DiscountDetails").Value) + Val(dgr.Cells("TaxDetails").Value), 4)
                            dgr.Cells("St").Value = 1
                            dgr.Cells("SGroNo").Value = "ZF" & dgr.Index.ToString
                        Else

                            ' Lines below QuantityS are pooled in grid order. A pool that never
                            ' reaches the threshold leaves its rows untouched.
                            Quantity = Val(dgr.Cells("Quantity").Value) + Val(Quantity)


                            If ItemID = "" Then
                                ItemID = dgr.Cells("ItemID").RowIndex.ToString
                            Else
                                ItemID = ItemID & "&" & dgr.Cells("ItemID").RowIndex.ToString
                            End If

                            ' The threshold is the QuantityS of the row that completes the pool.
                            If Val(Quantity) >= Val(dgr.Cells("QuantityS").Value) Then
                                Dim str As Array = ItemID.Split("&")

                                For i = 0 To str.Length - 1
                                    If i = 0 Then
                                        St = Val(DGVINVOICE.Rows(str(0)).Cells("Price").Value)
                                    End If
                                    ' St holds the lowest price so far and Price holds that row's
                                    ' index. With >=, a later row wins a tie.
                                    If Val(St) >= Val(DGVINVOICE.Rows(str(i)).Cells("Price").Value) Then
                                        St = Val(DGVINVOICE.Rows(str(i)).Cells("Price").Value)
                                        Price = str(i)
                                    End If

                                    DGVINVOICE.Rows(str(i)).Cells("St").Value = 1
                                    ' Every row of the pool gets the same code, built from the
                                    ' first row's index.
                                    DGVINVOICE.Rows(str(i)).Cells("SGroNo").Value = "PZ" & str(0)

                                Next
                                Dim FromDiscound As String = "0"
                                ' Example: cheapest price 10, its quantity 1, QuantityS 3 gives
                                ' factor 1 and discount 10. A quantity of 6 would give factor 2
                                ' and discount 20.
                                If Val(DGVINVOICE.Rows(Price).Cells("Quantity").Value) < Val(DGVINVOICE.Rows(Price).Cells("QuantityS").Value) Then
                                    FromDiscound = 1
                                Else
                                    FromDiscound = Val(DGVINVOICE.Rows(Price).Cells("Quantity").Value) / Val(DGVINVOICE.Rows(Price).Cells("QuantityS").Value)
                                End If
                                DGVINVOICE.Rows(Price).Cells("DiscountDetails").Value = Math.Round(Val(St * FromDiscound), 4)
                                DGVINVOICE.Rows(Price).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(Price).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Price).Cells("DiscountDetails").Value)) * Val(DGVINVOICE.Rows(Price).Cells("TaxPerItem").Value) * 0.01, 4)
                                DGVINVOICE.Rows(Price).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(Price).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Price).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(Price).Cells("TaxDetails").Value), 4)
                                ' Reset so the next matching row starts a new pool.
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
    ''' Applies a fixed bundle price to unused lines of promotion SNo. Any exception ends the pass
    ''' silently and keeps rows already written.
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
                            ' PriceS is scaled to the line's quantity and treated as
                            ' tax-inclusive. Example: PriceS 115, QuantityS 2, quantity 4, tax 15,
                            ' total 300 gives amount 230, tax 30, discount 100 and net 230.
                            Amount1 = Math.Round(Val(dgr.Cells("PriceS").Value) / Val(dgr.Cells("QuantityS").Value) * Val(dgr.Cells("Quantity").Value), 4)

                            Tax = Math.Round(((Amount1)) - (Convert.ToDouble(Amount1) / (Val(dgr.Cells("TaxPerItem").Value) * 0.01 + 1)), 4)
                            Discount1 = (Val(dgr.Cells("TotalDetails").Value) - Amount1) + Tax
                            dgr.Cells("DiscountDetails").Value = Math.Round(Discount1, 4)
                            dgr.Cells("TaxDetails").Value = Math.Round(Tax, 4)
                            dgr.Cells("NetDetails").Value = Math.Round(Val(dgr.Cells("TotalDetails").Value) - Convert.ToDouble(Discount1) + Convert.ToDouble(Tax), 4)
                            dgr.Cells("St").Value = 1
                            dgr.Cells("SGroNo").Value = "SF" & dgr.Index.ToString
                        Else
                            Quantity = Quantity + Val(dgr.Cells("Quantity").Value)
                            Amount3 = Amount3 + Val(dgr.Cells("TotalDetails").Value)
                            If ItemID = "" Then
                                ItemID = dgr.Cells("ItemID").RowIndex.ToString

                            Else
                                ItemID = ItemID & "&" & dgr.Cells("ItemID").RowIndex.ToString
                            End If

                            If Convert.ToDouble(Quantity) >= Val(dgr.Cells("QuantityS").Value) Then
                                ' Amount is the bundle price without tax, using the completing
                                ' row's PriceS and TaxPerItem.
                                Dim Amount As Decimal = Math.Round(Val(dgr.Cells("PriceS").Value) / (Val(dgr.Cells("TaxPerItem").Value) * 0.01 + 1), 4)
                                If Amount3 >= Amount Then
                                    Dim str As Array = ItemID.Split("&")
                                    Dim Amount1 As Decimal = 0
                                    ' Empty entries come from the trimmed ItemID below, which
                                    ' leaves a trailing "&".
                                    For Each oo In str
                                        If (oo <> "") Then

                                            Amount1 += Val(DGVINVOICE.Rows(oo).Cells("TotalDetails").Value)
                                        End If
                                    Next
                                    Dim OtherAMount As Decimal = 0
                                    For i = 0 To str.Length - 1

                                        St = str(i)
                                        If St <> "" Then


                                            Dim Amount1ItemCurr As Decimal = Val(DGVINVOICE.Rows(St).Cells("TotalDetails").Value)
                                            Dim Amount2PerItem As Decimal = (Amount1ItemCurr / Amount1)
                                            ' The discount Amount3 - Amount is shared in
                                            ' proportion to each line's total. Example: totals 60
                                            ' and 40, Amount 80 gives 12 and 8.
                                            Dim Amount3PerItem As Decimal = Math.Round(((Amount3 - Amount) * Amount2PerItem), 4)
                                            ' The last line takes the remainder, so rounding never
                                            ' changes the group's total discount.
                                            If i = str.Length - 1 Then
                                                Amount3PerItem = (Amount3 - Amount) - OtherAMount
                                            End If
                                            OtherAMount = OtherAMount + Amount3PerItem
                                            Dim TaxKhasm As Decimal = Math.Round((Amount1ItemCurr - Amount3PerItem) * (Val(DGVINVOICE.Rows(St).Cells("TaxPerItem").Value) * 0.01), 4)

                                            DGVINVOICE.Rows(St).Cells("DiscountDetails").Value = Amount3PerItem

                                            DGVINVOICE.Rows(St).Cells("TaxDetails").Value = TaxKhasm
                                            DGVINVOICE.Rows(St).Cells("NetDetails").Value = (Amount1ItemCurr - Amount3PerItem) + TaxKhasm
                                            DGVINVOICE.Rows(St).Cells("St").Value = 1
                                            DGVINVOICE.Rows(St).Cells("SGroNo").Value = "PS" & str(0)
                                        End If
                                    Next
                                    Quantity = 0
                                    Amount3 = 0
                                    ItemID = ""

                                Else
                                    ' When the pool is worth less than the bundle, the row that
                                    ' completed it is dropped and later rows keep filling the
                                    ' pool.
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
End Class
