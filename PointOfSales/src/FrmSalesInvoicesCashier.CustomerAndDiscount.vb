' Handles the cashier invoice form's customer selection, its invoice-level discount, per-line tax,
' line deletion, the item photo and the reprint of the last invoice. Leaving the customer box runs
' GetCustomerData, then SelectOfferCustomer, then TaxTypeAmount. GetCustomerData either copies the
' customer loaded into ClsCust onto the form, ProTax and CustOffer, or resets them through
' GetDeflutCustomer. TaxTypeAmount then recomputes every grid row's tax and net. A discount
' percentage is turned into an amount by GetDiscountPer, and GetDiscountAmount spreads that amount
' over the rows in proportion to each row's total. Most recalculation paths end in SUMTotal, and
' the methods share the form-level values ProTax, BranchProTax, CustOffer, ClsCust, DeleteROW,
' DeleteDone and bIC.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Classes
Imports System.ComponentModel
Imports EInvoiceZatca
Imports BasicData
Imports Accounting
Imports Inventory_Stocks
Partial Public Class FrmSalesInvoicesCashier
    Inherits Form

    ''' <summary>
    ''' Shows a picture in PictureBox2. With an item number entered, it reads the item's Images
    ''' column and decodes it; if that value is null or empty, the box keeps whatever it showed
    ''' before. With no item number, it shows the bytes in bIC, or the LogoIn resource when bIC is
    ''' Nothing. Any exception, such as bytes that are not a valid image, also falls back to LogoIn.
    ''' </summary>
    Private Sub SHOWPHOTOITEMS()
        Try
            If CmbItemNo.Text.Trim <> "" Then
                Using MyCon As New SqlConnection(SqlConstring)
                    MyCon.Open()
                    Using Cmd As New SqlCommand("SELECT Images FROM Items WHERE ItemID = @ItemID", MyCon)
                        Cmd.Parameters.AddWithValue("@ItemID", CmbItemNo.Text)
                        Dim ImgByte As Byte() = Nothing

                        Dim result As Object = Cmd.ExecuteScalar()
                        ' ExecuteScalar returns Nothing when no item matches and DBNull when the
                        ' Images column is null, so both cases are checked before the cast to
                        ' Byte().
                        If Not result Is Nothing AndAlso Not IsDBNull(result) Then
                            ImgByte = DirectCast(result, Byte())

                        End If
                        If ImgByte IsNot Nothing AndAlso ImgByte.Length > 0 Then
                            Using ms As New MemoryStream(ImgByte, True)
                                ms.Write(ImgByte, 0, ImgByte.Length)
                                Using bmp As New Bitmap(ms)
                                    ' A Bitmap built from a stream needs that stream to stay open,
                                    ' so a copy is taken; it lets both the stream and the first
                                    ' bitmap be disposed by the Using blocks.
                                    PictureBox2.Image = New Bitmap(bmp)
                                End Using
                            End Using
                        End If
                    End Using
                End Using
            Else
                If bIC Is Nothing Then
                    PictureBox2.Image = My.Resources.LogoIn

                Else
                    ' The bIC stream is closed right after the Bitmap is built, and that image is
                    ' assigned directly rather than copied.
                    Dim msh As New MemoryStream(bIC, True)
                    msh.Write(bIC, 0, bIC.Length)
                    PictureBox2.Image = New Bitmap(msh)
                    msh.Close()
                End If


            End If
        Catch ex As Exception
            PictureBox2.Image = My.Resources.LogoIn
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the card number jumps straight to Save; On Error Resume Next suppresses any error
    ''' from the focus change.
    ''' </summary>
    Private Sub TxtCardNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCardNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()

        End Select
    End Sub
    Private Sub BtnCashier_Click(sender As Object, e As EventArgs) Handles BtnCashier.Click
        BTNPRINTLASTINVOICE()
    End Sub
    ''' <summary>
    ''' Reprints an invoice. When TxtID is empty, it first fills TxtID with the highest InvoiceCode
    ''' this user has for the current branch and financial period with FrmValue 9. If the lookup
    ''' yields nothing, nothing is printed. After BTNPRINTED, a form whose Save is disabled (an
    ''' already saved invoice) is reset by NEWRECORD. Otherwise TxtID is emptied, so the next press
    ''' looks up the latest code again.
    ''' </summary>
    Sub BTNPRINTLASTINVOICE()
        Try
            If TxtID.Text = "" Then

                ' The filter values are concatenated straight into the SQL text from the session's
                ' numeric branch, financial period and user IDs.
                TxtID.Text = MaxAccount("Select  max(InvoiceCode) from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and UserID=" & UserLoginID & " and FrmValue=" & 9)
            End If
            If TxtID.Text <> "" Then
                BTNPRINTED()
                If BtnSave.Enabled = False Then
                    NEWRECORD()
                Else
                    TxtID.Text = ""
                End If
            End If
            Me.CmbItemNo.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try


    End Sub
    Private Sub TxtDiscountPer_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountPer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Recalculates only when the percentage box is editable, so leaving a read-only box does not
    ''' overwrite the discount amount.
    ''' </summary>
    Private Sub TxtDiscountPer_Leave(sender As Object, e As EventArgs) Handles TxtDiscountPer.Leave
        If TxtDiscountPer.ReadOnly = False Then
            GetDiscountPer()
        End If


    End Sub
    ''' <summary>
    ''' Turns the percentage into an amount of the number GetDisNo returns for TxtTotals, rounded to
    ''' 4 decimals. For example, totals 250 at 10 percent give 25. GetDiscountAmount then spreads
    ''' that amount across the rows.
    ''' </summary>
    Sub GetDiscountPer()
        TxtDiscountAmount.Text = Math.Round(Val(GetDisNo(TxtTotals.Text)) * Val(TxtDiscountPer.Text) * 0.01, 4)
        GetDiscountAmount()
    End Sub
    ''' <summary>
    ''' Mirrors TxtDiscountPer_Leave: a typed amount is redistributed only when the field is
    ''' editable.
    ''' </summary>
    Private Sub TxtDiscountAmount_Leave(sender As Object, e As EventArgs) Handles TxtDiscountAmount.Leave
        If TxtDiscountAmount.ReadOnly = False Then
            GetDiscountAmount()
        End If

    End Sub
    ''' <summary>
    ''' Applies the header discount to the grid while the invoice is still editable (Save enabled).
    ''' A zero invoice total forces both discount fields to 0, and an amount above the total shows
    ''' MaxDiscN and also resets both to 0. Any exception in the loop is swallowed, and SUMTotal
    ''' runs in every case, including when Save is disabled.
    ''' </summary>
    Private Sub GetDiscountAmount()
        Try
            If BtnSave.Enabled = True Then
                Dim ODis As Double = Val(GetDisNo(TxtTotals.Text))
                If ODis = 0 Then
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0
                ElseIf Val(TxtDiscountAmount.Text) > ODis Then
                    MessageBox.Show(GetMsg("MaxDiscN"), GetMsg("HeaderRepN"))
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0
                End If
                Dim OTotaldis As Double = Val(GetDisNo(TxtTotals.Text))
                ' The new-row placeholder is skipped because it has no line values.
                For Each row As DataGridViewRow In DGVINVOICE.Rows
                    If row.IsNewRow Then
                    Else
                        If OTotaldis = 0 Then
                            row.Cells("DiscountDetails").Value = 0
                        Else

                            ' Each row's share is discount ÷ invoice total × row total. With
                            ' discount 25, total 250 and a row total of 100, the share is 10. At a
                            ' TaxPerItem of 15, tax is (100−10)×0.15 = 13.5 and net is 100−10+13.5
                            ' = 103.5. Rounding each share to 4 decimals can leave the row
                            ' discounts summing a little off the header amount.
                            row.Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountAmount.Text) / OTotaldis * Val(row.Cells("TotalDetails").Value), 4)
                        End If
                        row.Cells("TaxDetails").Value = Math.Round((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value) * 0.01, 4)
                        row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
                    End If
                Next
            End If

        Catch ex As Exception

        End Try
        SUMTotal()
    End Sub
    Private Sub BtnBrows_Click(sender As Object, e As EventArgs) Handles BtnBrows.Click
        ShowCustomer()
    End Sub
    ''' <summary>
    ''' Opens the customer screen matching the invoice type. For SelectedIndex 1, it opens
    ''' FrmCustomers on the selected customer. Afterwards, while the invoice is editable, it reloads
    ''' the customer list for this branch with FrmValueCust 0, using the Arabic or the English name
    ''' column by currentLanguage, and puts back the text that was typed. Any other language skips
    ''' the reload. Other types open FrmDetailCustomer on the form's customer fields.
    ''' </summary>
    Sub ShowCustomer()

        If CmbTypeInvoice.SelectedIndex = 1 Then 'cash
            Dim NmaeCash As String = ""

            Dim frmCus As New FrmCustomers
            frmCus.GetC(CmbNameCustomers.SelectedValue)
            NmaeCash = CmbNameCustomers.Text
            frmCus.ShowDialog()
            If BtnSave.Enabled = True Then
                If currentLanguage = "ar-Sa" Then
                    FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                ElseIf currentLanguage = "en-Us" Then
                    FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                End If

                ' Refilling the combobox replaces its text, so the name captured before the dialog
                ' is restored here.
                CmbNameCustomers.Text = NmaeCash
                CmbNameCustomers.Focus()
            End If

        Else

            Dim frm As New FrmDetailCustomer
            frm.LoadFromParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, CInt(Val(TxtCountryID.Text)), CInt(Val(TxtCityID.Text)), CInt(Val(TxtTypeIdnitityNo.Text)), TxtWaybillNo.Text)
            ' TSave False opens the detail dialog without it saving on its own; the fields go back
            ' through SaveToParent after it closes.
            frm.TSave = False
            frm.ShowDialog()
            ' The waybill number goes through a local variable, which is then written back into
            ' TxtWaybillNo after SaveToParent.
            Dim WaybillNo As String = TxtWaybillNo.Text
            frm.SaveToParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, TxtCountryID.Text, TxtCityID.Text, TxtTypeIdnitityNo.Text, WaybillNo)
            TxtWaybillNo.Text = WaybillNo
            ' SelectedValue 0 marks the typed name as not tied to a stored customer.
            CmbNameCustomers.SelectedValue = 0
            CmbNameCustomers.Focus()
            BtnSave.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter moves on by invoice type. For SelectedIndex 0, it goes to the fund box when that is
    ''' enabled, otherwise to the item number. For other types, it goes to the customer name.
    ''' </summary>
    Private Sub CmbTypeInvoice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        If CmbTypeInvoice.SelectedIndex = 0 Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    If CmbFund.Enabled Then
                        CmbFund.Focus()
                    Else
                        CmbItemNo.Focus()
                    End If

            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    CmbNameCustomers.Focus()
            End Select
        End If

    End Sub
    ''' <summary>
    ''' SelectedIndex 1 calls DiscountDelete("D") and disables the card number. It also limits the
    ''' customer box to list entries only, then runs DisplayMobileDiscount. Other types allow a
    ''' free-typed customer name and a card number.
    ''' </summary>
    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        If CmbTypeInvoice.SelectedIndex = 1 Then
            DiscountDelete("D")
            Me.TxtCardNo.Enabled = False
            Me.CmbNameCustomers.DropDownStyle = ComboBoxStyle.DropDownList
            DisplayMobileDiscount()
        Else

            Me.CmbNameCustomers.DropDownStyle = ComboBoxStyle.DropDown
            Me.TxtCardNo.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the item number. The Ctrl key opens FrmSearchCustomerAll filtered by the
    ''' invoice type. When a customer is picked there, its fields are copied from the search grid's
    ''' selected row into the form's customer boxes.
    ''' </summary>
    Private Sub CmbNameCustomers_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameCustomers.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
            Case Keys.ControlKey
                Dim frmCus As New FrmSearchCustomerAll
                frmCus.GETTypeNO(CmbTypeInvoice.SelectedIndex)
                frmCus.ShowDialog()
                If frmCus.CustSearchNo.Trim <> "" Then
                    ' Text is set after SelectedValue so the box shows the name returned by the
                    ' search, even when it differs from the list entry.
                    CmbNameCustomers.SelectedValue = frmCus.CustSearchNo
                    CmbNameCustomers.Text = frmCus.CustSearchName
                    TxtTaxNo.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("TaxNo").Value.ToString
                    TxtAddress.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("PCAddress").Value.ToString
                    TxtCardNo.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("CardNo").Value.ToString
                    TxtMobielNo.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("Mobile").Value.ToString
                    TxtEmailCus.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("Email").Value.ToString
                    TxtIdNo.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("IdnitityNo").Value.ToString

                    TxtBulidNo.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("PCBulidNo").Value.ToString
                    TxtSubNo.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("PCExtraNo").Value.ToString
                    TxtDist.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("PCIDistrict").Value.ToString

                    TxtZip.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("Zip").Value.ToString
                    ' CountryID and CityID become "0" when the search row holds DBNull or a value
                    ' that Val reads as zero, so later code can convert them with Val or CInt.
                    If IsDBNull(frmCus.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value) Then
                        TxtCountryID.Text = "0"
                    Else
                        If Val(frmCus.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString) = 0 Then
                            TxtCountryID.Text = "0"
                        Else
                            TxtCountryID.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString
                        End If

                    End If

                    If IsDBNull(frmCus.DGVINVOICE.SelectedRows(0).Cells("CityID").Value) Then
                        TxtCityID.Text = "0"
                    Else
                        If Val(frmCus.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString) = 0 Then
                            TxtCityID.Text = "0"
                        Else
                            TxtCityID.Text = frmCus.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString
                        End If

                    End If
                    ' Val turns an empty or non-numeric identity type into "0".
                    TxtTypeIdnitityNo.Text = Val(frmCus.DGVINVOICE.SelectedRows(0).Cells("TypeIdnitityNo").Value.ToString).ToString
                End If
                ' The search form is disposed only after all its grid cells have been read.
                frmCus.Dispose()
                CmbNameCustomers.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Enter goes to the net amount when it can be edited, otherwise straight to the add-item
    ''' button.
    ''' </summary>
    Private Sub TxtTax_KeyUp(sender As Object, e As KeyEventArgs)
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                If TxtNetItems.ReadOnly = False Then
                    TxtNetItems.Focus()
                Else
                    BtnAddItem.Focus()
                End If

        End Select
    End Sub
    Private Sub BtnOpenCash_Click(sender As Object, e As EventArgs) Handles BtnOpenCash.Click
        OpenCashDrower()

    End Sub
    ''' <summary>
    ''' Opens FrmImageItems without blocking the cashier form, and only when an item number is
    ''' entered.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        If CmbItemNo.Text.Trim <> "" Then
            Dim frmImg As New FrmImageItems
            frmImg.GETITEMSNO(CmbItemNo.Text)
            frmImg.Show()
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DeleteItems()
    End Sub
    ''' <summary>
    ''' Removes the grid line chosen in DeleteROW, but only for rows whose OfferItem is "0" and only
    ''' when DeleteROW is set. A user without permission 346 must get through FrmDeleteItemCashier,
    ''' which must leave DeleteDone non-empty; DeleteDone is then cleared for the next time.
    ''' DeleteROW is cleared and ClearText runs whether the user answers Yes or No.
    ''' </summary>
    Sub DeleteItems()
        Try
            If DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString = "0" Then
                If DeleteROW <> "" Then
                    If Not HasPermission(PermissionString, 346) Then
                        Dim FrmCheck As New FrmDeleteItemCashier
                        FrmCheck.ShowDialog()
                        If DeleteDone = "" Then : Exit Sub : End If
                        DeleteDone = ""
                    End If
                    Dim msg As String
                    msg = MessageBox.Show(GetMsg("DeleteN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                    If msg = vbYes Then
                        ' The keys are read before the row is removed, because CurrentRow points
                        ' at another row after the deletion.
                        Dim ItemUNDelete As String = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                        Dim ItemUNDelete1 As String = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                        Dim ItemUNDelee2 As String = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                        Dim ItemUNDelee3 As String = DGVINVOICE.CurrentRow.Cells("SGroNo").Value.ToString
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        ' After the line is removed, it runs DeleteMulteRows with the captured
                        ' keys, then CouponDelete, DiscountDelete("U") and GetOfferPrice("D").
                        ' SUMTotal, FillData and DeletePermission follow in that order.
                        DeleteMulteRows(ItemUNDelete, ItemUNDelete1, ItemUNDelee2, ItemUNDelee3)
                        CouponDelete()
                        DiscountDelete("U")
                        GetOfferPrice("D")
                        SUMTotal()
                        FillData()
                        DeletePermission()
                    End If
                    DeleteROW = ""
                    ClearText()
                    CmbItemNo.Focus()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Enter in the net amount moves to the add-item button.
    ''' </summary>
    Private Sub TxtNetItems_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNetItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddItem.Focus()

        End Select
    End Sub
    ''' <summary>
    ''' The order matters: GetCustomerData sets ProTax and CmbCategoryVat, which TaxTypeAmount reads
    ''' when it recomputes the rows.
    ''' </summary>
    Private Sub CmbNameCustomers_Leave(sender As Object, e As EventArgs) Handles CmbNameCustomers.Leave
        GetCustomerData()
        SelectOfferCustomer()

        TaxTypeAmount()
    End Sub
    ''' <summary>
    ''' Recomputes each row's tax and net while the invoice is editable. Tax is zero when either the
    ''' customer's ProTax or BranchProTax is zero, or when CmbCategoryVat is not index 2. Otherwise
    ''' the row takes its item's tax code and AmountVan rate. SUMTotal runs at the end even when
    ''' Save is disabled.
    ''' </summary>
    Sub TaxTypeAmount()
        If BtnSave.Enabled = True Then
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                    row.Cells("TaxDetails").Value = 0
                    row.Cells("TaxPerItem").Value = 0
                    row.Cells("TaxCode").Value = ""

                Else
                    If CmbCategoryVat.SelectedIndex = 2 Then
                        row.Cells("TaxCode").Value = row.Cells("ItemTaxCode").Value
                        row.Cells("TaxPerItem").Value = row.Cells("AmountVan").Value
                        ' The tax base is quantity × price minus the row discount. For example, 2
                        ' × 50 − 10 at 15 percent gives 13.5.
                        row.Cells("TaxDetails").Value = Math.Round((Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value) * 0.01, 4)

                    Else
                        row.Cells("TaxDetails").Value = 0
                        row.Cells("TaxPerItem").Value = 0
                        row.Cells("TaxCode").Value = ""


                    End If

                End If
                ' Net is always row total − discount + tax, so a row whose tax was just zeroed has
                ' net = total − discount.
                row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)

            Next
        End If

        SUMTotal()
    End Sub
    ''' <summary>
    ''' Loads the chosen customer into ClsCust and applies it to the form. Only an active customer
    ''' (CustomerStats True) with CustomerPCType 0 is accepted, which sets the discount percentage,
    ''' ProTax, the offer ID, the price type, the salesman, the balance, the period and the credit
    ''' limit. Any other case shows a message or falls back to GetDeflutCustomer. An empty name, a
    ''' missing or zero selection, or an exception also falls back to GetDeflutCustomer.
    ''' </summary>
    Sub GetCustomerData()
        Try

            ClsCust.GetAccountsTree(CmbNameCustomers.SelectedValue, "0", BranchID)
            If CmbNameCustomers.Text.Trim <> "" Then
                ' For SelectedIndex 1, a name that matches no stored customer is rejected and
                ' cleared.
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.SelectedValue = 0 Then
                        MessageBox.Show(GetMsg("CustomerNoFoundN"), GetMsg("HeaderRepN"))
                        CmbNameCustomers.Text = ""
                        CmbNameCustomers.Focus()
                    End If
                End If

                If CmbNameCustomers.SelectedValue IsNot Nothing Then
                    If CmbNameCustomers.SelectedValue <> 0 Then
                        If ClsCust.CustomerStats = True Then
                            If ClsCust.CustomerPCType = 0 Then
                                TxtPerCu.Text = ClsCust.CustomerPerDis
                                ProTax = ClsCust.CustomerTypeTax
                                CustOffer = ClsCust.CustomerSpOffersID
                                CmbPrice.SelectedIndex = ClsCust.CustomerPriceTypeID
                                CmbNameSalesman.SelectedValue = ClsCust.CustomerSalesmanID
                                TxtCustomerBalance.Text = Val(ClsCust.CustomerBal)
                                TsPeriodCustomer.Text = Val(ClsCust.CustomerPeriod)
                                TsMaxCreditCustomers.Text = Val(ClsCust.CustomerMaxBal)
                                ' An empty customer tax number selects VAT invoice type 1,
                                ' otherwise type 0. A ProTax of zero selects VAT category 3,
                                ' otherwise category 2, the one TaxTypeAmount taxes.
                                If ClsCust.CustomerTaxNo = "" Then
                                    CmbTypeInvoiceVat.SelectedIndex = 1
                                Else
                                    CmbTypeInvoiceVat.SelectedIndex = 0
                                End If
                                If Val(ProTax) = 0 Then
                                    CmbCategoryVat.SelectedIndex = 3
                                Else
                                    CmbCategoryVat.SelectedIndex = 2
                                End If
                                ' When the customer has no salesman, the point-of-sale default
                                ' SalesmanPosID is used unless that is "0".
                                If CmbNameSalesman.SelectedValue = 0 Then
                                    If SalesmanPosID <> "0" Then
                                        CmbNameSalesman.SelectedValue = SalesmanPosID
                                    End If
                                End If

                            Else
                                MessageBox.Show(GetMsg("CustomerOut"), GetMsg("HeaderRepN"))
                                CmbNameCustomers.Text = ""
                                GetDeflutCustomer()
                            End If

                        Else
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
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
            CmbNameCustomers.Focus()
            GetDeflutCustomer()
        End Try
    End Sub
    ''' <summary>
    ''' Resets to the default customer. VAT invoice type follows the form's TxtTaxNo, not ClsCust.
    ''' Category 2, price type 0, zero balances and ProTax 1 mean TaxTypeAmount will apply item tax,
    ''' as long as BranchProTax is non-zero. ClsCust is cleared too, so code that reads it later
    ''' sees an active, taxable customer with no offers.
    ''' </summary>
    Sub GetDeflutCustomer()
        If TxtTaxNo.Text = "" Then
            CmbTypeInvoiceVat.SelectedIndex = 1

        Else
            CmbTypeInvoiceVat.SelectedIndex = 0
        End If
        CmbCategoryVat.SelectedIndex = 2
        CmbPrice.SelectedIndex = 0
        TxtCustomerBalance.Text = 0
        TsPeriodCustomer.Text = 0
        TsMaxCreditCustomers.Text = 0
        TxtPerCu.Text = 0
        ProTax = 1
        CustOffer = "0"
        ClsCust.CustomerID = 0
        ClsCust.CustomerName = ""
        ClsCust.CustomerTaxNo = ""
        ClsCust.CustomerAddress = ""
        ClsCust.CustomerBal = 0.0
        ClsCust.CustomerPerDis = 0.0
        ClsCust.CustomerMaxBal = 0.0
        ClsCust.CustomerBulidNo = ""
        ClsCust.CustomerExtraNo = ""
        ClsCust.CustomerEmail = ""
        ClsCust.CustomerCity = ""
        ClsCust.CustomerStats = True
        ClsCust.CustomerPCType = 0
        ClsCust.CustomerTypeTax = 1
        ClsCust.CustomerSpOffersID = "0"
        ClsCust.CustomerPriceTypeID = 0
        ClsCust.CustomerSalesmanID = 0
        ClsCust.CustomerIdnNo = ""
    End Sub
End Class
