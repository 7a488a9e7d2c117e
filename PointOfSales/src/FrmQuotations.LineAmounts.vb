' Keeps a quotation line's quantity, price, discount, tax and net amount consistent while the user
' edits them. Any change to quantity, price, bonus quantity, discount or tax fields recomputes tax
' and net from price times quantity, reading a discount ending in "%" as a percentage of that
' total. Leaving the net field works backwards to a price and discount that reproduce the typed
' net. Leaving the discount field turns a percentage into an amount, then limits it by a
' percentage from TxtPerCu or GETPERCENTINVOICEUSER.
Partial Public Class FrmQuotations
    Inherits System.Windows.Forms.Form

    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave
        ' Val reads only the leading number, so non-numeric text becomes 0.
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
    End Sub

    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs) Handles TxtPrice.Leave
        TxtPrice.Text = Math.Round(Val(TxtPrice.Text), 4)
    End Sub

    Private Sub TxtDiscountItems_Leave(sender As Object, e As EventArgs) Handles TxtDiscountItems.Leave
        PriceCustomerAndUser()
    End Sub
    Private Sub TxtNetItems_Leave(sender As Object, e As EventArgs) Handles TxtNetItems.Leave
        ' A read-only net field triggers no recalculation.
        If TxtNetItems.ReadOnly Then
        ElseIf Val(TxtQty.Text) > 0 Then
            Dim iNetItems As String = Math.Round(Val(TxtNetItems.Text), 4)
            ShowAmountPercent(TxtDiscountItems.Text)
            ' Extracts the tax contained in a tax-inclusive net, e.g. net 115 at 15% gives 115 -
            ' 115/1.15 = 15.
            Dim iTaxA As String = Math.Round(Val(iNetItems) - (Val(iNetItems) / ((Val(TxtTaxPerItem.Text) * 0.01) + 1)), 4)
            Dim iDisI As String = Math.Round(Val(TxtDiscountItems.Text), 4)
            ' Price = (net + discount - tax) / quantity, e.g. (115 + 0 - 15) / 2 = 50.
            Dim iPrice As String = Math.Round((Val(iNetItems) + Val(iDisI) - Val(iTaxA)) / Val(TxtQty.Text), 4)

            Dim iTotalForPrice As String = 0
            ' When rounding stops the price from reproducing the net exactly, the discount is
            ' dropped and a price is searched for instead.
            If Val(iNetItems) <> Math.Round((Val(iPrice) * Val(TxtQty.Text)) - Val(iDisI) + Val(iTaxA), 4) Then
                iDisI = 0
                iPrice = Math.Round((Val(iNetItems) + Val(iDisI) - Val(iTaxA)) / Val(TxtQty.Text), 4)

                ' Raises the price by 0.0001 until price times quantity exceeds net minus tax or
                ' equals it, and stores that surplus as the discount.
                Do
                    iTotalForPrice = Math.Round((Val(iPrice) * Val(TxtQty.Text)) - Val(iNetItems) + Val(iTaxA), 4)

                    If Val(iTotalForPrice) >= 0 Then
                        TxtPrice.Text = Math.Round(Val(iPrice), 4)
                        TxtDiscountItems.Text = Math.Round(Val(iTotalForPrice), 4)
                        Exit Do
                    End If

                    iPrice = Math.Round(Val(iPrice) + 0.0001, 4)
                Loop
            Else
                TxtPrice.Text = Math.Round(Val(iPrice), 4)
            End If
        Else
            ' Zero or negative quantity cannot yield a price.
            TxtPrice.Text = 0
        End If

    End Sub
    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs) Handles TxtQty.TextChanged, TxtPrice.TextChanged, TxtBounsQty.TextChanged, TxtDiscountItems.TextChanged, TxtTaxItem.TextChanged, TxtTaxPerItem.TextChanged
        Try
            ' Tax rates above 100 are rejected and reset to 0.
            If Val(TxtTaxPerItem.Text) > 100 Then
                TxtTaxPerItem.Text = "0"
                TxtTaxPerItem.Focus()
            End If

            Dim aTotalPrice As String = Val(TxtPrice.Text) * Val(TxtQty.Text)
            Dim aValDis As String = TxtDiscountItems.Text
            Dim aCheckPorA As Boolean = aValDis.Contains("%")
            If aCheckPorA Then
                Dim iRepDis As String = aValDis.Replace("%", "").Trim()
                aValDis = Val(aTotalPrice) * (Val(iRepDis) * 0.01)
            End If
            ' Tax applies after discount, e.g. price 10, quantity 3, discount "10%": 30 - 3 = 27,
            ' at 15% gives tax 4.05 and net 31.05.
            TxtTaxItem.Text = Math.Round((Val(aTotalPrice) - Val(aValDis)) * (Val(TxtTaxPerItem.Text) * 0.01), 4)
            TxtNetItems.Text = Math.Round(Val(aTotalPrice) - Val(aValDis) + Val(TxtTaxItem.Text), 4)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub PriceCustomerAndUser()
        Try
            ShowAmountPercent(TxtDiscountItems.Text)
            Dim iTemPre1 As String = ""
            ' A nonzero customer percentage takes precedence over the user percentage.
            If Val(TxtPerCu.Text) Then
                iTemPre1 = TxtPerCu.Text
            Else
                iTemPre1 = Val(GETPERCENTINVOICEUSER)
            End If
            ' Largest allowed discount, e.g. quantity 2, price 50, 10% gives 10.
            Dim aDisAll As String = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(iTemPre1) * 0.01, 4)

            If Val(TxtDiscountItems.Text) > Val(aDisAll) Then
                MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & " = " & aDisAll & "", Clsmain.GetMsg("HeaderRepN"))
                TxtDiscountItems.Text = Val(aDisAll)
                TxtDiscountItems.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ShowAmountPercent(ByVal S As String)
        Try
            Dim aValDis As String = S
            Dim aCheckPorA As Boolean = aValDis.Contains("%")
            Dim aTotalPrice As String = Val(TxtPrice.Text) * Val(TxtQty.Text)
            If aCheckPorA Then
                Dim iRepDis As String = aValDis.Replace("%", "").Trim()
                ' Replaces the percentage text with its amount, so later Val calls read an amount.
                TxtDiscountItems.Text = Math.Round(Val(aTotalPrice) * (Val(iRepDis) * 0.01), 4)

            Else
                TxtDiscountItems.Text = Math.Round(Val(TxtDiscountItems.Text), 4)
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
