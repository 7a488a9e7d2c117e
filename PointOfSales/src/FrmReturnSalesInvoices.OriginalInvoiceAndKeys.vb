Imports ClassModels
Imports EInvoiceZatca
Imports System.Data.SqlClient
Imports BasicData
Imports System.Drawing.Printing
Imports Classes.Checkout

Imports Accounting.GFinancial
Partial Public Class FrmReturnSalesInvoices
    Inherits Form

    ''' <summary>
    ''' Loads the original sales invoice typed in TxtInvoiceSalesNo from AllInvoices, limited to the
    ''' current FinancialID and BranchID and to FrmValue=9 rows. It copies the header into the form
    ''' and then loads the returnable lines through FillGridAdjuReturn. SUMTotal, FillData and
    ''' SumUnitItems after the Try run on every path (found, rejected, not found or failed), so the
    ''' totals always reflect whatever TbD holds at that point.
    ''' </summary>
    Private Sub LoadDispayInvoicesReturn()
        Try
            Using con As New SqlClient.SqlConnection(SqlConstring)
                con.Open()
                ' The invoice number goes in as a parameter while FinancialID and BranchID are
                ' concatenated as literals; only the first matching row is read.
                Using cmd As New SqlClient.SqlCommand("Select * from AllInvoices where InvoiceID=@InvoiceID And FinancialID=" & FinancialID & " And BranchID=" & BranchID & " and FrmValue=9", con)
                    cmd.Parameters.AddWithValue("@InvoiceID", TxtInvoiceSalesNo.Text)
                    Using DR = cmd.ExecuteReader
                        If DR.Read = True Then

                            ' GETRETURNSALES gets the invoice's DateGr as text, and only the
                            ' answer "YES" lets the return proceed; any other answer takes the
                            ' period-rejection branch below.
                            If GETRETURNSALES(DR("DateGr").ToString) = "YES" Then
                                ' SelectedIndex is assigned from the PayType and PriceID text
                                ' through implicit conversion to an integer index, so these
                                ' columns must hold numeric text.
                                CmbTypeInvoice.SelectedIndex = DR("PayType").ToString
                                CmbPrice.SelectedIndex = DR("PriceID").ToString
                                ' CInt(Val(...)) turns an empty or non-numeric id into 0, so a
                                ' missing value selects 0 instead of throwing.
                                CmbNameCustomers.SelectedValue = CInt(Val(DR("PrCuID").ToString))
                                ' The fund is restored from the invoice only when the POS has no
                                ' fixed cashier ("0"); otherwise the fixed fund stays selected.
                                ' The cost centre follows the same rule below.
                                If CashierPosID = "0" Then
                                    CmbFund.SelectedValue = CInt(Val(DR("CashierID").ToString))
                                End If
                                If CostCenterPosID = "0" Then
                                    CmbCostCenter.SelectedValue = CInt(Val(DR("CostCenterID").ToString))

                                End If
                                ' A nonzero PrCuID means a registered customer. Their details are
                                ' read fresh through ClsCust.GetAccountsTree rather than from the
                                ' invoice, and ProTax takes the customer's tax type. The
                                ' string-to-0 comparison relies on implicit numeric conversion.
                                If DR("PrCuID").ToString <> 0 Then
                                    ClsCust.GetAccountsTree(DR("PrCuID").ToString, "0", BranchID)
                                    ProTax = ClsCust.CustomerTypeTax
                                    CmbNameCustomers.Text = ClsCust.CustomerName
                                    LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
                                    TxtMobielNo.Text = ClsCust.CustomerMobileNo
                                    TxtAddress.Text = ClsCust.CustomerAddress
                                    TxtTaxNo.Text = ClsCust.CustomerTaxNo
                                    TxtEmailCus.Text = ClsCust.CustomerEmail
                                    TxtIdNo.Text = ClsCust.CustomerIdnNo
                                    TxtCardNo.Text = ClsCust.CustomerBarcodeNo
                                    TxtBulidNo.Text = ClsCust.CustomerBulidNo
                                    TxtSubNo.Text = ClsCust.CustomerExtraNo
                                    TxtDist.Text = ClsCust.CustomerDistrict
                                    TxtZip.Text = ClsCust.CustomerZip
                                    TxtCountryID.Text = ClsCust.CustomerCountryID
                                    TxtCityID.Text = ClsCust.CustomerCityID
                                    TxtTypeIdnitityNo.Text = ClsCust.CustomerTypeIdNo
                                    ' The balance label turns White when GetBalanceAcc returns
                                    ' True for the customer's account and Navy otherwise.
                                    If GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) = True Then
                                        LblCustomerBalance.ForeColor = Color.White
                                    Else
                                        LblCustomerBalance.ForeColor = Color.Navy
                                    End If
                                Else
                                    ' A customer id of 0 uses the name, address and identity
                                    ' fields stored on the invoice itself, with a balance of 0 and
                                    ' ProTax forced to 1.
                                    CmbNameCustomers.Text = DR("CustomerName").ToString
                                    TxtMobielNo.Text = DR("MobileCustomer").ToString
                                    TxtAddress.Text = DR("AddressCustomer").ToString
                                    TxtTaxNo.Text = DR("PCTaxNo").ToString
                                    TxtEmailCus.Text = DR("EmailCustomer").ToString
                                    TxtIdNo.Text = DR("IdentNoCustomer").ToString
                                    TxtCardNo.Text = DR("CardNoCustomer").ToString
                                    TxtBulidNo.Text = DR("PCBulidNo").ToString
                                    TxtSubNo.Text = DR("PCExtraNo").ToString
                                    TxtDist.Text = DR("PCIDistrict").ToString
                                    TxtZip.Text = DR("Zip").ToString
                                    ' A DBNull or zero country is normalised to "0" so the text
                                    ' box always holds a number; the city is handled the same way.
                                    If IsDBNull(DR("CountryID")) OrElse Val(DR("CountryID").ToString) = 0 Then
                                        TxtCountryID.Text = "0"
                                    Else
                                        TxtCountryID.Text = DR("CountryID").ToString
                                    End If
                                    If IsDBNull(DR("CityID")) OrElse Val(DR("CityID").ToString) = 0 Then
                                        TxtCityID.Text = "0"
                                    Else
                                        TxtCityID.Text = DR("CityID").ToString
                                    End If
                                    ' Val(...).ToString turns an empty or DBNull identity type
                                    ' into "0".
                                    TxtTypeIdnitityNo.Text = Val(DR("TypeIdnitityNo").ToString).ToString
                                    LblCustomerBalance.Text = 0
                                    ProTax = 1
                                End If
                                ' FillCustomerBranch fills the branch list for this customer and
                                ' must run before SelectedValue is set, or the stored branch id
                                ' would match no item.
                                FillCustomerBranch(DR("PrCuID").ToString)
                                CmbBranchCustomer.SelectedValue = CInt(Val(DR("CustomerBranchID").ToString))
                                CmbCarName.SelectedValue = CInt(Val(DR("CarID").ToString))
                                CmbCarrirGoods.SelectedValue = CInt(Val(DR("CarrierGoodID").ToString))
                                CmbNameSalesman.SelectedValue = CInt(Val(DR("SalesManCode").ToString))
                                CmbTypeInvoiceVat.SelectedValue = DR("InvoiceTypeTax").ToString
                                DTSalesman.Text = DR("ProvInvDate").ToString
                                TxtSalesmanNo.Text = DR("ProvInvNo").ToString


                                ' The card number is re-read from the invoice, which overrides the
                                ' barcode ClsCust supplied, so loyalty points follow the card that
                                ' was used on the sale.
                                TxtCardNo.Text = DR("CardNoCustomer").ToString
                                If TxtCardNo.Text.Trim <> "" Then
                                    ' PointPerDiscount is points per unit of net invoice value.
                                    ' For example, CustPoint 50 with TotalInv 1000 and DiscountInv
                                    ' 0 gives 0.05. A zero net is skipped to avoid dividing by
                                    ' zero, and an empty card or zero points leaves the previous
                                    ' value untouched.
                                    If Val(DR("CustPoint").ToString) <> 0 Then
                                        If Val(DR("TotalInv").ToString) - Val(DR("DiscountInv").ToString) <> 0 Then
                                            PointPerDiscount = Val(DR("CustPoint").ToString) / (Val(DR("TotalInv").ToString) - Val(DR("DiscountInv").ToString))
                                        End If

                                    End If
                                End If



                                TxtRefNo.Text = DR("ReferenceNo").ToString
                                TxtContractNo.Text = DR("ContractNo").ToString
                                TxtContractDetail.Text = DR("ContractDetails").ToString

                                CmbPolicy.SelectedValue = CInt(Val(DR("PaymentPolicyID").ToString))


                                TxtPurchaseOrderNo.Text = DR("OrderPurchase").ToString
                                TxtWaybillNo.Text = DR("WaybillNo").ToString
                                DtSupply.Text = DR("SupplyInDate").ToString
                                ' SalesInvoicePreparationID is carried over here and reset to 0 on
                                ' every rejection path.
                                SalesInvoicePreparationID = Val(DR("PreparationID").ToString)
                                ' Lines are fetched by the internal InvoiceCode, not by the typed
                                ' invoice number.
                                FillGridAdjuReturn(DR("InvoiceCode").ToString)
                            Else
                                ' The return period check failed, so the invoice number,
                                ' preparation id and grid table are all cleared and focus goes
                                ' back to the number box.
                                MessageBox.Show(GetMsg("PeriodReturnN"), GetMsg("HeaderRepN"))
                                TxtInvoiceSalesNo.Text = ""
                                SalesInvoicePreparationID = 0
                                TxtInvoiceSalesNo.Focus()
                                TbD.Clear()
                            End If

                        Else
                            ' No matching invoice was found for this branch or year, so the form
                            ' is reset the same way as a rejected period.
                            MessageBox.Show(GetMsg("ReturnInveNotFN") & Me.TxtInvoiceSalesNo.Text, GetMsg("HeaderRepN"))
                            TxtInvoiceSalesNo.Text = ""
                            SalesInvoicePreparationID = 0
                            TxtInvoiceSalesNo.Focus()
                            TbD.Clear()
                        End If

                    End Using
                End Using
            End Using
        Catch ex As Exception

        End Try
        SUMTotal()
        FillData()

        SumUnitItems()

    End Sub
    ''' <summary>
    ''' Fills TbD and binds it to DGVINVOICE after asking whether to return all items. On Yes, the
    ''' original lines of invoice ID are aggregated per item, unit, warehouse, batch, product and
    ''' special unit. Quantities already returned on other return invoices against the same invoice
    ''' number are subtracted from them. On No, an empty structure is bound so the user enters
    ''' return lines by hand.
    ''' </summary>
    Private Sub FillGridAdjuReturn(ByVal ID As String)

        Try
            Dim ItemNo As String = ""
            ' Only these two culture strings pick a name column for the item display text.
            If currentLanguage = "ar-Sa" Then
                ItemNo = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                ItemNo = "ItemNameEng"
            End If


            Dim WarehouseNo As String = ""
            ' With a fixed POS warehouse, its id is injected as a literal so every returned line
            ' targets it. Otherwise the column name keeps each original line's warehouse; grouping
            ' still uses the original WarehouseID.
            If WarehousePosID <> 0 Then
                WarehouseNo = WarehousePosID
            Else
                WarehouseNo = "WarehouseID"
            End If

            Dim Result As Integer = MessageBox.Show(GetMsg("ReturnAllItems"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)

            If Result = DialogResult.Yes Then

                ' This is a correlated subquery over return invoices (FrmValue=10) whose
                ' ReturnInvoiceID is the typed original number, matching the outer row's item,
                ' unit, batch and product. It sums their quantities, and isnull makes the result 0
                ' when none exist. InvoiceCode<>@CurrentInvoiceCode leaves out the return being
                ' edited, so its own lines do not reduce what is available.
                Dim SumReturnSaAmount As String = "isnull((select  sum(Quantity) from  ViewAllInvoice_InvoiceDetails As Av where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and UnitID=ViewAllInvoice_InvoiceDetails.UnitID and BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and ProductItem=ViewAllInvoice_InvoiceDetails.ProductItem  and BranchID=" & BranchID & " and ReturnInvoiceID=@ReturnInvoiceID and FrmValue=10 and InvoiceCode<>@CurrentInvoiceCode),0)"


                ' Applies the same subtraction to bonus quantities, giving the bonus still
                ' returnable per group.
                Dim SumReturnBonus As String = "isnull((select sum(QuantityBouns) from  ViewAllInvoice_InvoiceDetails As AV where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and UnitID=ViewAllInvoice_InvoiceDetails.UnitID  and BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and ProductItem=ViewAllInvoice_InvoiceDetails.ProductItem  and BranchID=" & BranchID & " and ReturnInvoiceID=@ReturnInvoiceID and FrmValue=10 and InvoiceCode<>@CurrentInvoiceCode),0)"


                ' Price is the average unit price, Sum(TotalDetails)/Sum(Quantity), with NULLIF
                ' guarding against zero quantity. For example, lines of 3 at 10 and 2 at 12.5 give
                ' 55/5 = 11. PerDis is the discount as a percentage of the total, so 5.5 on 55
                ' gives 10. ID and the money columns are returned as 0 and computed in the loop
                ' below.
                Ad = New SqlClient.SqlDataAdapter("Select " & 0 & " as ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " & ItemNo & " else " & ItemNo & " +' # '+ BatchNo end  as CmbItemNameD,UnitID," & WarehouseNo & " as WarehouseID,BatchNo,Sum(Quantity)-" & SumReturnSaAmount & " as Quantity, sum(QuantityBouns)-" & SumReturnBonus & " as QuantityBouns, min(QuantityFull) as QuantityFull, Round(ISNULL(Sum(TotalDetails)/NULLIF(Sum(Quantity),0),0),4) as Price,0 as TotalDetails,Round(ISNULL((Sum(DiscountDetails)*100)/NULLIF(Sum(TotalDetails),0),0),5) as PerDis,0 as DiscountDetails,0 as TaxDetails, 0 as NetDetails,0 as EmployeeID, min(CostPrice) as CostPrice,min(OtherPrice) as OtherPrice,0 as OfferItem,ProductItem,UnitSpID,Min(SpeciaQty) as QuantityS,'' as ItemSpID,'' as SerialNo,'' as NotesItem,Min(TaxPerItem) as TaxPerItem,Min(TaxCode) as TaxCode,Min(AmountVan) as AmountVan,Min(ItemTaxCode) as ItemTaxCode from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=" & BranchID & " GROUP BY InvoiceCode, ItemID, UnitID, WarehouseID,BatchNo,ProductItem,UnitSpID," & ItemNo & " Order By Min(ID)", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@ReturnInvoiceID", TxtInvoiceSalesNo.Text)
                Ad.SelectCommand.Parameters.AddWithValue("@CurrentInvoiceCode", Me.TxtID.Text)
                Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", ID)
                ' The SqlCommandBuilder derives insert, update and delete commands from this
                ' select and is stored in the shared cmd field.
                cmd = New SqlClient.SqlCommandBuilder(Ad)
                TbD.Clear()
                Ad.Fill(TbD)
                For I As Integer = 0 To TbD.Rows.Count - 1
                    ' Rows with quantity left are priced on the remaining quantity: total =
                    ' qty*price, discount = PerDis% of total, tax = TaxPerItem% of (total -
                    ' discount), net = total - discount + tax. For example, qty 4, price 11,
                    ' PerDis 10 and tax 15 give total 44, discount 4.4, tax 5.94 and net 45.54.
                    If TbD.Rows(I)("Quantity") > 0 Then
                        TbD.Rows(I)("TotalDetails") = Math.Round(Val(TbD.Rows(I)("Quantity")) * Val(TbD.Rows(I)("Price")), 4)
                        TbD.Rows(I)("DiscountDetails") = Math.Round(Val(TbD.Rows(I)("PerDis")) * (Val(TbD.Rows(I)("TotalDetails")) * 0.01), 4)
                        TbD.Rows(I)("TaxDetails") = Math.Round((Val(TbD.Rows(I)("TotalDetails")) - Val(TbD.Rows(I)("DiscountDetails"))) * Val(TbD.Rows(I)("TaxPerItem")) * Val(0.01), 4)
                        TbD.Rows(I)("NetDetails") = Math.Round(Val(TbD.Rows(I)("TotalDetails")) - Val(TbD.Rows(I)("DiscountDetails")) + Val(TbD.Rows(I)("TaxDetails")), 4)
                    Else
                        ' Rows that are already fully returned are marked Deleted. Rows loaded by
                        ' Fill are Unchanged, so Delete only marks them and Rows.Count stays
                        ' stable while the indexed loop runs.
                        TbD.Rows(I).BeginEdit()
                        TbD.Rows(I).Delete()
                    End If

                Next
                ' AcceptChanges physically removes the deleted rows and leaves every remaining row
                ' Unchanged.
                TbD.AcceptChanges()
                ' Return warehouses are applied to the finished table before it is bound to the
                ' grid.
                ApplyReturnWarehousesToTable()
                DGVINVOICE.DataSource = TbD
                ' An empty table means every line was already returned, so the form resets the
                ' same way as a rejected invoice.
                If TbD.Rows.Count = 0 Then
                    MessageBox.Show(GetMsg("ReturnAllItemsDone"), GetMsg("HeaderRepN"))
                    TxtInvoiceSalesNo.Text = ""
                    SalesInvoicePreparationID = 0
                    TxtInvoiceSalesNo.Focus()
                    TbD.Clear()
                End If

            Else
                ' Filters on InvoiceCode '0' to get the column layout the grid binds to. This
                ' column set differs from the Yes branch: it includes SNo, PriceS, St and StatsTax
                ' and lacks TaxCode and AmountVan.
                Ad = New SqlClient.SqlDataAdapter("Select [ID], [InvoiceCode], [ItemID],Case When  BatchNo ='' then " & ItemNo & " else " & ItemNo & " +' # '+ BatchNo end  as CmbItemNameD, [UnitID], [WarehouseID],[BatchNo], [Quantity], [QuantityBouns], [QuantityFull], [Price], [TotalDetails], [DiscountDetails],[TaxDetails], [NetDetails], [CostPrice],[OtherPrice],[OfferItem],[ProductItem],[SerialNo],[NotesItem],[TaxPerItem],[EmployeeID],[ItemSpID],[UnitSpID],SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,SpeciaState as St,StatsTax from ViewAllInvoice_InvoiceDetails where InvoiceCode ='" & 0 & "' Order By ID", SqlConstring)
                cmd = New SqlClient.SqlCommandBuilder(Ad)
                TbD.Clear()
                Ad.Fill(TbD)
                DGVINVOICE.DataSource = TbD

            End If

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Enter moves on to the net box when it is editable and to the Add button otherwise; On Error
    ''' Resume Next ignores any focus error.
    ''' </summary>
    Private Sub TxtTaxPerItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTaxPerItem.KeyUp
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

    Private Sub TxtDiscountPer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountPer.Leave
        ' Converts the percentage into an amount on the totals parsed by GetDisNo, rounded to 4
        ' places; totals of 200 at 5% give 10. GetDiscountAmount then spreads that amount over the
        ' lines.
        TxtDiscountAmount.Text = Math.Round(Val(GetDisNo(Me.TxtTotals.Text)) * Val(TxtDiscountPer.Text) * 0.01, 4)
        GetDiscountAmount()
    End Sub

    Private Sub TxtDiscountAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountAmount.Leave
        GetDiscountAmount()
    End Sub
    ''' <summary>
    ''' Works only while BtnSave is enabled. It checks that the header discount does not exceed the
    ''' totals and then spreads it over the grid rows in proportion to each row's TotalDetails,
    ''' recomputing tax and net. SUMTotal runs afterwards in every case.
    ''' </summary>
    Private Sub GetDiscountAmount()
        Try
            Dim Total As Double
            If Me.BtnSave.Enabled Then
                Total = Val(GetDisNo(TxtTotals.Text))
                ' With zero totals, both the discount amount and the percentage are reset to 0.
                If Total = 0 Then
                    Me.TxtDiscountAmount.Text = 0
                    Me.TxtDiscountPer.Text = 0

                Else
                    ' A discount larger than the totals is rejected with a message, and both
                    ' discount fields are reset to 0.
                    If Val(Me.TxtDiscountAmount.Text) > Total Then
                        MessageBox.Show(GetMsg("MaxDiscN"), GetMsg("HeaderRepN"))
                        Me.TxtDiscountAmount.Text = 0
                        Me.TxtDiscountPer.Text = 0
                    End If
                End If
                Total = Val(GetDisNo(TxtTotals.Text))
                For Each row As DataGridViewRow In Me.DGVINVOICE.Rows
                    If row.IsNewRow = True Then Continue For
                    If Total = 0 Then
                        row.Cells("DiscountDetails").Value = 0
                    Else
                        ' For example, a discount of 10 on totals of 200 gives a row with total 50
                        ' a discount of 2.5; at 15% tax that row's tax is 7.125 and its net
                        ' 54.625. Rounding each row to 4 places can leave the row discounts a
                        ' little off the header amount.
                        row.Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountAmount.Text) / Total * Val(row.Cells("TotalDetails").Value), 4)
                    End If
                    row.Cells("TaxDetails").Value = Math.Round((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value) * 0.01, 4)
                    row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
                Next
            End If
        Catch ex As Exception

        End Try

        SUMTotal()

    End Sub

    Private Sub TxtInvoiceNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        ' When the date is disabled, Enter skips it and goes straight to the invoice type.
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

    Private Sub CmbNameSalesman_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter jumps to item entry when no salesman (value 0) is chosen, and otherwise to
                ' the salesman invoice number.
                If CmbNameSalesman.SelectedValue = 0 Then
                    CmbItemNo.Focus()
                Else

                    TxtSalesmanNo.Focus()
                End If

            Case Keys.ControlKey
                ' Ctrl opens FrmSearchData in mode "26"; an NOR of "0" means nothing was picked,
                ' so the selection is kept.
                Dim Search As New FrmSearchData
                Search.Frm = "26"
                Search.ShowDialog()
                If Search.NOR <> "0" Then
                    Me.CmbNameSalesman.SelectedValue = Search.NOR
                End If
        End Select

    End Sub

    Private Sub BtnAddItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnAddItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
        End Select
    End Sub

    Private Sub BtnNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()
        End Select
    End Sub


    Private Sub CmbNameCustomers_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameCustomers.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbBranchCustomer.Focus()
            Case Keys.ControlKey

                Dim Swhc As New FrmSearchCustomerAll
                Swhc.GETTypeNO(CmbTypeInvoice.SelectedIndex)
                Swhc.ShowDialog()
                If Swhc.CustSearchNo.Trim <> "" Then
                    CmbNameCustomers.SelectedValue = Swhc.CustSearchNo
                    CmbNameCustomers.Text = Swhc.CustSearchName
                    TxtTaxNo.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("TaxNo").Value.ToString
                    TxtAddress.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("PCAddress").Value.ToString
                    TxtCardNo.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("CardNo").Value.ToString
                    TxtMobielNo.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("Mobile").Value.ToString
                    TxtEmailCus.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("Email").Value.ToString
                    TxtIdNo.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("IdnitityNo").Value.ToString
                    TxtBulidNo.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("PCBulidNo").Value.ToString
                    TxtSubNo.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("PCExtraNo").Value.ToString
                    TxtDist.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("PCIDistrict").Value.ToString
                    TxtZip.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("Zip").Value.ToString


                    ' The country and city ids are normalised to "0" exactly as when an invoice is
                    ' loaded.
                    If IsDBNull(Swhc.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value) OrElse Val(Swhc.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString) = 0 Then
                        TxtCountryID.Text = "0"
                    Else
                        TxtCountryID.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString
                    End If

                    If IsDBNull(Swhc.DGVINVOICE.SelectedRows(0).Cells("CityID").Value) OrElse Val(Swhc.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString) = 0 Then
                        TxtCityID.Text = "0"
                    Else
                        TxtCityID.Text = Swhc.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString
                    End If
                    TxtTypeIdnitityNo.Text = Val(Swhc.DGVINVOICE.SelectedRows(0).Cells("TypeIdnitityNo").Value.ToString).ToString

                End If

                ' Focus returns to the customer combo whether or not a customer was chosen.
                CmbNameCustomers.Focus()
        End Select

    End Sub
    Private Sub CmbTypeInvoice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter goes to the payment type when that box is enabled, and otherwise to the
                ' customer.
                If CmbTypePay.Enabled = True Then
                    CmbTypePay.Focus()
                Else
                    CmbNameCustomers.Focus()
                End If
        End Select
    End Sub
    Private Sub CmbPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbPrice.KeyUp
        ' With invoice type index 0, Enter from the price list goes to the fund; any other type
        ' goes to the customer.
        If CmbTypeInvoice.SelectedIndex = 0 Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    CmbFund.Focus()
            End Select

        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    CmbNameCustomers.Focus()
            End Select
        End If
    End Sub

    Private Sub TxtDiscountItems_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscountItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtTaxItem.Focus()
        End Select
    End Sub

    Private Sub TxtTaxItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTaxItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter goes to the per-item tax percentage when it is visible, and otherwise to
                ' the net box if editable or else the Add button.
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
                ' Ctrl shows or hides the per-item tax percentage box and its label, but only
                ' while saving is enabled.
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
    Private Sub TxtPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                ' Enter moves from the price to the item discount, continuing the line entry order
                ' toward the tax and Add button.
                TxtDiscountItems.Focus()
        End Select
    End Sub

End Class
