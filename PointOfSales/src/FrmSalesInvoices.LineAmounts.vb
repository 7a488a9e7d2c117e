' Calculates the amounts of one sales invoice line: the quantity, unit price, discount and
' tax-percent boxes feed one recalculation that writes the line tax and net. Leaving the net box
' works the other way and derives the price and discount from a typed net. Leave handlers round
' the entered values and cap the discount by a customer or user percentage. A discount typed as
' "n%" becomes an amount of quantity times price. Writing to the price or discount boxes raises
' their TextChanged events, so each back-calculation or cap also reruns the net recalculation.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Classes
Partial Public Class FrmSalesInvoices
    Inherits System.Windows.Forms.Form


    Private Sub Label7_MouseHover(sender As Object, e As EventArgs) Handles Label7.MouseHover
        ' Val reads empty or non-numeric text as 0, so the tooltip shows zeros instead of failing.
        ' Rounding to two places affects the display only.
        ToolTip1.Show(Clsmain.GetMsg("WithTax") & Clsmain.GetDis(Math.Round(Val(TxtVat1.Text), 2)) & vbNewLine & Clsmain.GetMsg("NotWithTax") & Clsmain.GetDis(Math.Round(Val(TxtVat0.Text), 2)), Label7)
    End Sub
    Private Sub Label55_MouseHover(sender As Object, e As EventArgs) Handles Label55.MouseHover
        ToolTip1.Show(Clsmain.GetMsg("WithTax") & Clsmain.GetDis(Math.Round(Val(T1), 2)) & vbNewLine & Clsmain.GetMsg("NotWithTax") & Clsmain.GetDis(Math.Round(Val(T0), 2)), Label55)
    End Sub

    Private Sub CmbCarrirGoods_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCarrirGoods.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub
    Private Sub TxtWaybillNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtWaybillNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCategoryVat.Focus()
        End Select
    End Sub
    Private Sub DTInvoice_Leave(sender As Object, e As EventArgs) Handles DTInvoice.Leave
        DueDataCustomer()
    End Sub
    Private Sub TxtBounsQty_Leave(sender As Object, e As EventArgs) Handles TxtBounsQty.Leave
        ' Quantities keep six decimals and prices four. Math.Round uses banker's rounding at exact
        ' midpoints.
        TxtBounsQty.Text = Math.Round(Val(TxtBounsQty.Text), 6)
    End Sub

    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
    End Sub

    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs) Handles TxtPrice.Leave
        TxtPrice.Text = Math.Round(Val(TxtPrice.Text), 4)
    End Sub

    Private Sub TxtDiscountItems_Leave(sender As Object, e As EventArgs) Handles TxtDiscountItems.Leave
        Try
            ' Errors from the cap check are swallowed, so leaving the box never raises.
            PriceCustomerAndUser()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TxtNetItems_Leave(sender As Object, e As EventArgs) Handles TxtNetItems.Leave
        ' This runs only while the net box is editable. With a zero or negative quantity the price
        ' is reset to 0, which avoids dividing by the quantity.
        If TxtNetItems.ReadOnly = False Then
            If Val(TxtQty.Text) > 0 Then
                ShowAmountPercent(TxtDiscountItems.Text)
                ' The typed net counts as tax-inclusive: tax = net - net/(1+rate). The rest of the
                ' net, plus any discount, divided by the quantity gives the unit price.
                Dim Net$ = Math.Round(Val(TxtNetItems.Text), 4)
                Dim TaxVal$ = Math.Round((Val(Net) - (Val(Net) / (Val(TxtTaxPerItem.Text) * 0.01 + 1))), 4)
                Dim Dis$ = Math.Round(Val(TxtDiscountItems.Text), 4)
                Dim Pri$ = Math.Round(((Val(Net) + Val(Dis)) - Val(TaxVal)) / Val(TxtQty.Text), 4)
                Dim Check$ = "0", disnew$ = "0"
                ' If the rounded price does not rebuild the typed net, the discount is dropped and
                ' the price rises in 0.0001 steps until price*qty exceeds the pre-tax amount; the
                ' excess becomes the discount. Example: net 10, tax 15%, qty 3, no discount gives
                ' tax 1.3043 and price 2.8986; 2.8986*3 = 8.6958 gives check 0.0001, so the price
                ' is 2.8986 and the discount 0.0001.
                If (Val(Net)) <> (Math.Round((Val(Pri) * Val(TxtQty.Text) - Val(Dis)) + Val(TaxVal), 4)) Then
                    Dis = 0
                    Pri = Math.Round(((Val(Net) + Val(Dis)) - Val(TaxVal)) / Val(TxtQty.Text), 4)
                    Do
                        Check = Math.Round((Val(Pri) * Val(TxtQty.Text) - Val(Net) + Val(TaxVal)), 4)
                        If Val(Check) > 0 Then
                            TxtPrice.Text = Math.Round(Val(Pri), 4)
                            TxtDiscountItems.Text = Math.Round(Val(Check), 4)
                            Exit Do
                        End If
                        Pri = Math.Round(Val(Pri) + 0.0001, 4)
                    Loop
                Else
                    TxtPrice.Text = Math.Round(Val(Pri), 4)
                End If
            Else
                TxtPrice.Text = 0
            End If
        End If
    End Sub
    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs) Handles TxtQty.TextChanged, TxtPrice.TextChanged, TxtDiscountItems.TextChanged, TxtTaxPerItem.TextChanged
        Try
            ' A tax percent above 100 is reset to 0. That assignment raises this handler again,
            ' and both runs then use the 0 rate.
            If Val(TxtTaxPerItem.Text) > 100 Then
                TxtTaxPerItem.Text = "0"
                TxtTaxPerItem.Focus()
            End If
            Dim Pri$ = CDbl(Val(TxtPrice.Text) * Val(TxtQty.Text))
            Dim Discount$ = TxtDiscountItems.Text
            Dim AmountTaxCheck As Boolean
            ' A discount containing "%" is a percentage of quantity times price. Otherwise Val
            ' reads it as an amount.
            AmountTaxCheck = Discount$.Contains("%")
            If AmountTaxCheck = True Then
                Dim TaxLessAmountv1$ = Discount.Replace("%", "").Trim()
                Discount = (Val(Pri) * (Val(TaxLessAmountv1) * 0.01))
            End If
            ' Example: price 10, qty 2, discount "10%" gives total 20 and discount 2; tax 15%
            ' gives (20-2)*0.15 = 2.7, so the net is 20.7.
            TxtTaxItem.Text = Math.Round(((Val(Pri) - Val(Discount)) * (Val(TxtTaxPerItem.Text) * 0.01)), 4)
            TxtNetItems.Text = Math.Round(Val(Pri) - Val(Discount) + Val(TxtTaxItem.Text), 4)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub PriceCustomerAndUser()
        Try
            ' A percent discount is turned into an amount first, so the comparison below uses
            ' money on both sides.
            ShowAmountPercent(TxtDiscountItems.Text)
            Dim Per$ = ""
            ' The customer percentage wins when it is nonzero.
            If Val(TxtPerCu.Text) <> 0 Then
                Per = TxtPerCu.Text
            Else
                Per = Val(GETPERCENTINVOICEUSER())
            End If
            ' The cap is that percentage of quantity times price. With qty 4, price 25 and 5%, N =
            ' 5, so a discount of 7 is cut to 5 after the message. A zero percentage caps any
            ' positive discount at 0.
            Dim N$ = Math.Round((Val(TxtQty.Text) * Val(TxtPrice.Text)) * Val(Per) * 0.01, 4)
            If Val(TxtDiscountItems.Text) > Val(N) Then
                MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & " = " & N & "", Clsmain.GetMsg("HeaderRepN"))
                ' Writing the discount reruns TxtQty_TextChanged, so tax and net follow the capped
                ' value.
                TxtDiscountItems.Text = Val(N)
                TxtDiscountItems.Focus()
            End If
        Catch ex As Exception
        End Try

    End Sub
    Public Sub ShowAmountPercent(S$)
        Try
            Dim AmountTaxCheck As Boolean
            Dim pri$ = CDbl(Val(TxtPrice.Text) * Val(TxtQty.Text))
            ' Only the percent form reads S; otherwise the discount box's own text is rounded.
            AmountTaxCheck = S.Contains("%")
            If AmountTaxCheck = True Then
                Dim TaxLessAmountv1$ = S.Replace("%", "").Trim()
                ' Example: price 12.5, qty 4, "10%" gives 5.
                TxtDiscountItems.Text = Math.Round((Val(pri) * (Val(TaxLessAmountv1) * 0.01)), 4)
            Else
                TxtDiscountItems.Text = Math.Round(Val(TxtDiscountItems.Text), 4)
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtNetItems_TextChanged(sender As Object, e As EventArgs) Handles TxtNetItems.TextChanged

    End Sub

    Private Sub CmbTaxExempReason_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTaxExempReason.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Sets the invoice (DocNo, its InvoiceID) and the item line (ItemDocNo) the screen opens on, for
    ''' callers that open it from a journal line, a cost report or another document.
    ''' </summary>
    Public Function GetTypeAddj(ByVal ItemDocNo As String, ByVal DocNo As String)
        ' The targets go into form fields, and DocNo is returned unchanged.
        ItemDocRNo = ItemDocNo
        DocNoR = DocNo
        Return DocNo
    End Function
End Class
