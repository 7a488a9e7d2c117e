' Turns typed item numbers, names and customer choices on the job-order invoice form into filled
' lists, grid rows and recalculated totals. The two item Leave handlers follow one pattern: look
' the text up, fill the unit and warehouse boxes, or open the search dialog and push each chosen
' row through CmbItemNo_Leave and BtnAddItem_Click. SearchAutoItem then moves the grid's current
' cell to that item. GetCustomerData sets ProTax, which TaxTypeAmount reads with BranchProTax to
' reprice every row before SumTotal. The salesman choice decides whether the warehouse box is a
' pickable list or a locked label, and the TextChanged handler keeps the preview tax and net boxes
' in step.
Partial Public Class FrmInvoiceJobOrder
    Inherits System.Windows.Forms.Form

#Region "CmbItemNo_Leave"
    ''' <summary>
    ''' Runs when focus leaves the item number box. It tries the text as an item ID first. If that
    ''' fails, it tries it as a unit barcode, and only then opens the search dialog.
    ''' </summary>
    Private Sub CmbItemNo_Leave(sender As Object, e As EventArgs) Handles CmbItemNo.Leave

        Try
            Dim GetItemData As String
            'search of ItemID if not have will promote to search to Item name 
            If CmbItemNo.Text.Trim <> "" Then
                GetItemData = ""
                ' Only "ar-Sa" and "en-Us" pick a name column. Any other language leaves
                ' GetItemData empty, so the text goes down the barcode and search path even when
                ' the ID exists.
                If currentLanguage = "ar-Sa" Then ' Checking of String.
                    GetItemData = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)

                ElseIf currentLanguage = "en-Us" Then ' Checking of String.
                    GetItemData = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)

                End If

                'search of ItemName

                If GetItemData = "" Then

                    ' The ElseIf runs GetBarcodeUnitItems("1") as part of its test, so that call
                    ' happens whenever GetUnitBarcode does not return 1. In the first branch the
                    ' result of GetBarcodeUnitItems("0") is not checked.
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then

                        Call GetBarcodeUnitItems("0")
                        ' Setting values from code does not raise SelectionChangeCommitted, so the
                        ' unit handler is called directly to refresh what depends on the unit.
                        Call CmbUnitName_SelectionChangeCommitted(sender, e)

                    ElseIf GetBarcodeUnitItems("1") = True Then

                        Call CmbUnitName_SelectionChangeCommitted(sender, e)

                    Else

                        ' The dialog is modal. Its TbI table "T", ItemSearchNo and the other
                        ' search fields are read only after ShowDialog returns.
                        Dim SearchItemNO As New BasicData.FrmSearchItemsAll
                        SearchItemNO.GETITEMSNO("", CmbItemNo.Text)

                        SearchItemNO.ShowDialog()

                        ' Each dialog row goes through the same steps as manual entry. The number
                        ' is set, CmbItemNo_Leave refills the unit and warehouse lists, then unit,
                        ' warehouse, batch and quantity are overwritten and the line is added.
                        ' Overwriting must come after the recursive call, because that call
                        ' refills the combos. Two selected rows mean RE runs 0 and 1, adding two
                        ' lines.
                        If SearchItemNO.TbI.Tables("T").Rows.Count > 0 Then

                            For RE = 0 To SearchItemNO.TbI.Tables("T").Rows.Count() - 1

                                CmbItemNo.Text = SearchItemNO.TbI.Tables("T").Rows(RE).Item("ItemIDI").ToString
                                ' The number now comes from the dialog, so when the ID lookup
                                ' finds it this nested call takes the found branch and does not
                                ' reopen the dialog.
                                CmbItemNo_Leave(sender, e)
                                CmbUnitName.SelectedValue = SearchItemNO.TbI.Tables("T").Rows(RE).Item("UnitIDI").ToString
                                CmbUnitName_SelectionChangeCommitted(sender, e)
                                CmbWarehoseName.SelectedValue = SearchItemNO.TbI.Tables("T").Rows(RE).Item("WarehouseIDI").ToString
                                CmbBatchNo.Text = SearchItemNO.TbI.Tables("T").Rows(RE).Item("BatchNoI").ToString
                                ' Val reads the leading number, so "3.5" gives 3.5 and non-numeric
                                ' text gives 0.
                                TxtQty.Text = Val(SearchItemNO.TbI.Tables("T").Rows(RE).Item("QtyI").ToString)
                                BtnAddItem_Click(sender, e)

                            Next

                        Else
                            ' No rows came back. A blank ItemSearchNo means nothing was picked, so
                            ' focus simply returns. Otherwise the single picked item is copied
                            ' into the boxes.
                            If SearchItemNO.ItemSearchNo.Trim = "" Then

                                CmbItemNo.Focus()

                            Else
                                CmbItemNo.Text = SearchItemNO.ItemSearchNo
                                CmbItemName.Text = SearchItemNO.ItemSearchName
                                ' Focus goes to CmbItemNo and then on to CmbUnitName, so the caret
                                ' ends in the unit box with the chosen number in place.
                                CmbItemNo.Focus()
                                CmbUnitName.Focus()
                                CmbWarehoseName.SelectedValue = SearchItemNO.WareSearchNo
                                CmbBatchNo.SelectedValue = SearchItemNO.BacthSearchNo

                            End If

                        End If
                        ' Disposed only after every field of the dialog has been read above.
                        SearchItemNO.Dispose()

                    End If

                Else

                    CmbItemName.Text = GetItemData

                    'Fill The Combo Of UnitsItems 
                    If currentLanguage = "ar-Sa" Then ' Checking of String.
                        ' The unit list is limited to this item and the current BranchID, with the
                        ' name column chosen by language.
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    ElseIf currentLanguage = "en-Us" Then ' Checking of String.
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    End If

                    ' The warehouse list is filled when no salesman is chosen ("0") or
                    ' GetSalesmanHisGoods returns 0 for the salesman. Otherwise the box is locked
                    ' and shows the SalesmanWareN text with value 0.
                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then

                        If currentLanguage = "ar-Sa" Then ' Checking of String.
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)

                        ElseIf currentLanguage = "en-Us" Then ' Checking of String.
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        End If

                        ' A non-"0" WarehousePosID pins the warehouse to that value and disables
                        ' the box.
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID

                        End If
                    Else
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0

                    End If


                    ' Both SelectionChangeCommitted handlers are called by hand after the lists
                    ' are refilled, since refilling from code does not raise them.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)

                End If
            End If
            ' Runs on every exit, including an empty box; SearchAutoItem does its own checks.
            Call SearchAutoItem()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns, as text, the index of the first grid row whose ItemID cell equals It, or "" when
    ''' none matches. For example, a match in the third row returns "2".
    ''' </summary>
    Function IsValis(ByVal It As String) As String
        Try
            IsValis = ""
            For Each Dg As DataGridViewRow In DGVINVOICE.Rows()
                If Dg.Cells("ItemID").Value = It Then
                    IsValis = Dg.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Moves the grid's current cell to column 1 of the row holding the typed item, but only when
    ''' DeleteROW is "", the box is not blank and the grid has rows. When no row matches, CInt of
    ''' the "" result raises and the Catch leaves the current cell where it was.
    ''' </summary>
    Sub SearchAutoItem()
        Try
            If DeleteROW = "" Then
                If Me.CmbItemNo.Text.Trim <> "" Then
                    If DGVINVOICE.Rows.Count > 0 Then
                        Me.DGVINVOICE.CurrentCell = DGVINVOICE(1, CInt(IsValis(Me.CmbItemNo.Text)))

                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "CmbItemName_GotFocus"
    ''' <summary>
    ''' Switches the keyboard layout to match the interface language before the user types an item
    ''' name.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus

        If currentLanguage = "ar-Sa" Then ' Checking of String.
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then ' Checking of String.
            Clsmain.SetKeyboardLanguage("EN")
        End If

    End Sub
#End Region

#Region "CmbItemName_Leave"
    ''' <summary>
    ''' Mirrors CmbItemNo_Leave with the lookup reversed: the name is resolved to an ID. There is no
    ''' barcode step, and the search dialog gets the name as its first argument.
    ''' </summary>
    Private Sub CmbItemName_Leave(sender As Object, e As EventArgs) Handles CmbItemName.Leave

        Try
            Dim GetItemData As String

            If CmbItemName.Text.Trim <> "" Then
                GetItemData = ""

                If currentLanguage = "ar-Sa" Then ' Checking of String.
                    GetItemData = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)

                ElseIf currentLanguage = "en-Us" Then ' Checking of String.
                    GetItemData = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If

                If GetItemData = "" Then

                    Dim SearchItemNO As New BasicData.FrmSearchItemsAll
                    SearchItemNO.GETITEMSNO(CmbItemName.Text, "")
                    SearchItemNO.ShowDialog()
                    If SearchItemNO.TbI.Tables("T").Rows.Count > 0 Then
                        For RE = 0 To SearchItemNO.TbI.Tables("T").Rows.Count() - 1
                            CmbItemNo.Text = SearchItemNO.TbI.Tables("T").Rows(RE).Item("ItemIDI").ToString
                            ' Dialog rows go through CmbItemNo_Leave, not this handler, because
                            ' each row supplies an ID.
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = SearchItemNO.TbI.Tables("T").Rows(RE).Item("UnitIDI").ToString
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                            CmbWarehoseName.SelectedValue = SearchItemNO.TbI.Tables("T").Rows(RE).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = SearchItemNO.TbI.Tables("T").Rows(RE).Item("BatchNoI").ToString
                            TxtQty.Text = Val(SearchItemNO.TbI.Tables("T").Rows(RE).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If SearchItemNO.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = SearchItemNO.ItemSearchNo
                            CmbItemName.Text = SearchItemNO.ItemSearchName
                            CmbItemNo.Focus()
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = SearchItemNO.WareSearchNo
                            CmbBatchNo.SelectedValue = SearchItemNO.BacthSearchNo

                        End If
                    End If
                    SearchItemNO.Dispose()
                Else
                    ' The found ID is written to the number box, and the list fills below key on
                    ' CmbItemNo.Text.
                    CmbItemNo.Text = GetItemData

                    'Fill The Combo Of UnitsItems 
                    If currentLanguage = "ar-Sa" Then ' Checking of String.
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)

                    ElseIf currentLanguage = "en-Us" Then ' Checking of String.
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)

                    End If

                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                        If currentLanguage = "ar-Sa" Then ' Checking of String.
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)

                        ElseIf currentLanguage = "en-Us" Then ' Checking of String.
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        End If
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        End If
                    Else
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0
                    End If
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            Call SearchAutoItem()
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Recomputes tax and net on every grid row, but only while BtnSave is enabled. SumTotal runs
    ''' either way. For each row, a ProTax or BranchProTax of 0 zeroes the tax and sets code "Z".
    ''' Otherwise the AmountVan rate applies to quantity times price minus discount. Example:
    ''' quantity 2, price 50, discount 10 and rate 15 give (100-10)*15*0.01 = 13.5. With
    ''' TotalDetails 100, net is 100-10+13.5 = 103.5.
    ''' </summary>
    Sub TaxTypeAmount()
        If BtnSave.Enabled = True Then
            For Each Dg As DataGridViewRow In DGVINVOICE.Rows()
                If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then

                    Dg.Cells("TaxDetails").Value = 0
                    Dg.Cells("TaxPerItem").Value = 0
                    Dg.Cells("TaxCode").Value = "Z"
                Else

                    Dg.Cells("TaxCode").Value = Dg.Cells("ItemTaxCode").Value
                    Dg.Cells("TaxPerItem").Value = Dg.Cells("AmountVan").Value
                    Dg.Cells("TaxDetails").Value = Math.Round(((Val(Dg.Cells("Quantity").Value) * Val(Dg.Cells("Price").Value)) - Val(Dg.Cells("DiscountDetails").Value)) * Val(Dg.Cells("TaxPerItem").Value) * 0.01, 4)
                End If
                Dg.Cells("NetDetails").Value = Math.Round(Val(Dg.Cells("TotalDetails").Value) - Val(Dg.Cells("DiscountDetails").Value) + Val(Dg.Cells("TaxDetails").Value), 4)
            Next
        End If
        Call SumTotal()
    End Sub

#Region "CmbNameCustomers_Leave"
    ''' <summary>
    ''' The order matters: GetCustomerData sets ProTax, which TaxTypeAmount then reads for every
    ''' row.
    ''' </summary>
    Private Sub CmbNameCustomers_Leave(sender As Object, e As EventArgs) Handles CmbNameCustomers.Leave


        Call GetCustomerData()
        Call TaxTypeAmount()
    End Sub

    ''' <summary>
    ''' Loads the chosen customer's balance, tax flag and salesman. Every path without a usable
    ''' customer resets the balance label to 0 and ProTax to 1. For invoice type index 1, a customer
    ''' that cannot be resolved triggers a message, clears the box and puts focus back on it.
    ''' </summary>
    Sub GetCustomerData()
        Try
            If CmbNameCustomers.Text.Trim <> "" Then

                If CmbTypeInvoice.SelectedIndex = 1 Then
                    If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.SelectedValue = 0 Then

                        MessageBox.Show(Clsmain.GetMsg("CustomerNoFoundN"), Clsmain.GetMsg("HeaderRepN"))

                        CmbNameCustomers.Text = ""
                        CmbNameCustomers.Focus()

                    End If
                End If
                If CmbNameCustomers.SelectedValue IsNot Nothing Then
                    If CmbNameCustomers.SelectedValue <> 0 Then
                        ' GetAccountsTree must run first; CustomerStats, CustomerBal,
                        ' CustomerTypeTax, CustomerSalesmanID and CustomerAccID are read from
                        ' ClsCust right after.
                        Call ClsCust.GetAccountsTree(CmbNameCustomers.SelectedValue, "0", BranchID)
                        If ClsCust.CustomerStats = True Then
                            Me.LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
                            ProTax = ClsCust.CustomerTypeTax
                            ' The customer's own salesman is used. When it is 0, a non-"0"
                            ' SalesmanPosID takes its place.
                            CmbNameSalesman.SelectedValue = ClsCust.CustomerSalesmanID
                            If CmbNameSalesman.SelectedValue = 0 Then
                                If SalesmanPosID <> "0" Then
                                    CmbNameSalesman.SelectedValue = SalesmanPosID
                                End If
                            End If
                            ' GetBalanceAcc decides the balance colour: white when it returns
                            ' True, navy otherwise.
                            If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) = True Then
                                Me.LblCustomerBalance.ForeColor = Color.White
                            Else
                                Me.LblCustomerBalance.ForeColor = Color.Navy
                            End If


                        Else
                            ' An inactive customer is treated like no customer (balance 0, ProTax
                            ' 1), after the message.
                            MessageBox.Show(Clsmain.GetMsg("CustomerNotActive"), Clsmain.GetMsg("HeaderRepN"))
                            Me.CmbNameCustomers.Focus()
                            Me.LblCustomerBalance.Text = 0
                            ProTax = 1
                        End If

                    Else
                        Me.LblCustomerBalance.Text = 0
                        ProTax = 1
                    End If
                Else
                    Me.LblCustomerBalance.Text = 0
                    ProTax = 1
                End If
            Else
                Me.LblCustomerBalance.Text = 0
                ProTax = 1
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "CmbNameSalesman_Leave"
    ''' <summary>
    ''' Sets the warehouse box's mode from the salesman, in the same way as the item handlers.
    ''' </summary>
    Private Sub CmbNameSalesman_Leave(sender As Object, e As EventArgs) Handles CmbNameSalesman.Leave

        Try

            ' A salesman value of "0" gives the warehouse box back as a list.
            If CmbNameSalesman.SelectedValue <> "0" Then
                ' GetSalesmanHisGoods returning 0 makes the warehouse box a list again. Any other
                ' result locks it as text with value 0. In both list cases a non-"0"
                ' WarehousePosID still pins and disables it.
                If Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0 Then
                    CmbWarehoseName.Enabled = True
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID

                    End If
                Else
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                    CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                    CmbWarehoseName.SelectedValue = 0
                End If
            Else
                CmbWarehoseName.Enabled = True
                CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Enter in the price box moves focus to the item tax box.
    ''' </summary>
    Private Sub TxtPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.TxtTaxItem.Focus()
        End Select
    End Sub

    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave

        ' The quantity is kept to 6 decimals and the price to 4, so "2.1234567" becomes 2.123457.
        ' Non-numeric text becomes 0.
        Me.TxtQty.Text = Math.Round(Val(Me.TxtQty.Text), 6)


    End Sub

    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs) Handles TxtPrice.Leave

        Me.TxtPrice.Text = Math.Round(Val(Me.TxtPrice.Text), 4)

    End Sub

    ''' <summary>
    ''' Shared by the price, quantity, tax rate and tax amount boxes, so editing any of them
    ''' refreshes the preview tax and net.
    ''' </summary>
    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs) Handles TxtPrice.TextChanged, TxtQty.TextChanged, TxtTaxPerItem.TextChanged, TxtTaxItem.TextChanged

        Try
            ' A rate above 100 is reset to "0". That assignment raises TextChanged again, so the
            ' totals are recomputed with rate 0.
            If Val(Me.TxtTaxPerItem.Text) > 100 Then
                Me.TxtTaxPerItem.Text = "0"
                Me.TxtTaxPerItem.Focus()
            End If
            ' Tax is price times quantity times rate percent. Price 20, quantity 3 and rate 5 give
            ' 3.
            Me.TxtTaxItem.Text = Math.Round(Val(Me.TxtPrice.Text) * Val(Me.TxtQty.Text) * Val(Me.TxtTaxPerItem.Text) * 0.01, 4)
            ' The text of S is split at "%". A result with more than one part means a percentage
            ' discount. S1(0) >= "0" is a text comparison, and it picks whether the percentage
            ' comes from the part before or after the sign. With S "10%" and the numbers above,
            ' net is 60 - 6 + 3 = 57.
            Dim S1 As String() = Me.S.ToString.Split("%")
            If S1.Length - 1 > 0 Then
                If S1(0) >= "0" Then
                    Me.TxtNetItems.Text = Math.Round((Val(Me.TxtPrice.Text) * Val(Me.TxtQty.Text)) - Val(((Val(Me.TxtQty.Text) * Val(Me.TxtPrice.Text)) * Val(S1(0))) * 0.01) + Val(Me.TxtTaxItem.Text), 4)
                Else
                    Me.TxtNetItems.Text = Math.Round((Val(Me.TxtPrice.Text) * Val(Me.TxtQty.Text)) - Val(((Val(Me.TxtQty.Text) * Val(Me.TxtPrice.Text)) * Val(S1(1))) * 0.01) + Val(Me.TxtTaxItem.Text), 4)
                End If
            Else
                ' Without a "%" in S, no discount is taken: net is price times quantity plus tax.
                Me.TxtNetItems.Text = Math.Round((Val(Me.TxtPrice.Text) * Val(Me.TxtQty.Text)) + Val(Me.TxtTaxItem.Text), 4)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Enter skips the date picker when it is disabled and goes straight to the invoice type.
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
    ''' Enter on the add button sends focus to the salesman box.
    ''' </summary>
    Private Sub BtnAddItem_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnAddItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.CmbNameSalesman.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Enter on the new button sends focus to the invoice number box.
    ''' </summary>
    Private Sub BtnNew_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.TxtInvoiceNo.Focus()
        End Select
    End Sub

End Class
