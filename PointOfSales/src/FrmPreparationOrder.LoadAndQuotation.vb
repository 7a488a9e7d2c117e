' The form's loading path fills its lookup combo boxes in the current language, reads branch tax
' and system settings, and sets default selections. When the form is shown, it reads the user's
' permissions and then does one of three things: opens a requested document, loads a quotation
' into a new record, or moves to the last record. Loading a quotation reads its header row, fills
' the customer fields, binds the detail lines to the grid, recomputes totals and selects a
' requested item row. DocNoR, QuotNo and ItemDocRNo are read during Shown and cleared at its end,
' so each request applies to one showing only.
Imports System.Data.SqlClient

Partial Public Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    Private Sub FrmPreparationOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        ' Only "ar-Sa" and "en-Us" are handled here; any other value leaves these combos unfilled,
        ' while the calls after End If still run.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)

            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)

            Clsmain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)

        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)

            Clsmain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
            ' flipflop is called only on the en-Us branch.
            Call flipflop()
        End If

        GetBranchTaxable()
        ' GetSetting sets number formats on grid columns, so those columns must already exist when
        ' the form loads.
        GetSetting()
        Call Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)
        ' SelectedIndex 0 assumes each combo already holds at least one item; an empty combo would
        ' throw here.
        CmbPrice.SelectedIndex = 0
        CmbTypeInvoice.SelectedIndex = 0

        FillComboBoxes()
        FillGridUnit()
        GetCyrrency()
    End Sub
    ''' <summary>
    ''' Reads the quotation whose code is QuotNo from AllInvoices rows with FrmValue 8, for this
    ''' branch and financial period, and copies its header into the form. It then loads the
    ''' quotation's lines through FillQuotation and selects the row for ItemDocRNo. Any exception is
    ''' shown in a message box and skips the remaining steps.
    ''' </summary>
    Private Sub LoadDispaQuotation()
        Try
            Using Con As New SqlConnection(SqlConstring)
                Dim cmd As New SqlCommand
                cmd.Connection = Con
                ' A newly created connection starts closed, so this branch always opens it.
                If Con.State = ConnectionState.Closed Then
                    Con.Open()
                End If
                cmd.CommandText = "Select * from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=8 and InvoiceCode=@InvoiceCode"
                cmd.Parameters.AddWithValue("@BranchID", BranchID)
                cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                cmd.Parameters.AddWithValue("@InvoiceCode", QuotNo)
                Dim dr As SqlDataReader = cmd.ExecuteReader
                If dr.Read Then
                    TxtQutNo.Text = dr("InvoiceID").ToString
                    TxtNote.Text = "رقم عرض السعر / " & dr("InvoiceID").ToString
                    ' The stored PriceID text is converted implicitly to an index; a value that is
                    ' not numeric throws, and the Catch block below handles it.
                    CmbPrice.SelectedIndex = dr("PriceID").ToString
                    ' The payment type is copied only while its combo is enabled, so a disabled
                    ' combo keeps its current choice.
                    If CmbTypeInvoice.Enabled = True Then
                        CmbTypeInvoice.SelectedIndex = dr("PayType").ToString
                    End If

                    CmbNameCustomers.SelectedValue = dr("PrCuID").ToString
                    ' A non-zero PrCuID means a customer account is linked, and the details come
                    ' from ClsCust after GetAccountsTree. With zero, the details stored on the
                    ' quotation row are used instead.
                    If dr("PrCuID").ToString <> 0 Then
                        ClsCust.GetAccountsTree(dr("PrCuID").ToString, "0", BranchID)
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
                        ' For account customers, the card number and the e-invoice address fields
                        ' are cleared, and the IDs are reset to "0".
                        TxtCardNo.Text = ""
                        'for eInvoice-----------------
                        TxtBulidNo.Text = ""
                        TxtSubNo.Text = ""
                        TxtDist.Text = ""
                        TxtZip.Text = ""
                        TxtCountryID.Text = "0"
                        TxtCityID.Text = "0"
                        TxtTypeIdnitityNo.Text = "0"
                        'for eInvoice-----------------
                        If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) = True Then
                            LblCustomerBalance.ForeColor = System.Drawing.Color.White
                        Else
                            LblCustomerBalance.ForeColor = System.Drawing.Color.Navy
                        End If
                    Else
                        CmbNameCustomers.Text = dr("CustomerName").ToString
                        TxtMobielNo.Text = dr("MobileCustomer").ToString
                        TxtAddress.Text = dr("AddressCustomer").ToString
                        TxtTaxNo.Text = dr("PCTaxNo").ToString
                        TxtEmailCus.Text = dr("EmailCustomer").ToString
                        TxtIdNo.Text = dr("IdentNoCustomer").ToString
                        TxtCardNo.Text = dr("CardNoCustomer").ToString

                        TxtBulidNo.Text = dr("PCBulidNo").ToString
                        TxtSubNo.Text = dr("PCExtraNo").ToString
                        TxtDist.Text = dr("PCIDistrict").ToString
                        TxtZip.Text = dr("Zip").ToString
                        ' Both NULL and zero become "0". For example, NULL gives "0", while 12
                        ' gives "12".
                        If IsDBNull(dr("CountryID")) OrElse Val(dr("CountryID").ToString) = 0 Then
                            TxtCountryID.Text = "0"
                        Else
                            TxtCountryID.Text = dr("CountryID").ToString
                        End If
                        If IsDBNull(dr("CityID")) OrElse Val(dr("CityID").ToString) = 0 Then
                            TxtCityID.Text = "0"
                        Else
                            TxtCityID.Text = dr("CityID").ToString
                        End If
                        ' Val followed by ToString turns empty or non-numeric text into "0", and
                        ' "3" stays "3".
                        TxtTypeIdnitityNo.Text = Val(dr("TypeIdnitityNo").ToString).ToString

                        LblCustomerBalance.Text = 0
                        TxtPerCu.Text = 0
                        ' Without a linked account, the tax flag is 1, no special offer applies,
                        ' and the balance and discount percentage are 0.
                        ProTax = 1
                        CustOffer = "0"
                    End If
                    ' The customer branches are filled even when PrCuID is 0.
                    FillCustomerBranch(dr("PrCuID").ToString)
                    CmbFund.SelectedIndex = 0
                    CmbNameSalesman.SelectedValue = dr("SalesManCode").ToString
                    CmbCarName.SelectedValue = dr("CarID").ToString
                    CmbCostCenter.SelectedValue = dr("CostCenterID").ToString
                    TxtRefNo.Text = dr("ReferenceNo").ToString
                    TxtContractNo.Text = dr("ContractNo").ToString
                    TxtContractDetail.Text = dr("ContractDetails").ToString
                    CmbPolicy.SelectedValue = dr("PaymentPolicyID").ToString
                    ' Every amount is rounded to 2 decimals; GetDis is applied only to the totals
                    ' and the net, not to the discount or the tax.
                    TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(dr("TotalInv").ToString), 2))
                    TxtDiscountAmount.Text = Math.Round(Val(dr("DiscountInv").ToString), 2)
                    TxtTaxTotal.Text = Math.Round(Val(dr("TaxAmount").ToString), 2)
                    TxtNet.Text = Clsmain.GetDis(Math.Round(Val(dr("NetInv").ToString), 2))
                Else
                    ' When no quotation row matches, the form is cleared, but FillQuotation below
                    ' still runs.
                    CLEARDATA()
                End If
                cmd.Dispose()
                dr.Close()
            End Using
            ' The lines are fetched by QuotNo, the quotation code, while TxtQutNo shows the
            ' InvoiceID read above.
            FillQuotation(QuotNo)

            ' This must follow FillQuotation, because it searches rows that the binding creates.
            SelectFirstRowByItemNo(ItemDocRNo)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Selects the first grid row whose ItemID text equals itemNo, scrolls it to the top and makes
    ''' its first cell current. With no match, the selection is left as it was, and every error is
    ''' ignored.
    ''' </summary>
    Private Sub SelectFirstRowByItemNo(itemNo As String)
        Try
            If String.IsNullOrEmpty(itemNo) Then
                Exit Sub
            End If

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                ' The placeholder row for new entries holds no data, so it is skipped.
                If row.IsNewRow Then
                    Continue For
                End If

                Dim cellValue = row.Cells("ItemID").Value

                If cellValue IsNot Nothing AndAlso cellValue.ToString() = itemNo Then
                    ' إلغاء التحديد لأي صفوف أخرى
                    DGVINVOICE.ClearSelection()

                    row.Selected = True

                    ' التأكد من أن الفهرس صحيح
                    If row.Index >= 0 AndAlso row.Index < DGVINVOICE.Rows.Count Then
                        DGVINVOICE.FirstDisplayedScrollingRowIndex = row.Index
                        Try
                            ' Any exception here is ignored, so the selection and scroll already
                            ' made stay in place.
                            DGVINVOICE.CurrentCell = row.Cells(0)
                        Catch ex As Exception

                        End Try

                    End If

                    Exit Sub
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Loads the detail lines for one invoice code in this branch into TbD and binds that table to
    ''' the grid. Only after a successful load does it run the totals and unit summaries.
    ''' </summary>
    Private Sub FillQuotation(ByVal OuID As String)
        Try
            Dim NameItem As String = ""

            If currentLanguage = "ar-Sa" Then
                NameItem = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                NameItem = "ItemNameEng"
            End If
            ' This subquery gives the branch's average unit price for the line's item and unit, or
            ' 0 when no UnitsItems row exists. The query rounds it to 4 places as CostPrice.
            Dim avgStock As String = "ISNULL((SELECT UnitPriceAverage FROM UnitsItems WHERE ItemID=ViewAllInvoice_InvoiceDetails.ItemID AND UnitID=ViewAllInvoice_InvoiceDetails.UnitID AND BranchID=@BranchID),0)"

            Using Con As New SqlConnection(SqlConstring)
                Dim SQLComd As New SqlCommand
                SQLComd.Connection = Con
                Con.Open()

                ' The item name carries its batch. For example, name "Soap" with batch "B7" shows
                ' "Soap # B7", and an empty batch shows "Soap" alone. The constant columns and
                ' TaxCode repeated as ItemTaxCode fill out the grid's column set. Ordering by ID
                ' keeps the lines in the order they were stored.
                SQLComd.CommandText = "Select ID,InvoiceCode,ItemID,Case When BatchNo='' then " & NameItem & " else " & NameItem & " +' # '+ BatchNo end as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,Round(" & avgStock & ",4) as CostPrice,0 as OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem,EmployeeID,ItemSpID,UnitSpID,0 as SNo,SpeciaQty as QuantityS,0.000 as PriceS,0 as St,'' as SGroNo,TaxCode,AmountVan,TaxCode as ItemTaxCode,TypeItems" & " from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=@BranchID Order By ID"
                SQLComd.Parameters.AddWithValue("@BranchID", BranchID)
                SQLComd.Parameters.AddWithValue("@InvoiceCode", OuID)
                ' TbD is cleared first, so a repeated load replaces the lines instead of appending
                ' to them.
                TbD.Clear()
                Dim DAD As SqlDataAdapter
                DAD = New SqlDataAdapter(SQLComd)
                DAD.Fill(TbD)
            End Using
            DGVINVOICE.DataSource = TbD

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' After an error the method returns, so totals are never computed from a partly filled
            ' table.
            Exit Sub
        End Try
        ' The totals and unit summaries run only when the lines loaded.
        SUMTotal()
        FillData()
        SumUnitItems()
    End Sub
    ''' <summary>
    ''' Reads the first Currency row with LocalOrForiegn 0 and keeps its name and fraction name in
    ''' the current language. With no row, CurrName and PartCurr keep their earlier values.
    ''' Exceptions are not caught here and reach the Load handler.
    ''' </summary>
    Sub GetCyrrency()
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Using SQLComd As New SqlCommand("SELECT * FROM Currency where LocalOrForiegn=0", Con)
                Using dr As SqlDataReader = SQLComd.ExecuteReader()
                    If dr.Read Then
                        If currentLanguage = "ar-Sa" Then
                            CurrName = dr("CurrencyName").ToString
                            PartCurr = dr("CurrencyPart").ToString
                        ElseIf currentLanguage = "en-Us" Then
                            CurrName = dr("CurrencyNameEng").ToString
                            PartCurr = dr("CurrencyPartEng").ToString
                        End If
                    End If
                End Using
            End Using
        End Using
    End Sub

    Private Sub FrmPreparationOrder_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Call ClsUser.GetDataUser(UserLoginID, BranchID)
        PermissionString = ClsUser.UserPermission
        PermissionStringAcc = ClsUser.UserPermissionAcc
        BTNENABLEDTRUE()

        ' Fills LisNo with this branch's FrmValue 38 documents, filtered by the user's
        ' permissions, before any document is looked up in it.
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "38", LisNo, DocNoR, PermissionString)

        ' A requested document is shown only if setting LisNo.Text to its number matched a list
        ' entry and produced a non-empty ID. Otherwise a message appears and the last record
        ' opens.
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                Call BTNLASTRECORD()
            End If
        Else
            ' For a quotation, the last record is read first, then a new record is started, and
            ' the quotation is copied into that new record.
            If QuotNo <> "" Then
                Call BTNLASTRECORD()
                NEWRECORD()
                LoadDispaQuotation()
            Else
                Call BTNLASTRECORD()
            End If

        End If
        ' Clearing these values means a later showing does not repeat the same request.
        DocNoR = ""
        QuotNo = ""
        ItemDocRNo = ""
    End Sub
    ''' <summary>
    ''' Sets BranchProTax to 0 only when the branch's BWTaxable text is exactly "false". Any other
    ''' value, or an exception, gives 1.
    ''' </summary>
    Sub GetBranchTaxable()
        Try
            If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then
                BranchProTax = 0
            Else
                BranchProTax = 1
            End If
        Catch ex As Exception
            BranchProTax = 1
        End Try
    End Sub
    ''' <summary>
    ''' Copies the first SettingSystem row into shared settings, then applies the price decimals to
    ''' the grid's money columns.
    ''' </summary>
    Sub GetSetting()
        Using ConSetting As New SqlConnection(SqlConstring)
            ConSetting.Open()
            Using SQLCommand As New SqlCommand("SELECT * FROM SettingSystem", ConSetting)
                Using DR As SqlDataReader = SQLCommand.ExecuteReader()
                    If DR.Read Then
                        CalnderID = Val(DR("TypeCalendarNo").ToString)
                        PriceSalesman = Val(DR("SalesmanPrice").ToString)
                        TypeIn = Val(DR("TypeIn").ToString)
                        ChangeUserNo = DR("ChangeUserDoc").ToString
                        SelectCostCenterID = DR("ChCostCenter").ToString
                        Price3 = DR("PriceDeci").ToString
                        ' The decimal count is the length of PriceDeci minus 2. For example,
                        ' "0.000" has length 5, giving 3 and the format "N3".
                        Price3D = CInt(Val(Len(Price3)) - 2)
                        PrintBranch = DR("PrintHeaderBranch").ToString
                    End If
                End Using
            End Using
        End Using

        ' These formats are applied even when no settings row was read; in that case Price3D keeps
        ' its earlier value.
        DGVINVOICE.Columns.Item("Price").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns.Item("DiscountDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns.Item("TaxDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns.Item("NetDetails").DefaultCellStyle.Format = "N" & Price3D

    End Sub

End Class
