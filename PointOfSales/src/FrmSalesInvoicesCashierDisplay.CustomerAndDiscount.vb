' Drives the customer, discount, coupon and VAT side of the cashier invoice screen, plus item
' search, cash drawer report printing and panel dragging. Leaving the customer combo runs
' GetCustomerData first. It loads the customer's discount percent, tax flag and offer setting from
' ClsCust, or falls back to GetDeflutCustomer. SelectOfferCustomer then checks that offer setting
' against the grid, and TaxTypeAmount recomputes each row's tax and net before SUMTotal. The
' ProTax and CustOffer fields carry the customer's settings between these steps. Item entry fields
' recompute line tax and net on every change, while leaving the discount field caps it at the
' customer's or user's allowed percentage.
Imports Classes
Imports BasicData
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits System.Windows.Forms.Form

#Region "OBJECT"

#End Region

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Acts only when the coupon box holds text. The invoice discount percent is zeroed and passed
    ''' through GetDiscountPer before the box is cleared and re-enabled. Both discount fields become
    ''' editable again, and PriceType runs last.
    ''' </summary>
    Public Sub CouponDelete()
#Enable Warning IDE1006 ' Naming Styles
        If TxtCopenDiscount.Text.Trim <> "" Then
            TxtDiscountPer.Text = 0
            Call GetDiscountPer()
            PictureBox4.Image = My.Resources.Resources.coupon_icon
            TxtCopenDiscount.Text = ""
            TxtCopenDiscount.Enabled = True
            TxtCopenDiscount.Focus()
            TxtDiscountAmount.ReadOnly = False
            TxtDiscountPer.ReadOnly = False
            PriceType()
        End If
    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Call DiscountDelete("D")
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Does nothing when the card box is blank. T chooses the result: "D" clears and re-enables the
    ''' card number and shows the gift icon, while any other value keeps the number, locks the box
    ''' and shows the scissors icon.
    ''' </summary>
    Public Sub DiscountDelete(T As String)
#Enable Warning IDE1006 ' Naming Styles
        If TxtCardNo.Text.Trim <> "" Then
            ' A nonzero cash discount is undone first by zeroing the percent and running
            ' GetDiscountPer.
            If Not Val(TxtDiscountCash.Text) = 0 Then
                TxtDiscountPer.Text = 0
                Call GetDiscountPer()
            End If

            If T = "D" Then
                PictureBox1.Image = My.Resources.Resources.gift_ico55n
                TxtCardNo.Enabled = True
                TxtCardNo.Text = ""
                TxtCardNo.Focus()
            Else
                PictureBox1.Image = My.Resources.Resources.scissors_icon
                TxtCardNo.Enabled = False
            End If
        End If
    End Sub
    Private Sub CmbFund_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbFund.SelectedIndexChanged
    End Sub

    Private Sub CmbNameCustomers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameCustomers.SelectedIndexChanged
    End Sub

    Private Sub PBS_Click(sender As Object, e As EventArgs) Handles PBS.Click
        Try
            ' Opens the item search modally, seeded with the current item number. Each row the
            ' dialog returns in table "T" is added as its own invoice line. With no rows, a
            ' remembered single item is only loaded into the entry fields and is not added.
            Dim _FrmSearchItemsAll As New FrmSearchItemsAll
            _FrmSearchItemsAll.GETITEMSNO("", CmbItemNo.Text)
            _FrmSearchItemsAll.ShowDialog()
            If _FrmSearchItemsAll.TbI.Tables("T").Rows.Count > 0 Then
                For I As Integer = 0 To _FrmSearchItemsAll.TbI.Tables("T").Rows.Count - 1
                    CmbItemNo.Text = _FrmSearchItemsAll.TbI.Tables("T").Rows(I)("ItemIDI").ToString
                    ' BarCodeAdd is saved, set to "False" for the CmbItemNo_Leave call, and then
                    ' restored, so its value outside this loop is unchanged.
                    Dim AutoAdd As String = BarCodeAdd : BarCodeAdd = "False"
                    CmbItemNo_Leave(sender, e)
                    BarCodeAdd = AutoAdd
                    ' These are set after CmbItemNo_Leave has loaded the item, so the row's unit,
                    ' warehouse, batch and quantity replace whatever that call chose before
                    ' BtnAddItems runs.
                    CmbUnitName.SelectedValue = _FrmSearchItemsAll.TbI.Tables("T").Rows(I)("UnitIDI").ToString
                    CmbWarehoseName.SelectedValue = _FrmSearchItemsAll.TbI.Tables("T").Rows(I)("WarehouseIDI").ToString
                    CmbBatchNo.Text = _FrmSearchItemsAll.TbI.Tables("T").Rows(I)("BatchNoI").ToString
                    TxtQty.Text = Val(_FrmSearchItemsAll.TbI.Tables("T").Rows(I)("QtyI").ToString)
                    BtnAddItems()
                Next
            Else
                ' A blank ItemSearchNo only returns focus to the item number. Otherwise the
                ' remembered item, warehouse and batch are filled in for the cashier to finish.
                If _FrmSearchItemsAll.ItemSearchNo.Trim = "" Then
                    CmbItemNo.Focus()
                Else
                    CmbItemNo.Text = _FrmSearchItemsAll.ItemSearchNo
                    CmbItemName.Text = _FrmSearchItemsAll.ItemSearchName
                    CmbItemNo.Focus()
                    ' Moving focus from the item number box to the unit combo raises the item
                    ' box's Leave event before the warehouse and batch are set.
                    CmbUnitName.Focus()
                    CmbWarehoseName.SelectedValue = _FrmSearchItemsAll.WareSearchNo
                    CmbBatchNo.SelectedValue = _FrmSearchItemsAll.BacthSearchNo
                End If


            End If
            ' Disposed only after all of its result properties have been read.
            _FrmSearchItemsAll.Dispose()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Panel18_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel18.MouseUp
        Dragging = False
    End Sub
    ''' <summary>
    ''' While Dragging1 is set, the panel moves by the cursor's change since MouseDown. e.X and e.Y
    ''' are relative to the panel, so the grab point stays under the cursor. Example: pressed at X
    ''' 10 and moved to X 25, Left grows by 15.
    ''' </summary>
    Private Sub Panel6_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel6.MouseMove
        If Dragging1 Then
            With CType(sender, Control)
                .Left += e.X - cursorX1
                .Top += e.Y - CursorY1
                .BringToFront()
            End With
        End If
    End Sub
    Private Sub Panel6_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel6.MouseUp
        Dragging1 = False
    End Sub
    Private Sub Panel6_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel6.MouseDown
        ' Records where inside the panel the press happened, which MouseMove uses as its reference
        ' point.
        Dragging1 = True
        cursorX1 = e.X
        CursorY1 = e.Y
    End Sub

    Private Sub TxtCopenDiscount_TextChanged(sender As Object, e As EventArgs) Handles TxtCopenDiscount.TextChanged

    End Sub

    Private Sub TxtCardNo_TextChanged(sender As Object, e As EventArgs) Handles TxtCardNo.TextChanged
    End Sub

    Private Sub CmbTypeInvoice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter goes to the fund combo for invoice type index 0 and to the customer combo
                ' for any other index.
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    CmbFund.Focus()
                Else
                    CmbNameCustomers.Focus()
                End If

        End Select
    End Sub

    Private Sub CmbUnitName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbUnitName.SelectedIndexChanged
    End Sub

    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        ' Index 1 requires a listed customer. The card discount is cleared, the combo becomes
        ' DropDownList so free text cannot be typed, and DisplayMobileDiscount runs. Other indexes
        ' restore typing and the card box.
        If CmbTypeInvoice.SelectedIndex = 1 Then
            Call DiscountDelete("D")
            ' Needed after DiscountDelete("D"), because that call re-enables the card box when it
            ' held a number.
            TxtCardNo.Enabled = False
            CmbNameCustomers.DropDownStyle = ComboBoxStyle.DropDownList
            DisplayMobileDiscount()
        Else
            CmbNameCustomers.DropDownStyle = ComboBoxStyle.DropDown
            TxtCardNo.Enabled = True
            CmbNameCustomers.Enabled = True
        End If
    End Sub

    Private Sub BtnOpenCash_Click(sender As Object, e As EventArgs) Handles BtnOpenCash.Click
        Call OpenCashDrower()
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Prints OpenCashDrower.rpt from the startup folder to the printer named in the "printcashier"
    ''' registry value, and only when that value is non-empty. Any load or print error is swallowed,
    ''' and focus always returns to the item number.
    ''' </summary>
    Public Function OpenCashDrower()
#Enable Warning IDE1006 ' Naming Styles
        Try


            If Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier") <> "" Then
                Dim mainPath As String = Application.StartupPath & "\OpenCashDrower.rpt"
                Report.Load(mainPath)
                Report.PrintOptions.NoPrinter = False
                Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier")
                ' Prints one collated copy, with start and end page 0, which Crystal Reports
                ' treats as all pages.
                Report.PrintToPrinter(1, True, 0, 0)
            End If
        Catch ex As Exception

        End Try
        CmbItemNo.Focus()
    End Function

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' Shows the item image form non-modally, and only when an item number is entered.
        If CmbItemNo.Text.Trim <> "" Then
            Dim _FrmImageItems As New FrmImageItems
            _FrmImageItems.GETITEMSNO(CmbItemNo.Text)
            _FrmImageItems.Show()
        End If
    End Sub

    Private Sub TxtTax_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTaxItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddItems()
        End Select
    End Sub

    Private Sub TxtTaxTotal_TextChanged(sender As Object, e As EventArgs) Handles TxtTaxTotal.TextChanged
        TxtTaxTotal1.Text = TxtTaxTotal.Text
    End Sub

    Private Sub CmbNameCustomers_Leave(sender As Object, e As EventArgs) Handles CmbNameCustomers.Leave

        ' Order matters: GetCustomerData sets ProTax, CustOffer and CmbCategoryVat, and the next
        ' two calls read them.
        GetCustomerData()
        SelectOfferCustomer()
        TaxTypeAmount()
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Rows are rewritten only while BtnSave is enabled, but SUMTotal runs in every case. A row is
    ''' taxed only when ProTax and BranchProTax are both nonzero and the VAT category is index 2.
    ''' Its rate then comes from AmountVan and its code from ItemTaxCode.
    ''' </summary>
    Public Sub TaxTypeAmount()
#Enable Warning IDE1006 ' Naming Styles
        If BtnSave.Enabled = True Then
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                    row.Cells("TaxDetails").Value = 0
                    row.Cells("TaxPerItem").Value = 0
                    row.Cells("TaxCode").Value = ""
                Else
                    If (CmbCategoryVat.SelectedIndex = 2) Then
                        row.Cells("TaxCode").Value = row.Cells("ItemTaxCode").Value
                        row.Cells("TaxPerItem").Value = row.Cells("AmountVan").Value
                        ' Tax is charged on quantity times price less the line discount. Example:
                        ' 2 × 50 less 10 at 15% gives 90 × 15 × 0.01 = 13.5.
                        row.Cells("TaxDetails").Value = Math.Round(((Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value)) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value) * 0.01, 4)
                    Else
                        row.Cells("TaxDetails").Value = 0
                        row.Cells("TaxPerItem").Value = 0
                        row.Cells("TaxCode").Value = ""
                    End If
                End If
                ' Net starts from TotalDetails, then subtracts the discount and adds the tax.
                ' TotalDetails 100, discount 10 and tax 13.5 give 103.5.
                row.Cells("NetDetails").Value = Math.Round((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) + Val(row.Cells("TaxDetails").Value), 4)
            Next
        End If

        Call SUMTotal()
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Loads the customer's settings into the form and shared fields. It falls back to
    ''' GetDeflutCustomer when the name is blank, no value is selected, the value is 0, the customer
    ''' is inactive, CustomerPCType is not 0, or an exception occurs.
    ''' </summary>
    Public Sub GetCustomerData()
#Enable Warning IDE1006 ' Naming Styles
        Try
            If CmbNameCustomers.Text.Trim <> "" Then

                ' For invoice type index 1, a typed name with no matching list value shows a
                ' message and clears the text.
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.SelectedValue = 0 Then
                        MessageBox.Show(Clsmain.GetMsg("CustomerNoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                        CmbNameCustomers.Text = ""
                        CmbNameCustomers.Focus()
                    End If
                End If
                If CmbNameCustomers.SelectedValue IsNot Nothing Then
                    If CmbNameCustomers.SelectedValue <> 0 Then
                        ' ClsCust is queried with the selected id, "0" and BranchID, and the
                        ' checks below read its Customer* properties.
                        ClsCust.GetAccountsTree(CmbNameCustomers.SelectedValue, "0", BranchID)
                        If ClsCust.CustomerStats Then
                            If ClsCust.CustomerPCType = 0 Then
                                TxtPerCu.Text = ClsCust.CustomerPerDis
                                ProTax = ClsCust.CustomerTypeTax
                                CustOffer = ClsCust.CustomerSpOffersID

                                CmbNameSalesman.SelectedValue = ClsCust.CustomerSalesmanID
                                TxtCustomerBalance.Text = Val(ClsCust.CustomerBal)
                                TsPeriodCustomer.Text = Val(ClsCust.CustomerPeriod)
                                TsMaxCreditCustomers.Text = Val(ClsCust.CustomerMaxBal)

                                ' A zero tax flag selects VAT index 3. Any other value selects
                                ' index 2, the only category under which TaxTypeAmount charges
                                ' tax.
                                If Val(ProTax) = 0 Then
                                    CmbCategoryVat.SelectedIndex = 3
                                Else
                                    CmbCategoryVat.SelectedIndex = 2
                                End If

                                ' A customer with no salesman gets the POS default SalesmanPosID,
                                ' unless that default is "0".
                                If CmbNameSalesman.SelectedValue = 0 Then
                                    If SalesmanPosID <> "0" Then
                                        CmbNameSalesman.SelectedValue = SalesmanPosID
                                    End If
                                End If
                            Else
                                MessageBox.Show(Clsmain.GetMsg("CustomerOut"), Clsmain.GetMsg("HeaderRepN"))
                                CmbNameCustomers.Text = ""
                                Call GetDeflutCustomer()
                            End If
                        Else
                            MessageBox.Show(Clsmain.GetMsg("CustomerNotActive"), Clsmain.GetMsg("HeaderRepN"))
                            CmbNameCustomers.Focus()
                            Call GetDeflutCustomer()
                        End If
                    Else

                        Call GetDeflutCustomer()
                    End If
                Else
                    Call GetDeflutCustomer()
                End If
            Else

                Call GetDeflutCustomer()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            CmbNameCustomers.Focus()
            Call GetDeflutCustomer()
        End Try

    End Sub

    ''' <summary>
    ''' Resets to default settings: VAT index 2, ProTax 1, CustOffer "0" and zero balances and
    ''' discount. It also clears every ClsCust customer property, leaving CustomerStats True and
    ''' PCType 0, so later reads see an active, taxed customer with no offer.
    ''' </summary>
    Public Sub GetDeflutCustomer()
        CmbCategoryVat.SelectedIndex = 2

        TxtCustomerBalance.Text = 0
        TxtPerCu.Text = 0
        TsPeriodCustomer.Text = 0
        TsMaxCreditCustomers.Text = 0
        ProTax = 1
        CustOffer = "0"

        ClsCust.CustomerID = 0
        ClsCust.CustomerName = ""
        ClsCust.CustomerTaxNo = ""
        ClsCust.CustomerAddress = ""
        ClsCust.CustomerBal = 0
        ClsCust.CustomerPerDis = 0
        ClsCust.CustomerMaxBal = 0
        ClsCust.CustomerBulidNo = ""
        ClsCust.CustomerExtraNo = ""
        ClsCust.CustomerEmail = ""
        ClsCust.CustomerCity = ""
        ClsCust.CustomerStats = True
        ClsCust.CustomerPCType = 0
        ClsCust.CustomerTypeTax = 1
        ClsCust.CustomerSpOffersID = 0
        ClsCust.CustomerPriceTypeID = 0
        ClsCust.CustomerSalesmanID = 0
        ClsCust.CustomerIdnNo = ""
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Returns True after showing a message and refocusing the customer combo. For CustOffer "1" or
    ''' "3" this happens when a coupon is entered, and for "1" or "2" when a grid line is flagged as
    ''' an offer item. With "1" the coupon check runs first and returns at once. An empty grid
    ''' always returns False.
    ''' </summary>
    Public Function SelectOfferCustomer() As Boolean
#Enable Warning IDE1006 ' Naming Styles
        Dim itemOK As Boolean = False
        If DGVINVOICE.Rows.Count > 0 Then

            If CustOffer = "1" Or CustOffer = "3" Then
                If TxtCopenDiscount.Text <> "" Then
                    MessageBox.Show(Clsmain.GetMsg("CustomerNotCoupon"), Clsmain.GetMsg("HeaderRepN"))
                    itemOK = True
                    CmbNameCustomers.Focus()
                    Return itemOK
                End If
            End If
            If CustOffer = "1" Or CustOffer = "2" Then
                If GetOfferItems() = True Then
                    MessageBox.Show(Clsmain.GetMsg("CustomerNotSpecialOffer"), Clsmain.GetMsg("HeaderRepN"))
                    itemOK = True
                    CmbNameCustomers.Focus()
                End If
            End If
        End If

        Return itemOK
    End Function
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Returns True at the first row whose OfferItem cell is not "0", and False otherwise. An
    ''' exception while reading the cells also yields False.
    ''' </summary>
    Public Function GetOfferItems() As Boolean
#Enable Warning IDE1006 ' Naming Styles
        Dim itemOK As Boolean = False
        Try
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("OfferItem").Value <> "0" Then
                    Return True
                End If
            Next
        Catch ex As Exception

        End Try
        Return itemOK
    End Function

    Private Sub CmbCategoryVat_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbCategoryVat.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only on a user choice, so the index changes made in
        ' GetCustomerData do not reach this handler. That is why CmbNameCustomers_Leave calls
        ' TaxTypeAmount itself.
        TaxTypeAmount()
    End Sub

    Private Sub CmbCategoryVat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCategoryVat.SelectedIndexChanged
    End Sub

    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        Call BtnGetDiscountUser()
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    Public Sub BtnGetDiscountUser()
#Enable Warning IDE1006 ' Naming Styles
        ' The dialog opens only while the percent box is read-only, and it receives the invoice
        ' type. A "Yes" in CancelOk applies the returned DisPer through GetDiscountPer.
        If TxtDiscountPer.ReadOnly = True Then
            Dim _FrmDiscountCashier As New FrmDiscountCashier

            _FrmDiscountCashier.TypeIn = CmbTypeInvoice.SelectedIndex
            _FrmDiscountCashier.ShowDialog()
            If _FrmDiscountCashier.CancelOk = "Yes" Then
                TxtDiscountPer.Text = _FrmDiscountCashier.DisPer
                Call GetDiscountPer()

            End If
        End If

    End Sub

    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub


    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave
        ' Quantity keeps 6 decimals, while price is rounded to 4.
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
    End Sub

    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs) Handles TxtPrice.Leave
        TxtPrice.Text = Math.Round(Val(TxtPrice.Text), 4)
    End Sub

    Private Sub TxtDiscountItems_Leave(sender As Object, e As EventArgs) Handles TxtDiscountItems.Leave
        Try
            ' The limit check runs only when the line discount is editable.
            If TxtDiscountItems.ReadOnly = False Then
                Call PriceCustomerAndUser()
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Shared by five inputs, this handler recomputes line tax and net on every change. A discount
    ''' ending in % is a percentage of quantity times price. Example: price 20, qty 5 and "10%" give
    ''' amount 100 and rebate 10. At rate 15 that makes tax 13.5 and net 103.5.
    ''' </summary>
    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs) Handles TxtQty.TextChanged, TxtPrice.TextChanged, TxtDiscountItems.TextChanged, TxtTaxItem.TextChanged, TxtTaxPerItem.TextChanged
        Try

            ' A rate above 100 is reset to 0. The reset raises TextChanged again, which recomputes
            ' the line with a rate of 0.
            If Val(TxtTaxPerItem.Text) > 100 Then
                TxtTaxPerItem.Text = "0"
                TxtTaxPerItem.Focus()
            End If

            Dim amoun As String, Rebate As String
            amoun = Val(TxtPrice.Text) * Val(TxtQty.Text)
            Rebate = TxtDiscountItems.Text
            Dim containsABC As Boolean = Rebate.Contains("%")
            If containsABC Then
                Dim Str As String = Rebate.Replace("%", "").Trim
                Rebate = Val(amoun) * (Val(Str) * 0.01)
            End If
            ' TxtTaxItem is one of the handled inputs, so setting it re-enters this handler. The
            ' nested pass produces the same value, and assigning unchanged text raises no further
            ' event.
            TxtTaxItem.Text = Math.Round((Val(amoun) - Val(Rebate)) * (Val(TxtTaxPerItem.Text) * 0.01), 4)
            TxtNetItems.Text = Math.Round((Val(amoun) - Val(Rebate)) + Val(TxtTaxItem.Text), 4)
        Catch ex As Exception

        End Try
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' A % discount is first converted to an amount. The allowed percent is TxtPerCu when it is
    ''' nonzero, else the user's percent from GETPERCENTINVOICEUSER. Example: qty 2, price 50 and
    ''' 10% allow 10, so entering 15 shows the limit and resets the field to 10.
    ''' </summary>
    Public Sub PriceCustomerAndUser()
#Enable Warning IDE1006 ' Naming Styles
        Try
            Call ShowAmountPercent(TxtDiscountItems.Text)
            Dim Per As String = ""
            If Val(TxtPerCu.Text) <> 0 Then
                Per = TxtPerCu.Text
            Else
                Per = Val(GETPERCENTINVOICEUSER())
            End If
            Dim Discount As String = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(Per) * 0.01, 4)

            If Val(TxtDiscountItems.Text) > Val(Discount) Then
                MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & " = " & Discount & "", Clsmain.GetMsg("HeaderRepN"))
                TxtDiscountItems.Text = Val(Discount)
                TxtDiscountItems.Focus()
            End If
        Catch ex As Exception

        End Try

    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Turns the discount box into a plain amount. S "10%" with price 20 and qty 5 becomes 10.
    ''' Without %, the box's own text is rounded to 4 decimals and S is not used.
    ''' </summary>
    Public Sub ShowAmountPercent(S As String)
#Enable Warning IDE1006 ' Naming Styles
        Try
            Dim containsABC As Boolean = S.Contains("%")
            Dim Rebate As String
            Rebate = Val(TxtPrice.Text) * Val(TxtQty.Text)
            If containsABC Then
                Dim Str As String = S.Replace("%", "").Trim
                TxtDiscountItems.Text = Math.Round(Val(Rebate) * (Val(Str) * 0.01), 4)
            Else
                TxtDiscountItems.Text = Math.Round(Val(TxtDiscountItems.Text), 4)
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
