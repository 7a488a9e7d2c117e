' Drives keyboard navigation and line-amount arithmetic on the sales return invoice form.
' Enter-key handlers move focus through a fixed field order, skipping disabled controls. Leave
' handlers round the typed values. One shared TextChanged handler recomputes the line tax and net
' whenever quantity, price, discount or tax percent changes. Discounts typed with a percent sign
' are turned into amounts on leaving the field, and other handlers open the contract and stock
' adjustment screens or reset the VAT rate before recalculating.
Imports Classes
Imports System.Data.SqlClient
Imports PointOfSales.Master

Partial Public Class FrmReturnSalesInvoices
    Inherits System.Windows.Forms.Form


    Private Sub BtnAddContract_Click(sender As Object, e As EventArgs) Handles BtnAddContract.Click
        ' While the form is in save mode, return type index 0 blocks the contract screen entirely.
        If BtnSave.Enabled = True Then
            If CmbTypeReturn.SelectedIndex = 0 Then
                Exit Sub
            End If
        End If
        Dim frmx As New Purchases.FrmInvoiceContract
        frmx.TypeSave = BtnSave.Enabled
        frmx.ContAll = TxtContractDetail.Text
        frmx.ShowDialog()
        ' The dialog's text is copied back only in save mode, so contract edits made while viewing
        ' a saved invoice are discarded.
        If BtnSave.Enabled = True Then
            TxtContractDetail.Text = frmx.ContAll
            CmbItemNo.Focus()

        End If
    End Sub


    Private Sub TxtNote_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNote.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCarrirGoods.Focus()
        End Select
    End Sub

    Private Sub CmbWhyRet_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbWhyRet.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter goes to the contract number when it is enabled, otherwise straight to the
                ' policy field.
                If TxtContractNo.Enabled = False Then
                    CmbPolicy.Focus()
                Else
                    TxtContractNo.Focus()
                End If

        End Select
    End Sub

    Private Sub TxtPurchaseOrderNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPurchaseOrderNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtRefNo.Focus()
        End Select
    End Sub

    Private Sub CmbCategoryVat_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCategoryVat.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbWhyRet.Enabled = True Then
                    CmbWhyRet.Focus()
                Else
                    TxtContractNo.Focus()
                End If

        End Select
    End Sub

    Private Sub CmbTypeInvoiceVat_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeInvoiceVat.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                ' Focus goes to the first enabled of cost center, fund and salesman, falling back
                ' to the item number, which is always the last stop.
                If CmbCostCenter.Enabled = True Then
                    CmbCostCenter.Focus()
                Else
                    If CmbFund.Enabled = True Then
                        CmbFund.Focus()
                    Else
                        If CmbNameSalesman.Enabled = True Then
                            CmbNameSalesman.Focus()
                        Else
                            CmbItemNo.Focus()
                        End If

                    End If
                End If

        End Select
    End Sub

    Private Sub TxtContractNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtContractNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbPolicy.Focus()
        End Select
    End Sub

    Private Sub FrmInventortEditQty_Click(sender As Object, e As EventArgs) Handles FrmInventortEditQty.Click
        Dim frm As New Inventory_Stocks.FrmEditAdjustment
        ' A stored width of "0" means no saved size, so the adjustment screen keeps its default
        ' width.
        If Clsmain.GetSizeWForm("SoEd") <> "0" Then
            frm.Width = Clsmain.GetSizeWForm("SoEd")
        End If
        frm.ReturnInvoiceID = TxtID.Text
        frm.GetTypeAddj("1", "")
        frm.MdiParent = MdiParent
        frm.Show()
    End Sub
    Private Sub CmbCarrirGoods_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCarrirGoods.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub

    Private Sub CmbPolicy_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbPolicy.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCarName.Focus()
        End Select
    End Sub

    Private Sub TxtRefNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtRefNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DtSupply.Focus()
        End Select
    End Sub

    Private Sub CmbCategoryVat_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbCategoryVat.SelectionChangeCommitted
        ' Only category index 2 takes the customer's tax type rate; every other choice clears
        ' ProTax to 0 before TaxTypeAmount recalculates with it.
        If CmbCategoryVat.SelectedIndex = 2 Then
            ProTax = ClsCust.CustomerTypeTax
        Else
            ProTax = 0
        End If

        TaxTypeAmount()
    End Sub

    Private Sub TxtDiscountAmount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountAmount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub

    Private Sub LblProfit_MouseHover(sender As Object, e As EventArgs) Handles LblProfit.MouseHover
        ' "****" marks a hidden profit, so the per-item profit tooltip is shown only when the real
        ' figure is displayed.
        If LblProfit.Text <> "****" Then
            ToolTip1.Show(ProfitAllItems, LblProfit)
        End If
    End Sub

    Private Sub TxtWaybillNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtWaybillNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCategoryVat.Focus()
        End Select
    End Sub

    Private Sub TxtBounsQty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBounsQty.Leave
        ' Val reads only the leading numeric part, so text such as "abc" becomes 0.
        TxtBounsQty.Text = Math.Round(Val(TxtBounsQty.Text), 6)
    End Sub

    Private Sub TxtQty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQty.Leave
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
        ' Return type index 1 carries no item discount. Otherwise the discount is the return
        ' discount percent applied to quantity times price, e.g. 10, qty 3, price 20 gives 10 × 60
        ' × 0.01 = 6.
        If CmbTypeReturn.SelectedIndex = 1 Then
            TxtDiscountItems.Text = 0
        Else
            TxtDiscountItems.Text = Math.Round(Val(ClsReturn.ItemReturnDiscount) * (Val(TxtQty.Text) * Val(TxtPrice.Text) * 0.01), 4)
        End If

    End Sub

    Private Sub TxtPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrice.Leave
        TxtPrice.Text = Math.Round(Val(TxtPrice.Text), 4)
    End Sub

    Private Sub TxtDiscountItems_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountItems.Leave
        ShowAmountPercent(TxtDiscountItems.Text)
    End Sub

    ''' <summary>
    ''' A tax percent above 100 is reset to 0, which raises this handler again with a valid rate.
    ''' Gross is price times quantity, and the discount is either an amount or, with "%", that
    ''' percent of gross. Tax is (gross − discount) × rate / 100, and net is gross − discount + tax,
    ''' both rounded to 4 places. Example: price 20, qty 3, discount "10%", tax 15 gives gross 60,
    ''' discount 6, tax 8.1, net 62.1.
    ''' </summary>
    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs) Handles TxtQty.TextChanged, TxtPrice.TextChanged, TxtDiscountItems.TextChanged, TxtTaxPerItem.TextChanged
        Try
            If Val(TxtTaxPerItem.Text) > 100 Then
                TxtTaxPerItem.Text = "0"
                TxtTaxPerItem.Focus()
            End If
            Dim SSS As String = Val(TxtPrice.Text) * Val(TxtQty.Text)
            Dim TotPaid As String = TxtDiscountItems.Text
            If TotPaid.Contains("%") Then
                Dim S As String = TotPaid.Replace("%", "").Trim()
                TotPaid = Val(SSS) * (Val(S) * 0.01)
            End If

            TxtTaxItem.Text = Math.Round((Val(SSS) - Val(TotPaid)) * (Val(TxtTaxPerItem.Text) * 0.01), 4)
            TxtNetItems.Text = Math.Round(Val(SSS) - Val(TotPaid) + Val(TxtTaxItem.Text), 4)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Replaces a percent discount with its amount, e.g. "10%" on gross 60 becomes 6. Writing the
    ''' amount raises the TextChanged recalculation again, now treating the value as a plain amount.
    ''' </summary>
    Public Sub ShowAmountPercent(ByVal S As String)
        Try
            Dim isShowPercent As Boolean
            isShowPercent = S.Contains("%")
            Dim SSS As String = Val(TxtPrice.Text) * Val(TxtQty.Text)

            If isShowPercent Then
                Dim S2 As String = S.Replace("%", "").Trim()
                TxtDiscountItems.Text = Math.Round(Val(SSS) * (Val(S2) * 0.01), 4)
            Else
                ' Without a percent sign the current discount text is only rounded to 4 places.
                TxtDiscountItems.Text = Math.Round(Val(TxtDiscountItems.Text), 4)
            End If


        Catch ex As Exception

        End Try
    End Sub
    Private Sub TxtInvoiceSalesNo_TextChanged(sender As Object, e As EventArgs) Handles TxtInvoiceSalesNo.TextChanged

    End Sub

    ''' <summary>
    ''' Sets the invoice (DocNo, its InvoiceID) and the item line (ItemDocNo) the screen opens on, for
    ''' callers that open it from a journal line, a cost report or another document.
    ''' </summary>
    Public Function GetTypeAddj(ByVal ItemDocNo As String, ByVal DocNo As String)
        ' Only stores the two values for later use, and the returned value is DocNo unchanged.
        ItemDocRNo = ItemDocNo
        DocNoR = DocNo
        Return DocNo
    End Function
End Class
