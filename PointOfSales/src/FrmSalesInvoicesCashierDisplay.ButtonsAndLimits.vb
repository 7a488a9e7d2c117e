' Runs the cashier sales-invoice form's entry flow: arrow-key routing, moving between invoice grid
' lines, loading a grid line back into the entry fields for editing, enabling or locking the
' inputs, starting a new invoice, summing the totals, picking a customer, and checking a save
' against discount, credit-limit and credit-period rules. NEWRECORD clears the form, takes the
' next invoice number, re-enables input and loads the default customer. SUMTotal rebuilds the
' footer totals from the grid rows, and BTNSAVEANDUPDATERECORD checks those totals before it calls
' SaveRecord. Totals, limits and the customer's balance pass between methods only through the
' form's text boxes.
Imports System.Data.SqlClient
Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits Form

    ''' <summary>
    ''' Returns True when an arrow key should go to the focused control rather than move the grid.
    ''' With no combo box focused, that happens only while auto-suggest is showing. The item number
    ''' and item name boxes keep arrows only while their list is dropped down or auto-suggest is
    ''' showing. Every other combo box always keeps them.
    ''' </summary>
    Private Function ShouldPassArrowKeysToActiveControl() As Boolean
        Dim ActiveCmb As ComboBox = GetActiveComboBox()
        If ActiveCmb Is Nothing Then Return IsAutoSuggestVisible()
        If ActiveCmb Is CmbItemName OrElse ActiveCmb Is CmbItemNo Then Return ActiveCmb.DroppedDown OrElse IsAutoSuggestVisible()
        Return True
    End Function

    ''' <summary>
    ''' Moves the grid's current cell to the first column of the row offset rows away. A target
    ''' outside the grid is ignored, so offset -1 on row 0 gives target -1 and the selection stays
    ''' put.
    ''' </summary>
    Private Sub MoveInvoiceGridRow(ByVal offset As Integer)
        If DGVINVOICE.Rows.Count = 0 Then Return

        Dim targetIndex As Integer = DGVINVOICE.CurrentRow.Index + offset
        If targetIndex >= 0 AndAlso targetIndex < DGVINVOICE.Rows.Count Then
            DGVINVOICE.CurrentCell = DGVINVOICE(0, targetIndex)
        End If
    End Sub

    Private Sub EditInvoiceLineByShortcut()
        If DGVINVOICE.Rows.Count = 0 Then Return
        ' Offer lines and lines with a non-zero SNo are never reopened for editing.
        If DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString <> "0" OrElse DGVINVOICE.CurrentRow.Cells("SNo").Value.ToString <> "0" Then Return


        ' DeleteROW keeps the index of the line being edited, as a string, for use when the line
        ' is added again.
        DeleteROW = DGVINVOICE.CurrentRow.Index.ToString
        TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
        CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
        ' Only "ar-Sa" and "en-Us" fill the name, unit and warehouse lists; with any other
        ' language these lists are left as they were.
        If currentLanguage = "ar-Sa" Then
            CmbItemName.Text = GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
            FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
        ElseIf currentLanguage = "en-Us" Then
            CmbItemName.Text = GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
            FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
        End If
        ' The unit and warehouse lists must be filled before their SelectedValue is set from the
        ' row, or the stored IDs would have no matching item.
        CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
        CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
        ' Batch numbers depend on the warehouse just selected, so this has to come after the
        ' warehouse is restored.
        GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
        CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
        ' TxtQtyFill gets the quantity held by the chosen unit, read from UnitsItems for this
        ' item, unit and branch.
        TxtQtyFill.Text = Val(GetEnter8("UnitsItems", "Qty", "ItemID", CmbItemNo.Text, "UnitID", CmbUnitName.SelectedValue, "BranchID", BranchID))
        TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
        TxtPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Price").Value.ToString), 4)


        TxtTaxItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxDetails").Value.ToString), 4)
        TxtTaxPerItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxPerItem").Value.ToString), 4)
        TxtDiscountItems.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("DiscountDetails").Value.ToString), 4)
        TxtCostPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString), 4)
        TxtPriceSalsman.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("OtherPrice").Value.ToString), 4)
        TaxPerOld = DGVINVOICE.CurrentRow.Cells("AmountVan").Value.ToString
        TxtTaxCode.Text = DGVINVOICE.CurrentRow.Cells("TaxCode").Value.ToString

        ' FrmAddQuantity reports through the shared QtyNo. A value above zero replaces the row's
        ' quantity; zero or blank keeps it.
        Dim FrmAddQuantity As New FrmAddQuantity
        FrmAddQuantity.Ty = 0
        FrmAddQuantity.ShowDialog()
        If Val(QtyNo) > 0 Then
            TxtQty.Text = Val(QtyNo)
        End If
        ' Re-adding the item writes the edited values back. QtyNo is then reset to "0" so a later
        ' dialog starts without this quantity.
        BtnAddItems()
        QtyNo = "0"
    End Sub

    ''' <summary>
    ''' Locks the invoice: disables Save, disables every text box and combo box on the form, and
    ''' hides the batch selector.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnSave.Enabled = False
        EnableFalseTextBox(Me)
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub
    ''' <summary>
    ''' Unlocks input for a new invoice. The invoice-type and cashier controls are enabled only when
    ''' the user's permissions allow them.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        EnableTrueTextBox(Me)
        CmbTypeInvoice.Enabled = ClsPer.HasPermission(PermissionString, Permission.ChangeTypeSales)
        BtnCashier.Enabled = ClsPer.HasPermission(PermissionString, Permission.CashierPOS)
        ' A CashierPosID other than "0" ties this cashier to one fund, so the fund is selected and
        ' locked.
        If CashierPosID <> "0" Then
            CmbFund.SelectedValue = CashierPosID
            CmbFund.Enabled = False
        End If
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        ' PriceType runs last, after the general enable pass, so its own settings are what remain.
        PriceType()
    End Sub
    ''' <summary>
    ''' Walks the whole control tree depth-first. It recurses before checking the type, so text
    ''' boxes and combo boxes nested in any container are reached too.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then

                DirectCast(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then

                DirectCast(ctrl, ComboBox).Enabled = False
            End If

        Next
    End Sub
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = True
            End If

        Next
    End Sub
    ''' <summary>
    ''' Resets the form for a fresh invoice. The order matters: clearing comes first, then the new
    ''' invoice number is taken, then input is unlocked before focus and customer defaults are set.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            CLEARDATA()
            ClearText()
            TxtID.Text = ""
            FillGridAdju()
            ' The next invoice number comes from AllInvoices for form value 9 within the current
            ' branch and financial year.
            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 9, "BranchID", BranchID, "FinancialID", FinancialID)
            BtnEnableFalse()
            CmbItemNo.Focus()
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            CmbTypeInvoice.SelectedIndex = 0
            CmbNameCustomers.SelectedValue = 0
            CmbNameCustomers.Text = ""
            TxtCardNo.Text = ""
            TxtBulidNo.Text = ""
            TxtSubNo.Text = ""
            TxtDist.Text = ""
            TxtZip.Text = ""
            TxtCountryID.Text = "0"
            TxtCityID.Text = "0"
            TxtTypeIdnitityNo.Text = "0"
            DeletePermission()
            ' The time the new invoice was started is stored in application settings.
            My.Settings.TimeIn = Now
            GetDeflutCustomer()
            ' The active sales offers are loaded once per new invoice into OfferItems.
            OfferItems = GetOfferSales()
            PostGaid(UserLoginID)
            DisplayLEDCustomerWelcome("N", "0")
            CmbItemNo.Focus()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CLEARDATA()
        ' Only controls placed directly on the form are cleared by this loop. The assignments
        ' after it put "0" into the numeric fields, so later Val-based sums start from zero
        ' instead of blank.
        For Each MyControl As Control In Me.Controls
            If TypeOf MyControl Is TextBox Or TypeOf MyControl Is ComboBox Then
                MyControl.Text = ""
            End If
        Next
        TxtCardNo.Text = ""
        TxtTotals.Text = "0"
        TxtDiscountAmount.Text = "0"
        TxtDiscountPer.Text = "0"
        TxtNet.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtQtyTotal.Text = "0"

        TxtTaxItem.Text = "0"
        TxtTaxPerItem.Text = "0"
        TsPeriodCustomer.Text = 0
        TxtCustomerBalance.Text = 0
        TsMaxCreditCustomers.Text = 0
        TxtPerCu.Text = 0
    End Sub
    ''' <summary>
    ''' Recomputes the footer from scratch on each call, using the text boxes as running
    ''' accumulators. Each row adds Quantity×Price to the gross total and adds its discount, tax,
    ''' net and quantity to the other totals.
    ''' </summary>
    Private Sub SUMTotal()
        TxtTotals.Text = "0"
        TxtDiscountAmount.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtNet.Text = "0"
        TxtQtyTotal.Text = "0"
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            TxtTotals.Text = (Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value)) + Val(TxtTotals.Text)
            TxtDiscountAmount.Text = Val(row.Cells("DiscountDetails").Value) + Val(TxtDiscountAmount.Text)
            TxtTaxTotal.Text = Val(row.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            TxtNet.Text = Val(row.Cells("NetDetails").Value) + Val(TxtNet.Text)
            TxtQtyTotal.Text = Val(row.Cells("Quantity").Value) + Val(TxtQtyTotal.Text)
        Next
        ' The guard prevents a division by zero on an empty or zero-value invoice. As an example,
        ' a total of 200 with a discount of 15 gives 15×100/200 = 7.5%.
        If Val(TxtTotals.Text) = 0 Then
            TxtDiscountPer.Text = 0
        Else
            TxtDiscountPer.Text = Math.Round((Val(TxtDiscountAmount.Text) * 100) / Val(TxtTotals.Text), 2)
        End If
        ' GetDis formats the rounded totals for display. The save routine reads TxtTotals and
        ' TxtNet back through GetDisNo before comparing them.
        TxtQtyTotal.Text = GetDis(Math.Round(Val(TxtQtyTotal.Text), 2))
        TxtTotals.Text = GetDis(Math.Round(Val(TxtTotals.Text), 2))
        TxtDiscountAmount.Text = Math.Round(Val(TxtDiscountAmount.Text), 2)
        TxtTaxTotal.Text = GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))
        TxtNet.Text = GetDis(Math.Round(Val(TxtNet.Text), 2))
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Returns the logged-in user's allowed discount percent: the cash allowance for invoice type
    ''' 0, the credit allowance for type 1, and Nothing for any other selection.
    ''' </summary>
    Public Function GETPERCENTINVOICEUSER()
        Dim retVale
        If CmbTypeInvoice.SelectedIndex = 0 Then
            retVale = DiscountUser(UserLoginID, "DiscountCash", 0)
        ElseIf CmbTypeInvoice.SelectedIndex = 1 Then
            retVale = DiscountUser(UserLoginID, "DiscountCredit", 1)
        End If
        Return retVale
    End Function
    Private Sub CmbNameCustomers_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameCustomers.KeyUp
        ' With On Error Resume Next, a failing step, such as a missing column, is skipped and the
        ' remaining fields are still filled.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim SearchSales As New FrmSearchCustomerAll
                SearchSales.GETTypeNO(CmbTypeInvoice.SelectedIndex)
                SearchSales.ShowDialog()
                ' A blank CustSearchNo means the search closed without a choice, so the current
                ' customer fields stay unchanged.
                If SearchSales.CustSearchNo.Trim <> "" Then
                    CmbNameCustomers.SelectedValue = SearchSales.CustSearchNo
                    CmbNameCustomers.Text = SearchSales.CustSearchName
                    TxtTaxNo.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("TaxNo").Value.ToString
                    TxtAddress.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("PCAddress").Value.ToString
                    TxtCardNo.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("CardNo").Value.ToString
                    TxtMobielNo.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("Mobile").Value.ToString
                    TxtEmailCus.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("Email").Value.ToString
                    TxtIdNo.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("IdnitityNo").Value.ToString
                    TxtBulidNo.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("PCBulidNo").Value.ToString
                    TxtSubNo.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("PCExtraNo").Value.ToString
                    TxtDist.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("PCIDistrict").Value.ToString
                    TxtZip.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("Zip").Value.ToString
                    ' A null or zero country or city ID is stored as "0", the same value NEWRECORD
                    ' uses for an unset ID.
                    If IsDBNull(SearchSales.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value) OrElse Val(SearchSales.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString) = 0 Then
                        TxtCountryID.Text = "0"
                    Else
                        TxtCountryID.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString
                    End If
                    If IsDBNull(SearchSales.DGVINVOICE.SelectedRows(0).Cells("CityID").Value) OrElse Val(SearchSales.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString) = 0 Then
                        TxtCityID.Text = "0"
                    Else
                        TxtCityID.Text = SearchSales.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString
                    End If
                    TxtTypeIdnitityNo.Text = Val(SearchSales.DGVINVOICE.SelectedRows(0).Cells("TypeIdnitityNo").Value.ToString).ToString


                End If
                SearchSales.Dispose()
                CmbNameCustomers.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' Returns the issue date of the customer's oldest credit invoice that still has an amount due.
    ''' Returns "0" for non-credit invoices or when no invoice is open. Returns an empty string when
    ''' the query fails.
    ''' </summary>
    Public Function GetMinDateCustomers() As String
        Try
            ' The amount already paid on an invoice is the sum of voucher lines with
            ' FrmValueVoucher 2 and TypeDoc 1 that point at that invoice in the same branch and
            ' financial year. An invoice counts as open while its net total minus this sum,
            ' rounded to 2 places, stays above zero.
            Dim PaidAmountSql As String = "isnull((Select Sum(VoucherAmount) from ViewAllVouchers_VouchersDetails where  ViewAllVouchers_VouchersDetails.InvoiceNo=ViewDueDate.InvoiceID and FrmValueVoucher=2 and ViewAllVouchers_VouchersDetails.BranchID=ViewDueDate.BranchID and ViewAllVouchers_VouchersDetails.FinancialID=ViewDueDate.FinancialID and ViewAllVouchers_VouchersDetails.TypeDoc=1),0)"
            GetMinDateCustomers = "0"
            If CmbTypeInvoice.SelectedIndex = 1 Then
                Using sqlConnection1 As New SqlConnection(SqlConstring)
                    sqlConnection1.Open()
                    Using cmd As New SqlCommand("Select Min(DateGr) As Date from ViewDueDate where BranchID = @BranchID and FinancialID=@FinancialID And Round((NetTotal-" & PaidAmountSql & "),2)>0 and PrCuID=@PrCuID", sqlConnection1)
                        cmd.Parameters.AddWithValue("@BranchID", BranchID)
                        cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                        cmd.Parameters.AddWithValue("@PrCuID", Convert.ToString(CmbNameCustomers.SelectedValue))
                        Using reader As SqlDataReader = cmd.ExecuteReader
                            If reader.Read Then
                                GetMinDateCustomers = reader("Date").ToString
                            End If
                        End Using
                    End Using
                End Using
                ' Min over no matching rows gives NULL, which reads back as an empty string and
                ' becomes "0". A failed query is shown and gives an empty string, which stops a
                ' save that has a credit period to check.
                If Not IsDate(GetMinDateCustomers) Then
                    GetMinDateCustomers = "0"
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
            GetMinDateCustomers = ""
        End Try
        Return GetMinDateCustomers
    End Function
    Private Sub BTNSAVEANDUPDATERECORD()
        ' The invoice date and time are always reset to now when saving, so the credit-period
        ' check compares against today.
        TxtTime.Text = Format(Now, "HH:mm")
        DTInvoice.Text = Format(Now, "yyyy/MM/dd")
        ' Credit invoices load the customer's own discount percent, which then takes priority over
        ' the user's allowance.
        If CmbTypeInvoice.SelectedIndex = 1 Then
            TxtPerCu.Text = Val(GetEnter8("ProviderCustomers", "DiscountPriceValue", "BranchID", BranchID, "ProviderCustomerID", CmbNameCustomers.SelectedValue, "FrmValueCust", 0))

        End If

        Dim DatePeod As String = "0"
        Dim DiscountPer As String = "0"
        If Validations() Then
            If DGVINVOICE.Rows.Count > 0 Then
                ' The discount limit is chosen in this order. A non-zero cash discount applies
                ' only when the gross total reaches MinInvoiceDiscount; otherwise the limit stays
                ' 0. Next come the customer's percent, then the user's percent. A read-only
                ' discount field gets 100, which lets any percent pass.
                If TxtDiscountAmount.ReadOnly = False Then
                    If Val(TxtDiscountCash.Text) <> 0 Then
                        If Val(GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then

                            DiscountPer = Val(TxtDiscountCash.Text)

                        End If

                    ElseIf Val(TxtPerCu.Text) <> 0 Then
                        DiscountPer = Val(TxtPerCu.Text)
                    Else
                        DiscountPer = Val(GETPERCENTINVOICEUSER)
                    End If
                Else
                    DiscountPer = 100
                End If

                ' For example, an invoice discount of 7.5% against a limit of 5 shows the limit
                ' and stops the save.
                If Val(TxtDiscountPer.Text) > Val(DiscountPer) Then
                    MessageBox.Show(GetMsg("DiscountNoN") & " (" & DiscountPer & ")%", GetMsg("HeaderRepN"))
                    Exit Sub
                End If
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    DatePeod = GetMinDateCustomers()
                    If Val(TsMaxCreditCustomers.Text) <> 0 Then
                        ' For example, a net of 300 on a balance of 800 with a maximum of 1000 is
                        ' refused, and the message reports the 100 over the limit. A maximum of 0
                        ' means no credit limit.
                        If Val(GetDisNo(TxtNet.Text)) + Val(TxtCustomerBalance.Text) > Val(TsMaxCreditCustomers.Text) Then
                            MessageBox.Show(GetMsg("CreditDebit") & vbCrLf & GetMsg("CreditDebitAmount") & " =" & " " & Val(GetDisNo(TxtNet.Text)) + Val(TxtCustomerBalance.Text) - Val(TsMaxCreditCustomers.Text), GetMsg("HeaderRepN"))
                            Exit Sub
                        End If
                    End If
                    If Val(TsPeriodCustomer.Text) <> 0 Then
                        ' An empty result means the lookup already showed its error, so the save
                        ' stops without another message. "0" means nothing is outstanding, so the
                        ' period is not checked.
                        If DatePeod = "" Then Exit Sub
                        If DatePeod <> "0" Then
                            ' The save is refused once today is past the oldest open invoice's
                            ' date plus the customer's period in days.
                            If DTInvoice.Text > DateAdd("d", Val(TsPeriodCustomer.Text), DatePeod) Then
                                MessageBox.Show(GetMsg("CreditPeriodLimit") & vbCrLf & GetMsg("CreditPeriod") & "=" & DateAdd("d", Val(TsPeriodCustomer.Text), DatePeod), GetMsg("CreditPeriod"))
                                Exit Sub
                            End If
                        End If
                    End If

                End If
                SaveRecord()

            Else
                MessageBox.Show(GetMsg("ENTREITEMN"), GetMsg("HeaderRepN"))
                Exit Sub
            End If
        End If

    End Sub

End Class
