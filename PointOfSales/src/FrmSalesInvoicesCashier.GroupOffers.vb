' Applies quantity-based group offers to the cashier's invoice grid DGVINVOICE and rewrites the
' discount, tax and net cells of rows that share a given offer number. One pass makes units free,
' discounting the cheapest unit of each qualifying set. The other reprices a qualifying quantity
' to a fixed offer price. Both walk the grid top to bottom, skip rows whose St cell is not 0, and
' set St to 1 with a group tag in SGroNo on every row they price, so these passes do not price a
' row twice. Rows short of QuantityS on their own are pooled across the pass until their summed
' quantity reaches it.
Imports System.Data.SqlClient
Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Free-unit offer for offer number SNo. Results go only into grid cells and the function
    ''' returns nothing. An exception ends the pass silently, and rows already changed keep their
    ''' new values.
    ''' </summary>
    Public Function IsValisIndexPriceZero(ByVal SNo As String) As String
        Try
            Dim Nom As String = "0"
            Dim NomIndex As String = ""
            Dim PricFrs As String = "0"
            Dim IndexIs As String = "0"
            ' Nom, NomIndex, PricFrs and IndexIs carry the pooled group across iterations.
            ' NomIndex holds grid row indices joined by "&", and matching rows need not be
            ' adjacent.
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("St").Value = 0 Then
                    If Val(row.Cells("SNo").Value) = SNo Then
                        If Val(row.Cells("Quantity").Value) >= Val(row.Cells("QuantityS").Value) Then
                            ' A line that reaches QuantityS on its own gets one unit's price off
                            ' for each completed multiple of QuantityS.
                            row.Cells("DiscountDetails").Value = Math.Round(Val(row.Cells("Price").Value) * Int(Val(row.Cells("Quantity").Value) / Val(row.Cells("QuantityS").Value)), 4)
                            ' Tax is charged on the total after discount. For example, Total 70,
                            ' discount 20 and TaxPerItem 15 give (70-20)*0.15 = 7.5 and a net of
                            ' 57.5.
                            row.Cells("TaxDetails").Value = Math.Round((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value) * 0.01, 4)
                            row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
                            row.Cells("St").Value = 1
                            row.Cells("SGroNo").Value = "ZF" & row.Index.ToString
                        Else


                            ' A pooled row is not marked yet. If the pool never reaches the
                            ' threshold, its rows stay at St 0 with their cells unchanged.
                            Nom = Val(row.Cells("Quantity").Value) + Val(Nom)
                            If NomIndex = "" Then
                                NomIndex = row.Cells("ItemID").RowIndex.ToString
                            Else
                                NomIndex = NomIndex & "&" & row.Cells("ItemID").RowIndex.ToString
                            End If


                            ' The threshold is the QuantityS of the row just added, not of the
                            ' first pooled row.
                            If Val(Nom) >= Val(row.Cells("QuantityS").Value) Then
                                Dim ArrItems() = NomIndex.Split("&")
                                ' Finds the cheapest pooled row. IndexIs is seeded from the first
                                ' entry, and because the test is >=, an equal price on a later row
                                ' wins. Every pooled row gets a PZ tag naming the first row's
                                ' index.
                                For i = 0 To ArrItems.Length - 1
                                    If i = 0 Then
                                        IndexIs = Val(DGVINVOICE.Rows(ArrItems(0)).Cells("Price").Value)
                                    End If

                                    If Val(IndexIs) >= Val(DGVINVOICE.Rows(ArrItems(i)).Cells("Price").Value) Then
                                        IndexIs = Val(DGVINVOICE.Rows(ArrItems(i)).Cells("Price").Value)
                                        PricFrs = ArrItems(i)
                                    End If

                                    DGVINVOICE.Rows(ArrItems(i)).Cells("St").Value = 1
                                    DGVINVOICE.Rows(ArrItems(i)).Cells("SGroNo").Value = "PZ" & ArrItems(0)
                                Next

                                Dim Qty As String = "0"

                                ' For example, with QuantityS 3, a row of quantity 1 at price 10
                                ' and a row of quantity 2 at price 8 reach 3 at the second row.
                                ' The cheapest row has 2 < 3, so Qty is 1 and its discount is 8.
                                If Val(DGVINVOICE.Rows(PricFrs).Cells("Quantity").Value) < Val(DGVINVOICE.Rows(PricFrs).Cells("QuantityS").Value) Then
                                    Qty = 1
                                Else
                                    Qty = Val(DGVINVOICE.Rows(PricFrs).Cells("Quantity").Value) / Val(DGVINVOICE.Rows(PricFrs).Cells("QuantityS").Value)
                                End If
                                DGVINVOICE.Rows(PricFrs).Cells("DiscountDetails").Value = Math.Round(Val(IndexIs * Qty), 4)
                                DGVINVOICE.Rows(PricFrs).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(PricFrs).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(PricFrs).Cells("DiscountDetails").Value)) * Val(DGVINVOICE.Rows(PricFrs).Cells("TaxPerItem").Value) * 0.01, 4)
                                DGVINVOICE.Rows(PricFrs).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(PricFrs).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(PricFrs).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(PricFrs).Cells("TaxDetails").Value), 4)
                                ' Clears the pool so the next group starts empty.
                                Nom = 0
                                IndexIs = 0
                                PricFrs = 0
                                NomIndex = ""

                            End If

                        End If

                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Fixed-price offer: QuantityS units cost PriceS, which the code treats as tax-inclusive by
    ''' dividing by 1 plus the tax rate. It uses the same St and SGroNo marking and the same silent
    ''' exception handling.
    ''' </summary>
    Public Function IsValisIndexPriceStand(ByVal SNo As String) As String
        Try
            Dim Nom As Decimal = 0
            Dim NomIndex As String = ""
            Dim PricSand As Decimal = 0
            Dim PricFrs As String = "0"
            Dim PrsSand As Decimal = 0
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("St").Value = 0 Then
                    If Val(row.Cells("SNo").Value) = SNo Then
                        If Val(row.Cells("Quantity").Value) >= Val(row.Cells("QuantityS").Value) Then
                            ' Scales the offer price to this line's quantity.
                            Dim PriceStand As Decimal = Math.Round((Val(row.Cells("PriceS").Value) / Val(row.Cells("QuantityS").Value)) * Val(row.Cells("Quantity").Value), 4)
                            Dim TaxStand As Decimal = Math.Round(PriceStand - (PriceStand / (Val(row.Cells("TaxPerItem").Value) * 0.01 + 1)), 4)
                            ' The discount is chosen so the net equals PriceStand. For example,
                            ' PriceS 100, QuantityS 2, Quantity 3, tax 15 and Total 180 give
                            ' PriceStand 150, TaxStand 19.5652, discount 49.5652 and net 150.
                            Dim DiscStand As Decimal = Val(row.Cells("TotalDetails").Value) - PriceStand + TaxStand
                            row.Cells("DiscountDetails").Value = Math.Round(DiscStand, 4)
                            row.Cells("TaxDetails").Value = Math.Round(TaxStand, 4)
                            row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - DiscStand + TaxStand, 4)
                            row.Cells("St").Value = 1
                            row.Cells("SGroNo").Value = "SF" & row.Index.ToString
                        Else

                            ' Pools quantity and line totals. PricSand is compared against the
                            ' pretax offer price once the quantity threshold is met.
                            Nom = Nom + Val(row.Cells("Quantity").Value)
                            PricSand = PricSand + Val(row.Cells("TotalDetails").Value)
                            If NomIndex = "" Then
                                NomIndex = row.Cells("ItemID").RowIndex.ToString
                            Else
                                NomIndex = NomIndex & "&" & row.Cells("ItemID").RowIndex.ToString
                            End If
                            If Nom >= Val(row.Cells("QuantityS").Value) Then
                                ' PrsSand is the offer price without tax, taken from the current
                                ' row's PriceS and TaxPerItem.
                                PrsSand = Math.Round(Val(row.Cells("PriceS").Value) / (Val(row.Cells("TaxPerItem").Value) * 0.01 + 1), 4)

                                ' The offer applies to the pool only when the pooled totals are at
                                ' least the pretax offer price, so the spread discount is never
                                ' negative.
                                If PricSand >= PrsSand Then
                                    Dim ArrItems() = NomIndex.Split("&")
                                    Dim PrsFrs As Decimal = 0
                                    For Each n In ArrItems
                                        If n <> "" Then
                                            PrsFrs += Val(DGVINVOICE.Rows(n).Cells("TotalDetails").Value)
                                        End If
                                    Next
                                    Dim prcdisc As Decimal = 0.00
                                    For i = 0 To ArrItems.Length - 1
                                        PricFrs = ArrItems(i)
                                        If PricFrs <> "" Then
                                            Dim Totaltotal As Decimal = Val(DGVINVOICE.Rows(PricFrs).Cells("TotalDetails").Value)
                                            ' Each row's share of the discount is its fraction of
                                            ' the pooled totals.
                                            Dim ppppp = (Totaltotal / PrsFrs)
                                            Dim sasd As Decimal = Math.Round(((PricSand - PrsSand) * ppppp), 4)
                                            ' The last entry takes the remainder, so the shares
                                            ' add up exactly to PricSand - PrsSand despite
                                            ' rounding. For example, PriceS 23 and tax 15 give
                                            ' PrsSand 20, and totals 15 and 10 give a discount of
                                            ' 5 split 3 and 2. The nets are 13.8 and 9.2, which
                                            ' sum to 23.
                                            If i = ArrItems.Length - 1 Then
                                                sasd = (PricSand - PrsSand) - prcdisc
                                            End If
                                            prcdisc += sasd
                                            Dim disc As Decimal
                                            disc = Math.Round((Totaltotal - sasd) * (Val(DGVINVOICE.Rows(PricFrs).Cells("TaxPerItem").Value) * 0.01), 4)
                                            DGVINVOICE.Rows(PricFrs).Cells("DiscountDetails").Value = sasd
                                            DGVINVOICE.Rows(PricFrs).Cells("TaxDetails").Value = disc
                                            DGVINVOICE.Rows(PricFrs).Cells("NetDetails").Value = Totaltotal - sasd + disc
                                            DGVINVOICE.Rows(PricFrs).Cells("St").Value = 1
                                            DGVINVOICE.Rows(PricFrs).Cells("SGroNo").Value = "PS" & ArrItems(0)
                                        End If
                                    Next
                                    Nom = 0
                                    PricSand = 0
                                    NomIndex = ""
                                Else
                                    ' Takes the current row back out of the pool so earlier rows
                                    ' can combine with later ones. Only its index digits are cut
                                    ' and the "&" before them stays, so Split can yield empty
                                    ' entries, which the <> "" checks skip.
                                    NomIndex = NomIndex.Substring(0, NomIndex.Length - row.Cells("ItemID").RowIndex.ToString.Length)
                                    Nom = Nom - Val(row.Cells("Quantity").Value)
                                    PricSand = PricSand - Val(row.Cells("TotalDetails").Value)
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
