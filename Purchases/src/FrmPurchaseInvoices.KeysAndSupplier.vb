' Handles keyboard flow and lookups on a purchase invoice form. Item entry turns a typed name or
' number into an item ID, or opens a search dialog whose chosen rows are each loaded and added as
' invoice lines. Leaving the supplier box loads the supplier's balance, credit period, discount
' percent and tax flag. TaxTypeAmount then uses that tax flag (ProTax) to recompute every grid
' row, and DueDataProvider uses the period to set the due date. The invoice type decides whether a
' cash fund or a due date is shown. Most key handlers move focus on Enter and toggle an optional
' field on Ctrl.
Imports Classes
Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Does nothing when the box is empty except call SearchAutoItem. Otherwise it first copies the
    ''' supplier discount into the item discount box, then looks the name up in Items. The name
    ''' column depends on currentLanguage, and Y receives the matching ItemID or "".
    ''' </summary>
    Private Sub CmbItemName_Leave(sender As Object, e As EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text <> "" Then
                GetPerPro()
                Dim Y As String = ""

                ' If currentLanguage is neither value, Y stays "" and the search dialog opens even
                ' for an exact name.
                If currentLanguage = "ar-Sa" Then
                    Y = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    Y = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If

                ' With no exact match, the search dialog is seeded with the typed name. Each row
                ' the user picks in its table "T" becomes one invoice line.
                If Y = "" Then

                    Dim FrmSearchItemsAll As New BasicData.FrmSearchItemsAll
                    FrmSearchItemsAll.GETITEMSNO(CmbItemName.Text, "")
                    FrmSearchItemsAll.ShowDialog()
                    If FrmSearchItemsAll.TbI.Tables("T").Rows.Count > 0 Then
                        ' For each row, CmbItemNo_Leave runs first. The unit, warehouse, batch and
                        ' quantity taken from the row are then set over its result, and
                        ' BtnAddItem_Click adds the line, so the fields end up holding the last
                        ' row.
                        For YY As Integer = 0 To FrmSearchItemsAll.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = FrmSearchItemsAll.TbI.Tables("T").Rows(YY)("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = FrmSearchItemsAll.TbI.Tables("T").Rows(YY)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = FrmSearchItemsAll.TbI.Tables("T").Rows(YY)("WarehouseIDI").ToString
                            CmbBatchNo.Text = FrmSearchItemsAll.TbI.Tables("T").Rows(YY)("BatchNoI").ToString
                            ' Val reads the leading number of the text, so a non-numeric quantity
                            ' becomes 0.
                            TxtQty.Text = Val(FrmSearchItemsAll.TbI.Tables("T").Rows(YY)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        ' When no rows came back, the dialog may still hold a single selected
                        ' item; if its number is blank, the user is returned to the name box.
                        If FrmSearchItemsAll.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = FrmSearchItemsAll.ItemSearchNo
                            CmbItemName.Text = FrmSearchItemsAll.ItemSearchName
                            CmbItemNo.Focus()
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = FrmSearchItemsAll.WareSearchNo
                            CmbBatchNo.SelectedValue = FrmSearchItemsAll.BacthSearchNo
                        End If
                    End If
                Else
                    ' On an exact match, the unit list is filled from ViewUnits for this item and
                    ' branch, showing the Arabic or English unit name.
                    CmbItemNo.Text = Y

                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    End If

                    ' A WarehousePosID other than "0" locks the warehouse to that ID.
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    ' Setting values in code does not raise SelectionChangeCommitted, so both
                    ' handlers are called directly to refresh unit-dependent data and the batch
                    ' list.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If

            End If
            SearchAutoItem()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Recomputes tax and net for every row, but only while BtnSave is enabled. Totals are
    ''' re-summed either way. With ProTax 0, each row gets zero tax and code "Z". Otherwise the row
    ''' takes the item's tax code and rate from AmountVan. Example: quantity 3, price 10, discount
    ''' 2, rate 15 gives (30-2)*15*0.01 = 4.2.
    ''' </summary>
    Sub TaxTypeAmount()
        If BtnSave.Enabled Then
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Val(ProTax) = 0 Then
                    row.Cells("TaxDetails").Value = 0
                    row.Cells("TaxPerItem").Value = 0
                    row.Cells("TaxCode").Value = "Z"
                Else
                    row.Cells("TaxCode").Value = row.Cells("ItemTaxCode").Value
                    row.Cells("TaxPerItem").Value = row.Cells("AmountVan").Value
                    row.Cells("TaxDetails").Value = Math.Round(((Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value)) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value) * 0.01, 4)
                End If
                ' Net starts from TotalDetails rather than quantity times price. For TotalDetails
                ' 30 in the example above, net is 30-2+4.2 = 32.2, rounded to 4 places.
                row.Cells("NetDetails").Value = Math.Round((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) + Val(row.Cells("TaxDetails").Value), 4)
            Next
        End If
        SUMTotal()
    End Sub
    ''' <summary>
    ''' Supplier data is loaded first so that ProTax is current before rows are re-taxed.
    ''' </summary>
    Private Sub CmbNameProvider_Leave(sender As Object, e As EventArgs) Handles CmbNameProvider.Leave
        Call GetProviderData()
        TaxTypeAmount()
    End Sub

    ''' <summary>
    ''' Every path sets the balance, period, credit limit, discount percent and ProTax before the
    ''' due date is recomputed. Any exception skips the remaining steps silently.
    ''' </summary>
    Sub GetProviderData()
        Try
            If CmbNameProvider.Text.Trim <> "" Then
                ' For invoice type index 1, the supplier must be picked from the list. Typed text
                ' with no SelectedValue shows a message and is cleared.
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    If CmbNameProvider.SelectedValue Is Nothing Then
                        MessageBox.Show(Clsmain.GetMsg("ProviderFoundN"), Clsmain.GetMsg("HeaderRepN"))
                        CmbNameProvider.Text = ""
                        CmbNameProvider.Focus()
                    End If
                End If
                If CmbNameProvider.SelectedValue IsNot Nothing Then

                    ' Loads the supplier's account figures into ClsCust. CustomerStats tells
                    ' whether the supplier is active.
                    ClsCust.GetAccountsTree(CmbNameProvider.SelectedValue, "1", BranchID)
                    If ClsCust.CustomerStats = True Then
                        LblProviderBalance.Text = Val(ClsCust.CustomerBal)
                        TsPeriodProvider.Text = Val(ClsCust.CustomerPeriod)
                        TsMaxCreditProvider.Text = Val(ClsCust.CustomerMaxBal)

                        TxtPerCu.Text = ClsCust.CustomerPerDis

                        ProTax = ClsCust.CustomerTypeTax

                        ' The balance label turns white when GetBalanceAcc returns true for this
                        ' account and permission string, and navy otherwise.
                        If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) Then
                            LblProviderBalance.ForeColor = Color.White
                        Else
                            LblProviderBalance.ForeColor = Color.Navy
                        End If

                    Else
                        ' An inactive supplier gets zeroed figures, and ProTax is set to 1 so that
                        ' rows stay on the taxed branch of TaxTypeAmount.
                        MessageBox.Show(Clsmain.GetMsg("ProviderNotActive"), Clsmain.GetMsg("HeaderRepN"))
                        CmbNameProvider.Focus()
                        LblProviderBalance.Text = 0
                        TsPeriodProvider.Text = 0
                        TsMaxCreditProvider.Text = 0
                        TxtPerCu.Text = 0
                        ProTax = 1
                    End If
                Else
                    ' No list selection: the same defaults as for an inactive supplier, but
                    ' without a message.
                    LblProviderBalance.Text = 0
                    TsPeriodProvider.Text = 0
                    TsMaxCreditProvider.Text = 0
                    TxtPerCu.Text = 0
                    ProTax = 1
                End If
            Else
                ' Empty supplier text: the same defaults again.
                LblProviderBalance.Text = 0
                TsPeriodProvider.Text = 0
                TsMaxCreditProvider.Text = 0
                TxtPerCu.Text = 0
                ProTax = 1
            End If
            ' Runs after TsPeriodProvider is set, so the due date reflects the new credit period.
            DueDataProvider()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Due date is the invoice date plus the credit period in days, written as yyyy/MM/dd; a period
    ''' of 30 moves it 30 days past the invoice date. If the period or date can't be converted, the
    ''' exception is caught and DTDue keeps its old value.
    ''' </summary>
    Sub DueDataProvider()
        Try
            DTDue.Text = Format(DateAdd("d", CInt(TsPeriodProvider.Text), DTInvoice.Text), "yyyy/MM/dd")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CmbNameProvider_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameProvider.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Each change of invoice type re-applies fund, payment and due-date rules.
    ''' </summary>
    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        GetDateTypeIn()
    End Sub
    ''' <summary>
    ''' Enabling and resetting controls happens only while BtnSave is enabled, but the label and
    ''' visibility switch below always run.
    ''' </summary>
    Sub GetDateTypeIn()
        Try
            If BtnSave.Enabled = True Then
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    ' For type index 0, a CashierPosID other than "0" locks the fund box. It is
                    ' preset to that cashier only when X is False or no fund is shown yet.
                    If CashierPosID <> "0" Then

                        If X = False Or CmbFund.Text = "" Then
                            CmbFund.SelectedValue = CashierPosID
                        End If
                        CmbFund.Enabled = False
                    Else
                        CmbFund.Enabled = True
                    End If
                    CmbPayments.Enabled = True

                Else
                    ' For any other type, the payment choice is disabled and reset to its first
                    ' entry. TypePayment and the due-date calculation then run again.
                    CmbPayments.Enabled = False
                    CmbPayments.SelectedIndex = 0
                    TypePayment()
                    DueDataProvider()
                End If
            End If

            ' Index 0 shows the fund box under the "Fund" caption; any other index shows the due
            ' date instead.
            If CmbTypeInvoice.SelectedIndex = 0 Then
                LblType.Text = Clsmain.GetMsg("Fund")
                DTDue.Visible = False
                CmbFund.Visible = True
            Else
                LblType.Text = Clsmain.GetMsg("DateDue")
                DTDue.Visible = True
                CmbFund.Visible = False
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter skips the invoice date when that field is disabled. On Error Resume Next lets a failed
    ''' Focus call pass without an error.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        If DTInvoice.Enabled = False Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    CmbTypeInvoice.Focus()
            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    DTInvoice.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Enter hides the batch box when its list holds exactly one entry and goes straight to
    ''' quantity; otherwise it shows and focuses the batch box. Ctrl toggles the batch box, using
    ''' the label's visibility as the current state.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbBatchNo.Items.Count = 1 Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
            Case Keys.ControlKey
                If LblBatchNo.Visible = True Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves from batch to quantity; Ctrl is accepted but does nothing.
    ''' </summary>
    Private Sub CmbBatchNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
            Case Keys.ControlKey
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the batch list for the current item, branch and chosen warehouse. It is also called
    ''' directly after an exact item-name match.
    ''' </summary>
    Private Sub CmbWarehoseName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted

        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)

    End Sub

    ''' <summary>
    ''' Enter on the add button moves to the supplier date field.
    ''' </summary>
    Private Sub BtnAddItem_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnAddItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DtProvdDate.Focus()
            Case Keys.ControlKey
        End Select
    End Sub

    ''' <summary>
    ''' Enter on the new button moves to the ID box.
    ''' </summary>
    Private Sub BtnNew_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtID.Focus()
            Case Keys.ControlKey
        End Select
    End Sub


    ''' <summary>
    ''' Enter on the invoice type goes to payments for index 0 and to the supplier box otherwise.
    ''' </summary>
    Private Sub CmbTypeInvoice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    CmbPayments.Focus()
                Else
                    CmbNameProvider.Focus()
                End If

        End Select
    End Sub


    ''' <summary>
    ''' Enter in the item discount moves on to the item tax box.
    ''' </summary>
    Private Sub TxtDiscountItems_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtTaxItem.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to the discount. Ctrl toggles the currency price field only while saving is
    ''' allowed, with Label26's visibility serving as the toggle state.
    ''' </summary>
    Private Sub TxtPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtDiscountItems.Focus()
            Case Keys.ControlKey
                If BtnSave.Enabled = True Then
                    If Label26.Visible = True Then
                        Label26.Visible = False
                        TxtPriceCurr.Visible = False
                    Else
                        Label26.Visible = True
                        TxtPriceCurr.Visible = True
                        TxtPriceCurr.Focus()
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Enter stays on the name box while it is empty. Ctrl always opens the search seeded with the
    ''' name, even when the name matches exactly, and imports picked rows the same way as the Leave
    ''' handler.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemName.Text.Trim = "" Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If
            Case Keys.ControlKey
                If CmbItemName.Text.Trim <> "" Then
                    Dim FrmSearchItemsAll As New BasicData.FrmSearchItemsAll
                    FrmSearchItemsAll.GETITEMSNO(CmbItemName.Text, "")
                    FrmSearchItemsAll.ShowDialog()
                    If FrmSearchItemsAll.TbI.Tables("T").Rows.Count > 0 Then
                        For Y As Integer = 0 To FrmSearchItemsAll.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = FrmSearchItemsAll.TbI.Tables("T").Rows(Y)("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = FrmSearchItemsAll.TbI.Tables("T").Rows(Y)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = FrmSearchItemsAll.TbI.Tables("T").Rows(Y)("WarehouseIDI").ToString
                            CmbBatchNo.Text = FrmSearchItemsAll.TbI.Tables("T").Rows(Y)("BatchNoI").ToString
                            TxtQty.Text = Val(FrmSearchItemsAll.TbI.Tables("T").Rows(Y)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else


                        If FrmSearchItemsAll.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = FrmSearchItemsAll.ItemSearchNo
                            CmbItemName.Text = FrmSearchItemsAll.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = FrmSearchItemsAll.WareSearchNo
                            CmbBatchNo.SelectedValue = FrmSearchItemsAll.BacthSearchNo
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter only moves on when the quantity is above zero. Ctrl toggles the bonus quantity field.
    ''' </summary>
    Private Sub TxtQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else
                    TxtPrice.Focus()
                End If
            Case Keys.ControlKey
                If TxtBounsQty.Visible = True Then
                    LblQtyBouns.Visible = False
                    TxtBounsQty.Visible = False
                Else
                    LblQtyBouns.Visible = True
                    TxtBounsQty.Visible = True
                    TxtBounsQty.Focus()
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Enter goes to units when GetUnitBarcode returns 1 or when the number isn't blank. Ctrl opens
    ''' the search seeded through the second argument with the item number instead of the name.
    ''' </summary>
    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                Else
                    If CmbItemNo.Text.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbUnitName.Focus()
                    End If
                End If
            Case Keys.ControlKey
                If CmbItemNo.Text.Trim <> "" Then
                    Dim FrmSearchItemsAll As New BasicData.FrmSearchItemsAll
                    FrmSearchItemsAll.GETITEMSNO("", CmbItemNo.Text)
                    FrmSearchItemsAll.ShowDialog()

                    ' Picked rows are imported line by line, exactly as in CmbItemName_Leave.
                    If FrmSearchItemsAll.TbI.Tables("T").Rows.Count > 0 Then
                        For Y As Integer = 0 To FrmSearchItemsAll.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = FrmSearchItemsAll.TbI.Tables("T").Rows(Y)("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = FrmSearchItemsAll.TbI.Tables("T").Rows(Y)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = FrmSearchItemsAll.TbI.Tables("T").Rows(Y)("WarehouseIDI").ToString
                            CmbBatchNo.Text = FrmSearchItemsAll.TbI.Tables("T").Rows(Y)("BatchNoI").ToString
                            TxtQty.Text = Val(FrmSearchItemsAll.TbI.Tables("T").Rows(Y)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If FrmSearchItemsAll.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                        Else
                            CmbItemNo.Text = FrmSearchItemsAll.ItemSearchNo
                            CmbItemName.Text = FrmSearchItemsAll.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = FrmSearchItemsAll.WareSearchNo
                            CmbBatchNo.SelectedValue = FrmSearchItemsAll.BacthSearchNo
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter skips the warehouse when it is locked by WarehousePosID.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbWarehoseName.Enabled = False Then
                    TxtQty.Focus()
                Else
                    CmbWarehoseName.Focus()
                End If
            Case Keys.ControlKey
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to the supplier number. Ctrl opens the supplier search filtered by the invoice
    ''' type index and copies the chosen row's name, tax number, address, card and mobile.
    ''' </summary>
    Private Sub CmbNameProvider_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameProvider.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtProvNo.Focus()
            Case Keys.ControlKey
                Dim FrmSearchProvider = New FrmSearchProviderAll
                FrmSearchProvider.TypeCus = CmbTypeInvoice.SelectedIndex
                FrmSearchProvider.ShowDialog()
                If FrmSearchProvider.CustSearchNo.Trim <> "" Then
                    CmbNameProvider.SelectedValue = FrmSearchProvider.CustSearchNo
                    CmbNameProvider.Text = FrmSearchProvider.DGVINVOICE.SelectedRows(0).Cells("PCName").Value.ToString
                    TxtTaxNo.Text = FrmSearchProvider.DGVINVOICE.SelectedRows(0).Cells("TaxNo").Value.ToString
                    TxtAddress.Text = FrmSearchProvider.DGVINVOICE.SelectedRows(0).Cells("PCAddress").Value.ToString
                    TxtCardNo.Text = FrmSearchProvider.DGVINVOICE.SelectedRows(0).Cells("CardNo").Value.ToString
                    TxtMobielNo.Text = FrmSearchProvider.DGVINVOICE.SelectedRows(0).Cells("Mobile").Value.ToString
                End If
                ' Focus returns to the supplier box, so leaving it later runs GetProviderData
                ' through the Leave handler.
                CmbNameProvider.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' Builds the item discount from the supplier percent: 5 becomes "5%", and 0 or non-numeric
    ''' text becomes 0.
    ''' </summary>
    Sub GetPerPro()
        If Val(TxtPerCu.Text) <> 0 Then
            TxtDiscountItems.Text = Val(TxtPerCu.Text) & "%"
        Else
            TxtDiscountItems.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Enter in the supplier number moves to the supplier date.
    ''' </summary>
    Private Sub TxtProvNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtProvNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DtProvdDate.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter in the discount amount moves to save.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountAmount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter in the discount percent moves to save.
    ''' </summary>
    Private Sub TxtDiscountPer_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountPer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Converts the percent into an amount of the invoice total read through GetDisNo. A total of
    ''' 200 at 5 percent gives 200*5*0.01 = 10, rounded to 4 places, before GetDiscountAmount
    ''' applies it.
    ''' </summary>
    Private Sub TxtDiscountPer_Leave(sender As Object, e As EventArgs) Handles TxtDiscountPer.Leave
        TxtDiscountAmount.Text = Math.Round(Val(Clsmain.GetDisNo(TxtTotals.Text)) * Val(TxtDiscountPer.Text) * 0.01, 4)
        GetDiscountAmount()
    End Sub

    ''' <summary>
    ''' A typed amount is applied as it stands, with no percent conversion.
    ''' </summary>
    Private Sub TxtDiscountAmount_Leave(sender As Object, e As EventArgs) Handles TxtDiscountAmount.Leave
        GetDiscountAmount()
    End Sub
End Class
