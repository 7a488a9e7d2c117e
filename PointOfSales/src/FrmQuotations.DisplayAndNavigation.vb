' Loads a saved quotation into the form and lets the user move between quotations listed in LisNo.
' The navigation buttons set LisNo.SelectedIndex and then call GetInvoiceShow, which copies the
' selected code into TxtID. LoadDispayInvoices then reads the header from AllInvoices, binds the
' stored detail lines through FillGridAdju, and recomputes totals, unit summaries and the security
' label. FillPurchase is a second loading path: it takes the lines of invoice PurchNo and reprices
' them from UnitsItems. The adapter Ad, its command builder cmd and the bound table TbD are shared
' fields, so whichever method ran last owns them; Tb2 must be filled by FillGridUnit before
' SumUnitItems can show unit names.
Imports System.Data.SqlClient
Imports Classes
Partial Public Class FrmQuotations
    Inherits Form

    ''' <summary>
    ''' Builds grid lines from invoice PurchNo at current branch prices. Price comes from the level
    ''' chosen in CmbPrice, CostPrice from UnitPriceAverage and OtherPrice from the salesman's level
    ''' PriceSalesman. Bonus, discount and totals start at 0 and are computed below. Load errors are
    ''' swallowed, but the summary methods after the Try still run.
    ''' </summary>
    Private Sub FillPurchase()
        Try
            Dim PT As String = GetPriceField(PriceSalesman)
            Dim PT2 As String = GetPriceField(CmbPrice.SelectedIndex)
            ' Only the exact string "en-Us" selects the English name; every other language value
            ' falls back to ItemName.
            Dim ItemName As String = If(currentLanguage = "en-Us", "ItemNameEng", "ItemName")
            ' Each of these is a correlated subquery keyed on the detail row's ItemID and UnitID,
            ' restricted to the current branch, and embedded as a column of the main select.
            Dim UnitPrice As String = $"(SELECT {PT2} FROM UnitsItems WHERE ItemID=ViewAllInvoice_InvoiceDetails.ItemID AND UnitID=ViewAllInvoice_InvoiceDetails.UnitID AND BranchID={BranchID})"
            Dim UnitCost As String = $"(SELECT UnitPriceAverage FROM UnitsItems WHERE ItemID=ViewAllInvoice_InvoiceDetails.ItemID AND UnitID=ViewAllInvoice_InvoiceDetails.UnitID AND BranchID={BranchID})"
            Dim UnitAverage As String = $"(SELECT {PT} FROM UnitsItems WHERE ItemID=ViewAllInvoice_InvoiceDetails.ItemID AND UnitID=ViewAllInvoice_InvoiceDetails.UnitID AND BranchID={BranchID})"
            ' Lines with a batch number show "name # batch". TaxPerItem is the stored AmountVan
            ' scaled by BranchProTax.
            Dim Qr As String = $"SELECT ID,InvoiceCode,ItemID,CASE WHEN BatchNo='' THEN {ItemName} ELSE {ItemName} + ' # ' + BatchNo END AS CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,0 AS QuantityBouns,QuantityFull,ROUND({UnitPrice},4) AS Price,0 AS TotalDetails,0 AS DiscountDetails,0 AS TaxDetails,0 AS NetDetails,{UnitCost} AS CostPrice,{UnitAverage} AS OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,{BranchProTax}*AmountVan AS TaxPerItem,EmployeeID,ItemSpID,SpeciaQty,TaxCode,AmountVan,ItemTaxCode,0 AS UnitSpID FROM ViewAllInvoice_InvoiceDetails WHERE InvoiceCode=@PurchNo AND BranchID={BranchID} ORDER BY ID"
            Ad = New SqlDataAdapter(Qr, SqlConstring)
            ' Concatenating with "" turns a Nothing PurchNo into an empty string, so the parameter
            ' always has a string value.
            Ad.SelectCommand.Parameters.AddWithValue("@PurchNo", PurchNo & "")
            ' The command builder derives insert, update and delete commands for Ad from this
            ' single-table select.
            cmd = New SqlCommandBuilder(Ad)
            ' Clear removes rows but keeps TbD's columns, so the grid can stay bound to the same
            ' table object.
            TbD.Clear()
            Ad.Fill(TbD)


            ' Calculate TotalDetails, TaxDetails, NetDetails 
            For Each row As DataRow In TbD.Rows

                ' Example: quantity 3, price 12.5 and TaxPerItem 15 give TotalDetails 37.5,
                ' TaxDetails 37.5*15/100 = 5.625 and NetDetails 43.125, each rounded to 4 places.
                Dim qty As Decimal = Val(row("Quantity"))
                Dim price As Decimal = Val(row("Price"))
                Dim taxPerItem As Decimal = Val(row("TaxPerItem"))

                Dim totalDetails As Decimal = Math.Round(qty * price, 4)
                Dim taxDetails As Decimal = Math.Round((totalDetails * taxPerItem / 100), 4)
                Dim netDetails As Decimal = Math.Round(totalDetails + taxDetails, 4)

                row("TotalDetails") = totalDetails
                row("TaxDetails") = taxDetails
                row("NetDetails") = netDetails
            Next


            DGVINVOICE.DataSource = TbD
        Catch ex As Exception

        End Try
        ' These run even when the query above failed, so labels are recomputed from whatever TbD
        ' and the grid hold.
        SUMTotal()
        FillData()
        SumUnitItems()
    End Sub
    ''' <summary>
    ''' Maps a price-level index to a UnitsItems column name. Indexes outside 0–4 fall back to
    ''' UnitSalesPrice, including -1 when nothing is selected and 5, which the unit handler treats
    ''' as customer pricing.
    ''' </summary>
    Private Function GetPriceField(ByVal Index As Integer) As String
        Select Case Index
            Case 0 : Return "UnitSalesPrice"
            Case 1 : Return "UnitPriceCost"
            Case 2 : Return "UnitPriceAverage"
            Case 3 : Return "UnitMinSalesPrice"
            Case 4 : Return "UnitWholePrice"
            Case Else : Return "UnitSalesPrice"
        End Select
    End Function
    ''' <summary>
    ''' The order matters. TxtID must hold the selected code before LoadDispayInvoices queries by
    ''' it. ArchiveFiles runs after loading so its lock wins over buttons set during the load.
    ''' PostDone runs last so the security label matches the final button state.
    ''' </summary>
    Sub GetInvoiceShow()
        Try

            TxtID.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            ArchiveFiles()
            PostDone()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' When FYear is True, this locks every editing button. It never re-enables them, so enabling
    ''' must come from elsewhere.
    ''' </summary>
    Sub ArchiveFiles()
        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Each button follows one numbered permission in PermissionString. Without permission 337, the
    ''' profit figure is masked rather than hidden. LoadDispayInvoices later overrides BtnTransfer
    ''' according to the quotation's approval.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 167)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 168)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 169)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 170)
        BtnTransfer.Enabled = ClsPer.HasPermission(PermissionString, 171)
        BtnBrows.Enabled = ClsPer.HasPermission(PermissionString, 18)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 65)


        If ClsPer.HasPermission(PermissionString, 337) = False Then LblProfit.Text = "****"
    End Sub
    ''' <summary>
    ''' Stores an item number and document number. LoadDispayInvoices later uses ItemDocRNo to
    ''' highlight the matching grid row.
    ''' </summary>
    Public Function GetTypeAddj(ByVal ItemDocNo As String, ByVal DocNo As String)
        ItemDocRNo = ItemDocNo
        DocNoR = DocNo
    End Function
    ''' <summary>
    ''' Reads the header row for TxtID in the current branch and financial year, restricted to
    ''' FrmValue 8. When no row matches, header controls keep their previous values, but the detail
    ''' grid and totals are still reloaded for TxtID. Exceptions are shown in a message box.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try
            Dim stitle As String = ""
            Using conn As New SqlClient.SqlConnection(SqlConstring)
                conn.Open()
                Dim cmd As New SqlClient.SqlCommand
                cmd.Connection = conn
                cmd.CommandText = "Select * from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=" & 8 & " and InvoiceCode=@InvoiceCode"
                cmd.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                Dim dbRead As SqlClient.SqlDataReader = cmd.ExecuteReader
                If (dbRead.Read()) Then
                    TxtID.Text = dbRead("InvoiceCode").ToString
                    TxtInvoiceNo.Text = dbRead("InvoiceID").ToString
                    DTInvoice.Text = dbRead("DateGr").ToString
                    TxtNote.Text = dbRead("Note").ToString
                    TxtTime.Text = dbRead("TimeIN").ToString
                    ' The string from the reader is converted implicitly to the Integer index.
                    CmbPrice.SelectedIndex = dbRead("PriceID").ToString
                    CmbTypeInvoice.SelectedIndex = dbRead("PayType").ToString
                    CmbNameCustomers.SelectedValue = dbRead("PrCuID").ToString
                    ' A nonzero PrCuID is a registered customer, whose details come from the
                    ' account via ClsCust. Otherwise the customer data stored on the invoice row
                    ' itself is used.
                    If CDbl(dbRead("PrCuID").ToString) <> 0 Then
                        ClsCust.GetAccountsTree(dbRead("PrCuID").ToString, "0", BranchID)
                        ProTax = ClsCust.CustomerTypeTax
                        CustOffer = ClsCust.CustomerSpOffersID
                        CmbNameCustomers.Text = ClsCust.CustomerName
                        LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
                        TxtPerCu.Text = ClsCust.CustomerPerDis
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

                        ' The balance label colour depends on GetBalanceAcc's result for the
                        ' customer account and the account-permission string.
                        If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) = True Then
                            LblCustomerBalance.ForeColor = Color.White
                        Else
                            LblCustomerBalance.ForeColor = Color.Navy
                        End If
                    Else
                        CmbNameCustomers.Text = dbRead("CustomerName").ToString
                        TxtMobielNo.Text = dbRead("MobileCustomer").ToString
                        TxtAddress.Text = dbRead("AddressCustomer").ToString
                        TxtTaxNo.Text = dbRead("PCTaxNo").ToString
                        TxtEmailCus.Text = dbRead("EmailCustomer").ToString
                        TxtIdNo.Text = dbRead("IdentNoCustomer").ToString
                        TxtCardNo.Text = dbRead("CardNoCustomer").ToString
                        TxtBulidNo.Text = dbRead("PCBulidNo").ToString
                        TxtSubNo.Text = dbRead("PCExtraNo").ToString
                        TxtDist.Text = dbRead("PCIDistrict").ToString
                        TxtZip.Text = dbRead("Zip").ToString

                        ' A DBNull or zero country or city is normalized to "0", so the text boxes
                        ' never stay empty.
                        If IsDBNull(dbRead("CountryID")) OrElse Val(dbRead("CountryID").ToString) = 0 Then
                            TxtCountryID.Text = "0"
                        Else
                            TxtCountryID.Text = dbRead("CountryID").ToString
                        End If

                        If IsDBNull(dbRead("CityID")) OrElse Val(dbRead("CityID").ToString) = 0 Then
                            TxtCityID.Text = "0"
                        Else
                            TxtCityID.Text = dbRead("CityID").ToString
                        End If

                        TxtTypeIdnitityNo.Text = Val(dbRead("TypeIdnitityNo").ToString).ToString

                        ' A customer without an account gets a zero balance and discount, a tax
                        ' multiplier of 1 and offer type "0". Later tax and offer logic relies on
                        ' these values.
                        LblCustomerBalance.Text = 0
                        TxtPerCu.Text = 0
                        ProTax = 1
                        CustOffer = "0"
                    End If
                    ' The customer's branch list must be filled before its SelectedValue is
                    ' assigned, or the value would have no matching item.
                    FillCustomerBranch(dbRead("PrCuID").ToString)
                    CmbBranchCustomer.SelectedValue = dbRead("CustomerBranchID").ToString
                    CmbNameSalesman.SelectedValue = dbRead("SalesManCode").ToString
                    TxtSalesmanNo.Text = dbRead("ProvInvNo").ToString
                    DTSalesman.Text = dbRead("ProvInvDate").ToString
                    DTEndDate.Text = dbRead("DateEnd").ToString
                    TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(dbRead("TotalInv").ToString), 2))
                    TxtDiscountAmount.Text = Math.Round(Val(dbRead("DiscountInv").ToString), 2)
                    TxtTaxTotal.Text = Math.Round(Val(dbRead("TaxAmount").ToString), 2)
                    TxtNet.Text = Clsmain.GetDis(Math.Round(Val(dbRead("NetInv").ToString), 2))
                    ' Only ApprovalsID 1 counts as approved. Even then, transfer also needs
                    ' permission 171; an unapproved quotation always disables it.
                    If Val(dbRead("ApprovalsID").ToString) = 1 Then
                        LblPost.BackColor = Color.Green
                        LblPost.Text = Clsmain.GetMsg("Done")
                        BtnTransfer.Enabled = ClsPer.HasPermission(PermissionString, 171)
                    Else
                        LblPost.BackColor = Color.Red
                        LblPost.Text = Clsmain.GetMsg("NotDone")
                        BtnTransfer.Enabled = False
                    End If
                    CmbCostCenter.SelectedValue = dbRead("CostCenterID").ToString
                    TxtRefNo.Text = dbRead("ReferenceNo").ToString
                    TxtContractNo.Text = dbRead("ContractNo").ToString
                    TxtContractDetail.Text = dbRead("ContractDetails").ToString
                    CmbPolicy.SelectedValue = dbRead("PaymentPolicyID").ToString
                    LblCopyNo.Text = Val(dbRead("CopyNo").ToString)
                    ' UserOldNo keeps the user ID stored on the quotation so other code can
                    ' compare it with the current user.
                    UserOldNo = dbRead("UserID").ToString
                    PostGaid(dbRead("UserID").ToString)
                End If
                ' The reader is closed inside the Using block; the grid load below uses its own
                ' adapter connection.
                dbRead.Close()
                cmd.Dispose()
            End Using
            ' The grid must be bound before totals, unit sums and row selection, because all three
            ' read DGVINVOICE.
            FillGridAdju()
            SUMTotal()
            FillData()
            SumUnitItems()
            PostDone()
            SelectFirstRowByItemNo(ItemDocRNo)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Selects and scrolls to the first grid row whose ItemID text equals itemNo, then stops. An
    ''' empty itemNo does nothing, and failures, such as setting a current cell that cannot take
    ''' focus, are ignored.
    ''' </summary>
    Private Sub SelectFirstRowByItemNo(itemNo As String)
        Try
            If String.IsNullOrEmpty(itemNo) Then Return

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow Then Continue For
                If row.Cells("ItemID").Value IsNot Nothing AndAlso
               row.Cells("ItemID").Value.ToString() = itemNo Then

                    DGVINVOICE.ClearSelection()
                    row.Selected = True

                    If row.Index >= 0 AndAlso row.Index < DGVINVOICE.Rows.Count Then
                        DGVINVOICE.FirstDisplayedScrollingRowIndex = row.Index
                        Try
                            DGVINVOICE.CurrentCell = row.Cells(0)
                        Catch ex As Exception

                        End Try
                    End If
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Shows the most permissive action still enabled. Delete enabled gives "LewSe" in pink;
    ''' otherwise edit enabled gives "MidSe"; otherwise "HiSe". Delete is checked first, so it takes
    ''' precedence.
    ''' </summary>
    Sub PostDone()

        If BtnDelete.Enabled = True Then
            LblSecurityInNo.Text = Clsmain.GetMsg("LewSe")
            LblSecurityInNo.BackColor = Color.Pink
        ElseIf BtnEdit.Enabled = True Then
            LblSecurityInNo.Text = Clsmain.GetMsg("MidSe")
            LblSecurityInNo.BackColor = Color.Khaki
        Else
            LblSecurityInNo.Text = Clsmain.GetMsg("HiSe")
            LblSecurityInNo.BackColor = Color.GreenYellow
        End If

    End Sub
    ''' <summary>
    ''' Loads the unit lookup (MainData rows with MFrmValue 1) into Tb2, which SumUnitItems searches
    ''' by MDCode for unit names.
    ''' </summary>
    Private Sub FillGridUnit()
        Try
            Ad2 = New SqlDataAdapter("Select MDCode,MName,MNameEng from MainData where MFrmValue= " & 1, SqlConstring)

            cmd2 = New SqlCommandBuilder(Ad2)

            Tb2.Clear()

            Ad2.Fill(Tb2)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Sums grid quantities per UnitID and shows one line per distinct unit as "quantity name".
    ''' Example: rows of unit 2 with 3 and 1.5 and unit 5 with 4 give "4.5 &lt;unit 2 name&gt;" and
    ''' "4 &lt;unit 5 name&gt;" on separate lines.
    ''' </summary>
    Public Sub SumUnitItems()
        Try
            Dim str As String = ""
            Dim unitColumn As String = If(currentLanguage = "en-Us", "MNameEng", "MName")
            Dim unitQuantities As New Dictionary(Of Integer, Decimal)()

            For i = 0 To DGVINVOICE.Rows.Count - 1
                If Not DGVINVOICE.Rows(i).IsNewRow Then
                    ' Val of an empty or missing cell is 0, so rows without a unit are grouped
                    ' under unit 0.
                    Dim unitID As Integer = CInt(Val(DGVINVOICE.Rows(i).Cells("UnitID").Value))
                    Dim qty As Decimal = CDec(Val(DGVINVOICE.Rows(i).Cells("Quantity").Value))

                    If unitQuantities.ContainsKey(unitID) Then
                        unitQuantities(unitID) += qty
                    Else
                        unitQuantities.Add(unitID, qty)
                    End If
                End If
            Next

            For Each unitID As Integer In unitQuantities.Keys
                Dim C As String = ""
                If Tb2.Rows.Count > 0 Then
                    ' Min over the filtered rows returns the unit name. With no matching row,
                    ' Compute gives DBNull, whose ToString is empty, so only the quantity is
                    ' shown.
                    C = Tb2.Compute("Min(" & unitColumn & ")", $"MDCode='{unitID}'").ToString()
                End If
                Dim n As String = Math.Round(unitQuantities(unitID), 2) & " " & C
                If str = "" Then
                    str = n
                Else
                    str &= vbNewLine & n
                End If
            Next
            LblQtyUnit.Text = str
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Unlike FillPurchase, this loads the detail values exactly as stored, including totals,
    ''' discounts and UnitSpID, for the quotation code in TxtID. The item-name column is chosen by
    ''' language.
    ''' </summary>
    Private Sub FillGridAdju()
        Dim Cname As String = ""
        If currentLanguage = "ar-Sa" Then
            Cname = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            Cname = "ItemNameEng"
        End If
        Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then  " & Cname & " else " & Cname & " +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,UnitSpID,SerialNo,NotesItem,TaxPerItem,EmployeeID,ItemSpID,SpeciaQty,TaxCode,AmountVan,ItemTaxCode from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=" & BranchID & " Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd = New SqlCommandBuilder(Ad)
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
    End Sub
    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub
    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub
    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub
    Private Sub BTNPREVIETRECORD()
        ' RecordCount enables Previous only when the index is above 0, and Next only when it is
        ' below the last item, so these steps normally stay within the list.
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' Writes the position label and enables the moves that are possible. Example: 5 quotations
    ''' with index 0 selected gives position 1 of 5, First and Previous disabled, Next and Last
    ''' enabled. An empty list clears the form.
    ''' </summary>
    Private Sub RecordCount()
        Try

            Dim FN As Boolean = False
            Dim NN As Boolean = False
            Dim AllRecord As Integer = LisNo.Items.Count
            Dim CRN As Integer = LisNo.SelectedIndex + 1

            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") + CRN.ToString + Clsmain.GetMsg("ToN") + AllRecord.ToString
            If LisNo.SelectedIndex > 0 Then FN = True
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then NN = True
            BtnFirst.Enabled = FN
            BtnPrevious.Enabled = FN
            BtnNext.Enabled = NN
            BtnLast.Enabled = NN
            If AllRecord = 0 Then CLEARDATA()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub
    ''' <summary>
    ''' Disables all four navigation buttons at once; BTNCONTRALTRUE below enables them all.
    ''' </summary>
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub
    ''' <summary>
    ''' Accepts digits, '.', backspace and '%'. Every other key is swallowed by setting Handled,
    ''' which allows a discount to be typed as a percentage.
    ''' </summary>
    Private Sub TxtDiscountItems_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDiscountItems.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then

        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        ElseIf Asc(e.KeyChar) = 37 Then

        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same filter for quantity, price and tax boxes, but without '%'.
    ''' </summary>
    Private Sub TxtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQty.KeyPress, TxtPrice.KeyPress, TxtNetItems.KeyPress, TxtTaxItem.KeyPress, TxtTaxPerItem.KeyPress, TxtBounsQty.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then

        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fetches the chosen unit's price, cost, fill quantity and tax code at the current price
    ''' level. The tax percent is the item rate times ProTax times BranchProTax, so a 15 rate with
    ''' both multipliers 1 gives 15, and a zero multiplier gives 0. TaxPerOld keeps the unscaled
    ''' item rate.
    ''' </summary>
    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, CmbPrice.SelectedIndex, "5")
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        TxtTaxPerItem.Text = Val(ClsItem.ItemTaxPer) * Val(ProTax) * Val(BranchProTax)
        TaxPerOld = Val(ClsItem.ItemTaxPer)
        ' Price level 5 replaces the looked-up price with the customer-specific price for this
        ' item and unit.
        If CmbPrice.SelectedIndex = 5 Then
            TxtPrice.Text = Math.Round(Val(Clsmain.PricsCustomerItems(CmbItemNo.Text,
            CmbUnitName.SelectedValue, BranchID, CmbNameCustomers.SelectedValue)), 4)
        End If
    End Sub
    ''' <summary>
    ''' Looks up an active offer for the item and unit and, if found, applies its price and per-unit
    ''' discount. It does nothing when offers are off ("0") or the customer's offer type is "1" or
    ''' "2". Errors are ignored.
    ''' </summary>
    Public Sub GetOfferDiscount(ByVal ItemsID As String, ByVal UnitID As String, ByVal BatchNo As String)
        Try


            If OfferItems = "0" Then Exit Sub
            If CustOffer = "1" Or CustOffer = "2" Then Exit Sub
            Dim Stitle As String = ""
            Dim Prise As Short = 0
            Dim DtPr As New DataTable
            ' Offers are FrmValue 21 rows with PayType 0 in this branch and year. The current
            ' time, formatted "yyyy/MM/dd HH:mm", is compared as text against the start and end
            ' date-time strings. This reassigns the shared Ad and cmd, so afterwards they no
            ' longer refer to the detail-grid select.
            Ad = New SqlDataAdapter("Select Price,DiscountDetails from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=0", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", ItemsID & "")
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", UnitID & "")
            cmd = New SqlCommandBuilder(Ad)
            DtPr.Clear()
            Ad.Fill(DtPr)
            If DtPr.Rows.Count > 0 Then
                TxtPrice.Text = Val(DtPr.Rows(0)("Price").ToString)
                ' The stored discount is per unit and multiplied by the typed quantity: a discount
                ' of 2 with quantity 3 gives 6.
                TxtDiscountItems.Text = Math.Round(Val(DtPr.Rows(0)("DiscountDetails").ToString) * Val(TxtQty.Text), 4)
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
