Imports Classes

Partial Public Class FrmReturnSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accepts a plain amount or a percentage ending in "%". With price 20, quantity 3 and "10%",
    ''' the discount becomes 60 * 0.10 = 6. A plain amount is only rounded to four places.
    ''' </summary>
    Public Sub ShowAmountPercent(ByVal S As String)
        Try
            Dim Amount As Boolean = S.Contains("%")
            Dim NetAmount As String
            NetAmount = Val(TxtPrice.Text) * Val(TxtQty.Text)
            If Amount = True Then
                Dim Resultdiscount As String = S.Replace("%", "").Trim()
                TxtDiscountItems.Text = Math.Round(Val(NetAmount) * (Val(Resultdiscount) * 0.01), 4)
            Else
                TxtDiscountItems.Text = Math.Round(Val(TxtDiscountItems.Text), 4)
            End If
        Catch ex As Exception
        End Try
    End Sub
#Region "TxtQty_Leave"
    Private Sub TxtQty_Leave(sender As Object, e As EventArgs)
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
        If TxtInvoiceSalesNo.Text = "" Then
            TxtDiscountItems.Text = 0
        Else
            ' The GetPriceReturn value is applied as a percentage of quantity times price: 10 with
            ' quantity 3 and price 5 gives 1.5.
            TxtDiscountItems.Text = Math.Round(Val(Clsmain.GetPriceReturn(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, "9", "DR")) * (Val(TxtQty.Text) * Val(TxtPrice.Text) * 0.01), 4)
        End If
    End Sub
#End Region

#Region "TxtPrice_Leave"
    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs)
        TxtPrice.Text = Math.Round(Val(TxtPrice.Text), 4)
    End Sub

#End Region

#Region "TxtDiscountItems_Leave"
    Private Sub TxtDiscountItems_Leave(sender As Object, e As EventArgs)
        ShowAmountPercent(TxtDiscountItems.Text)
    End Sub
#End Region
#Region "TxtQty_TextChanged"
    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs)
        Try
            ' Tax rates above 100 are reset to 0 before totals are worked out.
            If Val(TxtTaxPerItem.Text) > 100 Then
                TxtTaxPerItem.Text = "0"
                TxtTaxPerItem.Focus()
            End If
            Dim Net As String
            Net = Val(TxtPrice.Text) * Val(TxtQty.Text)
            Dim StrDisc As String = TxtDiscountItems.Text
            Dim Amount As Boolean = StrDisc.Contains("%")
            If Amount = True Then
                Dim Resultdiscount As String = StrDisc.Replace("%", "").Trim()
                StrDisc = Val(Net) * (Val(Resultdiscount) * 0.01)
            End If
            ' Tax is charged after discount, and net reads back the rounded tax. Net 60, discount
            ' 6, rate 15 gives tax 8.1 and net 62.1.
            TxtTaxItem.Text = Math.Round((Val(Net) - Val(StrDisc)) * (Val(TxtTaxPerItem.Text) * 0.01), 4)
            TxtNetItems.Text = Math.Round(Val(Net) - Val(StrDisc) + Val(TxtTaxItem.Text), 4)
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
