' Handles item lookup, customer loading and keyboard navigation for the quotation form. Leaving or
' searching the item name or number turns the text into an item number, either by a direct lookup
' or through a search dialog. Each row picked in that dialog is replayed through CmbItemNo_Leave
' and BtnAddItem_Click, and the unit and warehouse lists are refilled for the current language and
' BranchID. Customer changes go through GetCustomerData, which copies balance, discount, tax type,
' offer, price list and salesman from ClsCust, or falls back to GetDeflutCustomer. Most KeyUp
' handlers move focus on Return and toggle optional fields on Ctrl. A non-empty DeleteROW stops
' the item, warehouse and batch handlers from acting.
Imports System.Data.SqlClient
Imports System.Drawing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Imports System.Windows.Forms
Imports System.Math
Partial Public Class FrmQuotations
    Inherits Form

    ''' <summary>
    ''' Moves the grid's current cell to column 1 of the row whose index comes from the item number
    ''' through IsValis and CInt. This only happens when no row deletion is pending, the item number
    ''' is not blank and the grid has rows. Any failure, such as an index past the last row, is
    ''' swallowed and leaves the current cell where it was.
    ''' </summary>
    Sub SearchAutoItem()
        Try
            If DeleteROW = "" Then
                If CmbItemNo.Text.Trim <> "" Then
                    If DGVINVOICE.Rows.Count > 0 Then
                        DGVINVOICE.CurrentCell = DGVINVOICE.Item(1, CInt(IsValis(CmbItemNo.Text)))
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
        ' The comparison is exact, so a culture string other than these two leaves the keyboard
        ' layout unchanged.
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Resolves the typed item name when focus leaves the box. GetPerCus runs first, then the name
    ''' is matched against the column for the current language. No ID opens the search dialog; an ID
    ''' fills the item number, units and warehouses and replays the unit and warehouse commit
    ''' handlers. SearchAutoItem runs at the end on every path.
    ''' </summary>
    Private Sub CmbItemName_Leave(sender As Object, e As EventArgs) Handles CmbItemName.Leave
        Try

            If CmbItemName.Text.Trim <> "" Then
                GetPerCus()
                Dim st As String = ""
                If currentLanguage = "ar-Sa" Then


                    ' Arabic matches ItemName and English matches ItemNameEng. Any other language
                    ' skips both, so st stays empty and the search dialog opens.
                    st = GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then

                    st = GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If

                ' An empty result sends the user to the search dialog with the typed name as
                ' filter. The Using block disposes the dialog once its results have been read.
                If st = "" Then
                    Using Frsearch As New BasicData.FrmSearchItemsAll
                    Frsearch.GETITEMSNO(CmbItemName.Text, "")
                    Frsearch.ShowDialog()
                    ' Rows in table T are multi-line picks from the dialog. Each row replays
                    ' manual entry: it sets the item number and runs CmbItemNo_Leave, then sets
                    ' unit, warehouse, batch and quantity from that row, then calls
                    ' BtnAddItem_Click. The dialog's values are set after CmbItemNo_Leave has run,
                    ' so they are what BtnAddItem_Click sees.
                    If Frsearch.TbI.Tables("T").Rows.Count > 0 Then

                        For i As Integer = 0 To Frsearch.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = Frsearch.TbI.Tables("T").Rows(i)("ItemIDI").ToString

                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = Frsearch.TbI.Tables("T").Rows(i)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = Frsearch.TbI.Tables("T").Rows(i)("WarehouseIDI").ToString
                            CmbBatchNo.Text = Frsearch.TbI.Tables("T").Rows(i)("BatchNoI").ToString
                            ' Val turns a blank or non-numeric quantity into 0. For example "abc"
                            ' becomes 0 and "3.5" becomes 3.5.
                            TxtQty.Text = Val(Frsearch.TbI.Tables("T").Rows(i)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        ' No rows and a blank ItemSearchNo means the dialog closed without a
                        ' choice, so focus goes back to the name box.
                        If Frsearch.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = Frsearch.ItemSearchNo
                            CmbItemName.Text = Frsearch.ItemSearchName
                            CmbItemNo.Focus()
                            CmbUnitName.Focus()

                            CmbWarehoseName.SelectedValue = Frsearch.WareSearchNo
                            ' This single-pick path sets the batch by SelectedValue, while the
                            ' multi-row path above sets the batch Text.
                            CmbBatchNo.SelectedValue = Frsearch.BacthSearchNo

                        End If
                    End If
                    End Using
                Else


                    ' A direct match skips the dialog. The found ID becomes the item number, and
                    ' the unit and warehouse lists are built for it.
                    CmbItemNo.Text = st

                    If currentLanguage = "ar-Sa" Then

                        ' The unit list comes from ViewUnits with the item number and BranchID as
                        ' filter values. MName or MNameEng is the display column, chosen by
                        ' language.
                        FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text,
                                                    "BranchID", BranchID, "Qty", CmbUnitName)
                    ElseIf currentLanguage = "en-Us" Then

                        FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text,
                                                    "BranchID", BranchID, "Qty", CmbUnitName)
                    End If
                    ' The warehouse list is loaded only when no salesman is chosen ("0") or
                    ' GetSalesmanHisGoods returns 0 for the chosen salesman. Otherwise the box is
                    ' locked in Simple style, shows the SalesmanWareN text and has SelectedValue
                    ' 0.
                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                        If currentLanguage = "ar-Sa" Then

                            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text,
                                                           "BranchID", BranchID, CmbWarehoseName)
                        ElseIf currentLanguage = "en-Us" Then

                            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text,
                                                           "BranchID", BranchID, CmbWarehoseName)
                        End If
                        ' A non-"0" WarehousePosID pins the list to that warehouse and disables
                        ' the box so it cannot be changed.
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        End If
                    Else

                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0
                    End If
                    ' Setting values in code does not raise SelectionChangeCommitted, so the unit
                    ' handler and then the warehouse handler are called here directly.
                    CmbUnitName_SelectionChangeCommitted(sender, e)

                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            ' Runs whether or not the name was blank or resolved, so the grid selection follows
            ' the item number on every exit.
            SearchAutoItem()
        Catch Ex As Exception

        End Try
    End Sub

    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        Try
            CmbNameCustomers_SelectedIndexChanged(sender, e)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' TaxTypeAmount runs after GetCustomerData, so it runs once the customer's tax type has been
    ''' stored in ProTax.
    ''' </summary>
    Private Sub CmbNameCustomers_Leave(sender As Object, e As EventArgs) Handles CmbNameCustomers.Leave
        GetCustomerData()
        TaxTypeAmount()
    End Sub
    ''' <summary>
    ''' Loads the chosen customer's settings into the form. A blank name, a null or 0 SelectedValue,
    ''' or an inactive customer all end in GetDeflutCustomer. Errors are swallowed, which can leave
    ''' some fields updated and others not.
    ''' </summary>
    Sub GetCustomerData()
        Try

            If CmbNameCustomers.Text.Trim <> "" Then
                ' Invoice type index 1 needs a real customer. A name with no matching value shows
                ' a message and clears the text, then the checks below still run and apply the
                ' defaults.
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.SelectedValue = 0 Then
                        MessageBox.Show(GetMsg("CustomerNoFoundN"), GetMsg("HeaderRepN"))
                        CmbNameCustomers.Text = ""
                        CmbNameCustomers.Focus()
                    End If
                End If
                If CmbNameCustomers.SelectedValue IsNot Nothing Then
                    If CmbNameCustomers.SelectedValue <> 0 Then
                        ' Loads the customer into ClsCust, whose Customer* fields are read below.
                        ' CustomerStats decides whether the customer is treated as active.
                        ClsCust.GetAccountsTree(CmbNameCustomers.SelectedValue, "0", BranchID)
                        If ClsCust.CustomerStats Then

                            LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
                            TxtPerCu.Text = ClsCust.CustomerPerDis
                            ProTax = ClsCust.CustomerTypeTax
                            CustOffer = ClsCust.CustomerSpOffersID
                            ' The price type ID is used directly as the list index. An ID outside
                            ' the list leaves the price as it is, and the salesman,
                            ' balance colour and branch steps below still run.
                            If ClsCust.CustomerPriceTypeID >= -1 AndAlso ClsCust.CustomerPriceTypeID < CmbPrice.Items.Count Then
                                CmbPrice.SelectedIndex = ClsCust.CustomerPriceTypeID
                            End If
                            ' The customer's own salesman is tried first. A result of 0 falls back
                            ' to SalesmanPosID when that is not "0".
                            CmbNameSalesman.SelectedValue = ClsCust.CustomerSalesmanID

                            If CmbNameSalesman.SelectedValue = 0 Then
                                If SalesmanPosID <> "0" Then
                                    CmbNameSalesman.SelectedValue = SalesmanPosID
                                End If

                            End If
                            ' The result of GetBalanceAcc picks the balance colour: True gives
                            ' white, False gives navy.
                            If GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) Then
                                LblCustomerBalance.ForeColor = Color.White
                            Else
                                LblCustomerBalance.ForeColor = Color.Navy
                            End If


                            ' Refreshes the customer's branch list for the selected customer.
                            FillCustomerBranch(CmbNameCustomers.SelectedValue)
                        Else
                            ' An inactive customer keeps its name in the box but gets default
                            ' pricing, discount, tax and offer.
                            MessageBox.Show(GetMsg("CustomerNotActive"), GetMsg("HeaderRepN"))
                            CmbNameCustomers.Focus()
                            GetDeflutCustomer()
                        End If
                    Else
                        GetDeflutCustomer()
                    End If
                Else
                    GetDeflutCustomer()
                End If
            Else
                GetDeflutCustomer()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Resets the pricing state to neutral values: the first price list entry, zero balance and
    ''' discount, tax type 1 and offer "0". Salesman, branch and warehouse are left as they are.
    ''' </summary>
    Sub GetDeflutCustomer()
        CmbPrice.SelectedIndex = 0
        LblCustomerBalance.Text = 0

        TxtPerCu.Text = 0
        ProTax = 1
        CustOffer = "0"
    End Sub
    Private Sub CmbNameCustomers_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbNameCustomers.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Recomputes whether the warehouse box can be chosen from, using the same three outcomes as
    ''' the warehouse step in CmbItemName_Leave. The warehouse list itself is not refilled here.
    ''' </summary>
    Private Sub CmbNameSalesman_Leave(sender As Object, e As EventArgs) Handles CmbNameSalesman.Leave
        Try
            If CmbNameSalesman.SelectedValue <> "0" Then
                ' This undoes the locked Simple state set when GetSalesmanHisGoods is nonzero,
                ' then applies the POS warehouse again. A salesman of "0" gives the warehouse box
                ' back as a list.
                If GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0 Then

                    CmbWarehoseName.Enabled = True
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If

                Else
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                    CmbWarehoseName.Text = GetMsg("SalesmanWareN")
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

    ''' <summary>
    ''' While the date picker is disabled, Return skips it and goes to the price list, or to the
    ''' invoice type when the price list is disabled. Otherwise Return goes to the date.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        If DTInvoice.Enabled = False Then
            On Error Resume Next
            Select Case e.KeyCode
                Case 13 'Keys.Return
                    If CmbPrice.Enabled = False Then
                        CmbTypeInvoice.Focus()
                    Else
                        CmbPrice.Focus()
                    End If

            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case 13 'Keys.Return
                    DTInvoice.Focus()
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Return decides whether the batch step is needed. Ctrl toggles the batch controls by hand.
    ''' Nothing happens while DeleteROW is set.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbWarehoseName.KeyUp
        If DeleteROW <> "" Then Exit Sub
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 ' Keys.Return
                ' Exactly one batch means there is nothing to choose, so the batch is hidden and
                ' focus jumps to quantity. With 0 or 2 or more items the batch box is shown and
                ' focused.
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
    ''' Return on the add button goes back to the salesman box.
    ''' </summary>
    Private Sub BtnAddItem_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnAddItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                CmbNameSalesman.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Return on the New button goes to the invoice number.
    ''' </summary>
    Private Sub BtnNew_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                TxtInvoiceNo.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Return moves on to the customer branch. Ctrl opens the customer search dialog, filtered by
    ''' the invoice type index, and copies the picked customer's details into the form.
    ''' </summary>
    Private Sub CmbNameCustomers_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameCustomers.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                CmbBranchCustomer.Focus()
            Case Keys.ControlKey

                Dim FrA As New FrmSearchCustomerAll
                FrA.GETTypeNO(CmbTypeInvoice.SelectedIndex)
                FrA.ShowDialog()
                ' A blank CustSearchNo means nothing was picked, and every customer field keeps
                ' its old value.
                If FrA.CustSearchNo.Trim <> "" Then

                    CmbNameCustomers.SelectedValue = FrA.CustSearchNo
                    CmbNameCustomers.Text = FrA.CustSearchName
                    ' All details are read from the dialog grid's first selected row. Under On
                    ' Error Resume Next, a missing column or row skips just that statement and
                    ' leaves that field unchanged.
                    TxtTaxNo.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("TaxNo").Value.ToString
                    TxtAddress.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("PCAddress").Value.ToString
                    TxtCardNo.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("CardNo").Value.ToString
                    TxtMobielNo.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("Mobile").Value.ToString
                    TxtEmailCus.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("Email").Value.ToString

                    TxtIdNo.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("IdnitityNo").Value.ToString

                    TxtBulidNo.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("PCBulidNo").Value.ToString
                    TxtSubNo.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("PCExtraNo").Value.ToString
                    TxtDist.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("PCIDistrict").Value.ToString


                    TxtZip.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("Zip").Value.ToString

                    ' DBNull, 0 or non-numeric text all give "0". For example "7" stays "7", while
                    ' an empty cell gives "0".
                    If IsDBNull(FrA.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value) OrElse Val(FrA.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString) = 0 Then
                        TxtCountryID.Text = "0"
                    Else
                        TxtCountryID.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString
                    End If
                    If IsDBNull(FrA.DGVINVOICE.SelectedRows(0).Cells("CityID").Value) OrElse Val(FrA.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString) = 0 Then

                        TxtCityID.Text = "0"
                    Else
                        TxtCityID.Text = FrA.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString
                    End If

                    ' Val followed by ToString normalises the value: "2" stays "2", and an empty
                    ' or non-numeric cell becomes "0".
                    TxtTypeIdnitityNo.Text = Val(FrA.DGVINVOICE.SelectedRows(0).Cells("TypeIdnitityNo").Value.ToString).ToString
                End If
                ' Focus returns to the customer name in both cases, so leaving it later runs
                ' GetCustomerData for the picked customer.
                CmbNameCustomers.Focus()
        End Select
    End Sub

    Private Sub CmbTypeInvoice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                CmbNameCustomers.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Return goes to the cost center, or straight to the policy box when the cost center is
    ''' disabled.
    ''' </summary>
    Private Sub CmbPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                If CmbCostCenter.Enabled = False Then
                    CmbPolicy.Focus()
                Else
                    CmbCostCenter.Focus()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Item discount hands over to the item tax box.
    ''' </summary>
    Private Sub TxtDiscountItems_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                TxtTaxItem.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Price hands over to the item discount, continuing the line-entry chain of quantity, price,
    ''' discount, tax and then add.
    ''' </summary>
    Private Sub TxtPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                TxtDiscountItems.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Return goes to the net amount only when it is editable, otherwise straight to the add
    ''' button.
    ''' </summary>
    Private Sub TxtTaxPerItem_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTaxPerItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 ' Keys.Return

                If TxtNetItems.ReadOnly = False Then
                    TxtNetItems.Focus()
                Else
                    BtnAddItem.Focus()

                End If

        End Select
    End Sub

    ''' <summary>
    ''' Return goes to the tax percentage if it is shown, else to the net amount or the add button.
    ''' Ctrl shows or hides the tax percentage, but only while Save is enabled.
    ''' </summary>
    Private Sub TxtTaxItem_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTaxItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                If TxtTaxPerItem.Visible = True Then
                    TxtTaxPerItem.Focus()
                Else
                    If TxtNetItems.ReadOnly = False Then
                        TxtNetItems.Focus()
                    Else
                        BtnAddItem.Focus()

                    End If
                End If
            Case Keys.ControlKey
                If BtnSave.Enabled = True Then
                    If TxtTaxPerItem.Visible = True Then
                        LblPerTax.Visible = False
                        TxtTaxPerItem.Visible = False
                    Else
                        LblPerTax.Visible = True
                        TxtTaxPerItem.Visible = True
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Return does not resolve the name itself. Moving focus to the unit box raises
    ''' CmbItemName_Leave, which does the lookup. Ctrl opens the search dialog filtered by name,
    ''' with the same result handling as CmbItemName_Leave, and the dialog is disposed explicitly
    ''' afterwards.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        If DeleteROW <> "" Then Exit Sub
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 ' Keys.Return
                If CmbItemName.Text.Trim = "" Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If


            Case Keys.ControlKey
                If CmbItemName.Text.Trim <> "" Then
                    Dim Frsearch As New BasicData.FrmSearchItemsAll
                    Frsearch.GETITEMSNO(CmbItemName.Text, "")
                    Frsearch.ShowDialog()
                    If Frsearch.TbI.Tables("T").Rows.Count > 0 Then

                        For i As Integer = 0 To Frsearch.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = Frsearch.TbI.Tables("T").Rows(i)("ItemIDI").ToString

                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = Frsearch.TbI.Tables("T").Rows(i)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = Frsearch.TbI.Tables("T").Rows(i)("WarehouseIDI").ToString
                            CmbBatchNo.Text = Frsearch.TbI.Tables("T").Rows(i)("BatchNoI").ToString
                            TxtQty.Text = Val(Frsearch.TbI.Tables("T").Rows(i)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else

                        If Frsearch.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = Frsearch.ItemSearchNo
                            CmbItemName.Text = Frsearch.ItemSearchName
                            ' Unlike the Leave path, focus goes straight to the unit box without
                            ' first passing through the item number.
                            CmbUnitName.Focus()

                            CmbWarehoseName.SelectedValue = Frsearch.WareSearchNo
                            CmbBatchNo.SelectedValue = Frsearch.BacthSearchNo

                        End If

                    End If
                    Frsearch.Dispose()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Return moves on only for a positive quantity: "0", "-1" or "abc" (Val gives 0) keep focus
    ''' here. Ctrl toggles the bonus quantity controls and focuses the bonus box when it is shown.
    ''' </summary>
    Private Sub TxtQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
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

    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                ' When GetUnitBarcode returns 1, focus goes straight to the unit box. Otherwise a
                ' blank item number keeps focus here.
                If GetUnitBarcode(CmbItemNo.Text) = 1 Then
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

                    Dim Frsearch As New BasicData.FrmSearchItemsAll
                    ' The filter is passed as the second argument, so the dialog searches by item
                    ' number instead of by name. The rest matches the name search.
                    Frsearch.GETITEMSNO("", CmbItemNo.Text)
                    Frsearch.ShowDialog()
                    If Frsearch.TbI.Tables("T").Rows.Count > 0 Then

                        For i As Integer = 0 To Frsearch.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = Frsearch.TbI.Tables("T").Rows(i)("ItemIDI").ToString

                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = Frsearch.TbI.Tables("T").Rows(i)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = Frsearch.TbI.Tables("T").Rows(i)("WarehouseIDI").ToString
                            CmbBatchNo.Text = Frsearch.TbI.Tables("T").Rows(i)("BatchNoI").ToString
                            TxtQty.Text = Val(Frsearch.TbI.Tables("T").Rows(i)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If Frsearch.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                        Else
                            CmbItemNo.Text = Frsearch.ItemSearchNo
                            CmbItemName.Text = Frsearch.ItemSearchName
                            CmbUnitName.Focus()

                            CmbWarehoseName.SelectedValue = Frsearch.WareSearchNo
                            CmbBatchNo.SelectedValue = Frsearch.BacthSearchNo
                        End If


                    End If
                    Frsearch.Dispose()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Return skips the warehouse box when it is locked by the POS warehouse or by a salesman's own
    ''' goods.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                If CmbWarehoseName.Enabled = False Then
                    TxtQty.Focus()
                Else
                    CmbWarehoseName.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Return goes to quantity, unless a row deletion is pending.
    ''' </summary>
    Private Sub CmbBatchNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBatchNo.KeyUp
        If DeleteROW <> "" Then Exit Sub
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                TxtQty.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Shared by both discount boxes. Only digits (48 to 57), '.' (46), backspace (8) and '%' (37)
    ''' get through, and any other key is dropped by setting Handled. For example "5" is kept and
    ''' "a" is dropped.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDiscountAmount.KeyPress, TxtDiscountPer.KeyPress
        Try
            If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
            Else
                If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
                Else
                    If Asc(e.KeyChar) = 37 Then ' % PER
                    Else
                        e.Handled = True
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Return in the amount box goes straight to Save.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountAmount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                BtnSave.Focus()
        End Select
    End Sub

    Private Sub TxtDiscountPer_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountPer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13 'Keys.Return
                BtnSave.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Works out the amount from the percentage as the total (through GetDisNo and Val) times the
    ''' percentage times 0.01, rounded to 4 places. For example a total of 200 and "12.5%" gives 25,
    ''' because Val stops at the '%'. GetDiscountAmount then runs with the new amount.
    ''' </summary>
    Private Sub TxtDiscountPer_Leave(sender As Object, e As EventArgs) Handles TxtDiscountPer.Leave

        TxtDiscountAmount.Text = Math.Round(Val(GetDisNo(TxtTotals.Text)) * Val(TxtDiscountPer.Text) * 0.01, 4)
        GetDiscountAmount()
    End Sub

End Class
