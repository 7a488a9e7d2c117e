' Saves a sales return from the form to the database inside one SQL transaction. In clearance mode
' it first builds and signs the electronic invoice data through the shared ClsXml object.
' SaveRecord reuses or creates the UUID. It then deletes the stored record by code when editing,
' or takes a fresh code and number when adding, and fills ClsXml with seller and buyer data. It
' inserts the header with 92 positional parameters and then each grid row, and commits. Only after
' the commit does it post accounting, optionally send the invoice, log the change, refresh
' navigation, notify and print.
Imports System.Data.SqlClient
Partial Public Class FrmReturnSalesInvoices
    Inherits Form

    ''' <summary>
    ''' Saves the return header and its item lines in one transaction. Any exception before the
    ''' commit rolls everything back, and the Catch shows the error message to the user.
    ''' </summary>
    Sub SaveRecord()
        ' Identifier written to both ClsXml.GuidUUID and the @UUID header parameter, so the stored
        ' row and the signed data carry the same value.
        Dim UUIDInvioce As Guid
        ' Stays empty unless one of the two branches below computes it; it is handed to ClsXml
        ' only in clearance mode.
        Dim Hashkey As String = ""
        ' Holds the row count of the latest ExecuteNonQuery. After the loop this is the last
        ' detail insert, or the header insert when the grid has only the new row, and it gates
        ' every post-commit step.
        Dim X As Integer
        ' The Using block disposes the connection on every exit path, including the early Exit Sub
        ' after a signing failure.
        Using SqlCon As New SqlConnection(SqlConstring)
            SqlCon.Open()
            Dim Tr As SqlTransaction
            ' Every statement below runs in this one transaction, so the delete of an edited
            ' return, its header and all its lines commit or roll back together.
            Tr = SqlCon.BeginTransaction
            Using SqlCmd As New SqlCommand
                With SqlCmd
                    .Connection = SqlCon
                    ' The command must be enlisted in the transaction; a SqlCommand on a
                    ' connection with a pending local transaction throws when Transaction is not
                    ' set.
                    .Transaction = Tr
                    ' CommandText is always a stored procedure name here, so parameters bind by
                    ' name while the code fills them by position.
                    .CommandType = CommandType.StoredProcedure
                End With
                Try
                    ' An empty label gives a new UUID. Otherwise the stored UUID is reused, so an
                    ' edited return keeps its identifier. Text that is not a GUID makes the
                    ' constructor throw, and the Catch rolls back and shows the error.
                    If LblUUID.Text = "" Then
                        UUIDInvioce = CreateUUID()
                    Else
                        UUIDInvioce = New Guid(LblUUID.Text)
                    End If
                    ' Editing and adding diverge only here. Editing keeps TxtID and TxtInvoiceNo,
                    ' and adding replaces both before anything is stored.
                    If IsUpdate = True Then
                        ' The hash is requested with the current number, branch, the value "10"
                        ' and the selected VAT invoice type, before the old record is removed.
                        Hashkey = GetHashInvoice(BranchID, "10", TxtInvoiceNo.Text, CmbTypeInvoiceVat.SelectedValue)
                        ' The existing return is removed by its InvoiceCode inside the transaction
                        ' and then re-inserted below with the same code. An edit is therefore a
                        ' delete plus insert, undone together if any later step fails.
                        SqlCmd.CommandText = "Delete_AllInvioces"
                        SqlCmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        SqlCmd.Parameters(0).Value = CInt(TxtID.Text)
                        ' The returned count is not checked; X is overwritten by the header
                        ' insert.
                        X = SqlCmd.ExecuteNonQuery
                    ElseIf IsUpdate = False Then
' Jump target for a new return whose header insert reported no rows. Execution comes back here to
' take fresh numbers, recompute the hash and rebuild ClsXml before trying again.
Start:
                        ' The code and number are written into the text boxes themselves, because
                        ' later steps (header, detail rows, posting, logging) all read them from
                        ' there.
                        TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
                        ' The number lookup passes FrmValue 10, BranchID and FinancialID as column
                        ' and value pairs, the same FrmValue the header is stored with in
                        ' parameter 20.
                        TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 10, "BranchID", BranchID, "FinancialID", FinancialID)
                        ' The hash is taken after the new number is known, so it matches the
                        ' number that is stored.
                        Hashkey = GetHashInvoice(BranchID, "10", TxtInvoiceNo.Text, CmbTypeInvoiceVat.SelectedValue)
                    End If
                    ' Seller fields always come from the company settings in ClsCom, whatever
                    ' customer is chosen.
                    ClsXml.SupIdentityId = ClsCom.CompCRNNo
                    ClsXml.SupIdentityType = "CRN"
                    ClsXml.SupVAT = ClsCom.CompVatNo
                    ClsXml.SupRegistrationName = ClsCom.CompanyName
                    ClsXml.SupStreetName = ClsCom.CompStreet
                    ClsXml.SupBuildingNumber = ClsCom.CompBuildingNo
                    ClsXml.SupPlotIdentification = ClsCom.CompPlotIdNo
                    ClsXml.SupCitySubdivisionName = ClsCom.CompCitySubName
                    ClsXml.SupPostalZone = ClsCom.CompPostalZone
                    ClsXml.SupCityName = ClsCom.CompCityName
                    ' A selected customer (SelectedValue not 0) supplies buyer data from ClsCust.
                    ' Otherwise the buyer is built from the free-text fields typed on the form.
                    If CmbNameCustomers.SelectedValue <> 0 Then
                        ClsXml.CusIdentityId = ClsCust.CustomerIdnNo
                        ClsXml.CusIdentityType = ClsCust.CustomerTypeCodeNo
                        ClsXml.CusVAT = ClsCust.CustomerTaxNo
                        ' The registration name comes from the combo text in both branches, not
                        ' from ClsCust.
                        ClsXml.CusRegistrationName = CmbNameCustomers.Text
                        ClsXml.CusStreetName = ClsCust.CustomerAddress
                        ClsXml.CusBuildingNumber = ClsCust.CustomerBulidNo
                        ClsXml.CusPlotIdentification = ClsCust.CustomerExtraNo
                        ClsXml.CusCitySubdivisionName = ClsCust.CustomerDistrict
                        ClsXml.CusCityName = ClsCust.CustomerCity
                        ClsXml.CusPostalZone = ClsCust.CustomerZip
                        ClsXml.CusCountry = "SA"
                    Else
                        ClsXml.CusIdentityId = TxtIdNo.Text
                        ' The identity-type code is looked up from InvoiceIndentifyType by the
                        ' numeric ID in TxtTypeIdnitityNo. Val turns empty or non-numeric text
                        ' into 0.
                        Dim GetCodeNo As String = GetEnter4("InvoiceIndentifyType", "IndTypeCode", "ID", Val(TxtTypeIdnitityNo.Text))
                        'IDcard
                        If GetCodeNo = "---" Then
                            ClsXml.CusIdentityType = "OTH"
                        Else
                            ClsXml.CusIdentityType = GetCodeNo
                        End If
                        ClsXml.CusVAT = TxtTaxNo.Text
                        ClsXml.CusRegistrationName = CmbNameCustomers.Text
                        ClsXml.CusStreetName = TxtAddress.Text
                        ClsXml.CusBuildingNumber = TxtBulidNo.Text
                        ClsXml.CusPlotIdentification = TxtSubNo.Text
                        ClsXml.CusCitySubdivisionName = TxtDist.Text
                        ' The city name is read from the Cities table by TxtCityID, not taken from
                        ' a text box.
                        ClsXml.CusCityName = GetEnter4("Cities", "CityNameArb", "CityID", TxtCityID.Text)
                        ClsXml.CusPostalZone = TxtZip.Text
                        ClsXml.CusCountry = "SA"
                    End If

                    ' Val followed by ToString normalises the field: empty text gives "0", and
                    ' "12A" gives "12".
                    ClsXml.OrderPurchase = Val(TxtPurchaseOrderNo.Text).ToString
                    ' Branch code and number joined with a hyphen, for example branch code 3 and
                    ' number 125 give "3-125".
                    ClsXml.InvoiceID = LblBrCode.Text + "-" + TxtInvoiceNo.Text
                    ' Both dates are parsed from the DateTimePicker text, so text that
                    ' Convert.ToDateTime cannot parse throws and the Catch rolls back.
                    ClsXml.InDate = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
                    ' The time is formatted with a literal Z suffix after the 24-hour time, for
                    ' example 2:05:09 PM becomes 14:05:09Z.
                    ClsXml.InTime = Format(Convert.ToDateTime(TxtTime.Text), "HH:mm:ssZ")
                    ' The delivery date is always set equal to the invoice date.
                    ClsXml.InDateDelivery = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
                    ClsXml.GuidUUID = UUIDInvioce
                    ClsXml.InvoiceTypeCode = "381" 'CODE INVOICE Return
                    ' The category is the combo's position, not its value, so reordering
                    ' CmbCategoryVat items changes what is sent.
                    ClsXml.CategoryID = CmbCategoryVat.SelectedIndex
                    ' Payment means is 10 for the first CmbTypeInvoice entry and 30 for any other;
                    ' the same index decides the cashier fund in parameter 2.
                    If CmbTypeInvoice.SelectedIndex = 0 Then
                        ClsXml.PaymentMeanID = 10
                    Else
                        ClsXml.PaymentMeanID = 30
                    End If
                    ' Here the combo's display text is used, while header parameter 74 stores its
                    ' SelectedValue.
                    ClsXml.OptionReturnID = CmbWhyRet.Text
                    ClsXml.ReasonTypasID = "0" '  --- Export

                    ' The first return type refers to the original sales invoice as branch code
                    ' plus its number, in the same shape as InvoiceID above. Other types use
                    ' whatever the user typed in TxtRefNo.
                    If CmbTypeReturn.SelectedIndex = 0 Then
                        ClsXml.InvoiceOrginailNo = LblBrCode1.Text + "-" + TxtInvoiceSalesNo.Text  ' Original InvoiceId 
                    Else
                        ClsXml.InvoiceOrginailNo = TxtRefNo.Text  ' Original InvoiceId 
                    End If
                    ' Clearance mode needs both the year setting to be the text "True" and a
                    ' non-empty production token. The same test is repeated for parameters 81 and
                    ' 84 and before sending, so all four must stay in step.
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        ClsXml.PrInvoiceHash = Hashkey
                        ClsXml.BiSecurityToken = ClsZCsr.ProdOnboardToken
                        ClsXml.BiSecuritySecret = ClsZCsr.ProdOnboardSecret
                        ClsXml.PrivateKey = ClsZCsr.PrivateKey
                        ' Builds and signs the invoice from the grid rows. The invoice-type value
                        ' with "0" appended, the branch and "10" are passed alongside.
                        ClsXml.ReportInvoiceTax(DGVINVOICE, CmbTypeInvoiceVat.SelectedValue & "0", BranchID, "10")
                        ' An empty current hash is the only failure signal checked. The user sees
                        ' the stored signing error, the transaction is rolled back (undoing an
                        ' edit's delete) and nothing is saved.
                        If ClsXml._currentHash = "" Then
                            MessageBox.Show(GetMsg("NotSaveInvoiceErrorXml") & vbCrLf & ClsXml._ErrorSigned, GetMsg("HeaderRepN"))
                            Tr.Rollback()
                            Exit Sub
                        End If
                    Else
                        ' Outside clearance mode the shared ClsXml results are blanked, so hash,
                        ' QR and signed text from an earlier save do not remain on the object.
                        ClsXml._currentHash = ""
                        ClsXml._qrCodeString = ""
                        ClsXml._SignedInvoice64 = ""
                    End If

                    ' Clearing is required because the delete step, or an earlier pass through the
                    ' retry jump, has already added parameters to this command.
                    SqlCmd.Parameters.Clear()
                    ' The header parameters below are addressed by index, so each Add must keep
                    ' its position. Inserting one in the middle shifts every later index,
                    ' including the indexes 10, 31, 14 and 46 read back for the QR string.
                    SqlCmd.CommandText = "Insert_AllInvoices"
                    SqlCmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Text is assigned to an Int parameter and converted at execution time;
                    ' non-numeric text throws and rolls back.
                    SqlCmd.Parameters(0).Value = TxtID.Text
                    SqlCmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(1).Value = TxtInvoiceNo.Text
                    SqlCmd.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' A cashier fund is stored only for the first invoice type; every other type
                    ' stores 0.
                    If CmbTypeInvoice.SelectedIndex = 0 Then
                        SqlCmd.Parameters(2).Value = CmbFund.SelectedValue
                    Else
                        SqlCmd.Parameters(2).Value = 0
                    End If
                    SqlCmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(3).Value = BranchID
                    SqlCmd.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' No chosen customer, either empty text or no SelectedValue, is stored as
                    ' customer 0.
                    If CmbNameCustomers.Text = "" Or CmbNameCustomers.SelectedValue Is Nothing Then
                        SqlCmd.Parameters(4).Value = 0
                    Else
                        SqlCmd.Parameters(4).Value = CmbNameCustomers.SelectedValue
                    End If
                    SqlCmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' A new return records the logged-in user. An edit keeps the previous user
                    ' (UserOldNo) only when ChangeUserNo is the text "True".
                    If IsUpdate = False Then
                        SqlCmd.Parameters(5).Value = UserLoginID
                    Else
                        If ChangeUserNo = "True" Then
                            SqlCmd.Parameters(5).Value = UserOldNo
                        Else
                            SqlCmd.Parameters(5).Value = UserLoginID
                        End If
                    End If
                    SqlCmd.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(6).Value = FinancialID
                    SqlCmd.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(7).Value = ""
                    SqlCmd.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(8).Value = TxtSalesmanNo.Text
                    SqlCmd.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' The salesman date is stored only when a salesman is selected; value 0 stores
                    ' an empty string.
                    If CmbNameSalesman.SelectedValue = 0 Then
                        SqlCmd.Parameters(9).Value = ""
                    Else
                        SqlCmd.Parameters(9).Value = DTSalesman.Text
                    End If
                    SqlCmd.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(10).Value = DTInvoice.Text
                    SqlCmd.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' DateHi takes ConvertDateCalendarH of the invoice date when CalnderID is 0,
                    ' otherwise ConvertDateCalendarG, so it holds the invoice date in the other
                    ' calendar form.
                    If ModPointOfSales.CalnderID = 0 Then
                        SqlCmd.Parameters(11).Value = ConvertDateCalendarH(DTInvoice.Text)
                    Else
                        SqlCmd.Parameters(11).Value = ConvertDateCalendarG(DTInvoice.Text)
                    End If
                    SqlCmd.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' The three money totals pass through GetDisNo before binding, as does the tax
                    ' total in parameter 46.
                    SqlCmd.Parameters(12).Value = GetDisNo(TxtTotals.Text)
                    SqlCmd.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(13).Value = GetDisNo(TxtDiscountAmount.Text)
                    SqlCmd.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(14).Value = GetDisNo(TxtNet.Text)
                    SqlCmd.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(15).Value = Me.TxtNote.Text
                    SqlCmd.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(16).Value = False
                    SqlCmd.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' UpdatePrice is filled with the return-type index, which also decides the
                    ' original invoice reference above.
                    SqlCmd.Parameters(17).Value = CmbTypeReturn.SelectedIndex
                    SqlCmd.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' PayType is filled with the invoice-type index, the same index that chose the
                    ' payment means and cashier fund.
                    SqlCmd.Parameters(18).Value = CmbTypeInvoice.SelectedIndex
                    SqlCmd.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(19).Value = Val(TxtPurchaseOrderNo.Text)
                    SqlCmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' The form value is fixed at 10, matching the value used when a new number is
                    ' allocated.
                    SqlCmd.Parameters(20).Value = 10
                    SqlCmd.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(21).Value = CmbNameCustomers.Text
                    SqlCmd.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(22).Value = CmbPrice.SelectedIndex
                    SqlCmd.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(23).Value = 0
                    SqlCmd.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Val yields 0 when no original sales invoice number is entered.
                    SqlCmd.Parameters(24).Value = Val(Me.TxtInvoiceSalesNo.Text)
                    SqlCmd.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(25).Value = ""
                    SqlCmd.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(26).Value = Me.CmbNameSalesman.SelectedValue
                    SqlCmd.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(27).Value = False
                    SqlCmd.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(28).Value = 0
                    SqlCmd.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(29).Value = 0
                    SqlCmd.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(30).Value = 0
                    SqlCmd.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(31).Value = TxtTime.Text
                    SqlCmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(32).Value = Me.CmbCostCenter.SelectedValue
                    SqlCmd.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(33).Value = 0
                    SqlCmd.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(34).Value = Me.CmbCarName.SelectedValue
                    SqlCmd.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(35).Value = 0
                    SqlCmd.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(36).Value = 0
                    SqlCmd.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(37).Value = 0
                    SqlCmd.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(38).Value = 0
                    SqlCmd.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(39).Value = 0
                    SqlCmd.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(40).Value = 0
                    SqlCmd.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(41).Value = 0
                    SqlCmd.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' TypeReturn is filled with the CmbTypePay index.
                    SqlCmd.Parameters(42).Value = CmbTypePay.SelectedIndex
                    SqlCmd.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(43).Value = ""
                    SqlCmd.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(44).Value = ""
                    SqlCmd.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(45).Value = 0
                    SqlCmd.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(46).Value = GetDisNo(TxtTaxTotal.Text)
                    SqlCmd.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(47).Value = 0
                    SqlCmd.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(48).Value = Me.TxtTaxNo.Text
                    SqlCmd.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' Customer points are computed at save time by GetPointCustomer.
                    SqlCmd.Parameters(49).Value = GetPointCustomer()
                    SqlCmd.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(50).Value = 0
                    SqlCmd.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(51).Value = TxtWaybillNo.Text
                    SqlCmd.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                    ' The image column is always stored as NULL; the QR content goes to @InvQrCode
                    ' instead.
                    SqlCmd.Parameters(52).Value = DBNull.Value
                    SqlCmd.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(53).Value = DtSupply.Text
                    SqlCmd.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(54).Value = ""
                    SqlCmd.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(55).Value = ""
                    SqlCmd.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Currency is always stored as NULL.
                    SqlCmd.Parameters(56).Value = DBNull.Value
                    SqlCmd.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(57).Value = 0
                    SqlCmd.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(58).Value = CmbBranchCustomer.SelectedValue
                    SqlCmd.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(59).Value = TxtMobielNo.Text
                    SqlCmd.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(60).Value = TxtAddress.Text
                    SqlCmd.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(61).Value = TxtIdNo.Text
                    SqlCmd.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(62).Value = TxtCardNo.Text
                    SqlCmd.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(63).Value = ""
                    SqlCmd.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(64).Value = CmbCarrirGoods.SelectedValue
                    SqlCmd.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(65).Value = 0
                    SqlCmd.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(66).Value = 0
                    SqlCmd.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(67).Value = Me.TxtRefNo.Text
                    SqlCmd.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(68).Value = Me.TxtContractNo.Text
                    SqlCmd.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(69).Value = CmbTypeInvoiceVat.SelectedValue
                    SqlCmd.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(70).Value = CmbPolicy.SelectedValue
                    SqlCmd.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(71).Value = UUIDInvioce
                    SqlCmd.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(72).Value = Me.TxtContractDetail.Text
                    SqlCmd.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(73).Value = False
                    SqlCmd.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(74).Value = Me.CmbWhyRet.SelectedValue
                    SqlCmd.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(75).Value = Me.TxtEmailCus.Text
                    SqlCmd.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' When BranchProTax evaluates to 0 the category is forced to 3, regardless of
                    ' the combo. The same BranchProTax test picks tax code "O" for untaxed lines
                    ' below.
                    If Val(BranchProTax) = 0 Then
                        SqlCmd.Parameters(76).Value = 3
                    Else
                        SqlCmd.Parameters(76).Value = Me.CmbCategoryVat.SelectedIndex
                    End If
                    SqlCmd.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(77).Value = True
                    SqlCmd.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(78).Value = 0
                    SqlCmd.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                    ' Hash and XML columns are written empty in both modes; the signed output held
                    ' in ClsXml is not stored by this insert.
                    SqlCmd.Parameters(79).Value = ""
                    SqlCmd.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(80).Value = ""
                    SqlCmd.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
                    ' In clearance mode the QR text produced by signing is stored.
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        SqlCmd.Parameters(81).Value = ClsXml._qrCodeString
                    Else
                        ' Otherwise the QR text is built from the company name and VAT number, a
                        ' timestamp, and the net and tax totals. The timestamp is date, "T",
                        ' 24-hour time and "Z", read back from parameters 10 and 31. The totals
                        ' come from parameters 14 and 46, so those indexes must stay as they are.
                        SqlCmd.Parameters(81).Value = ClsTlv.ToBase64QrString(ClsCom.CompanyName, ClsCom.CompVatNo, Format(Convert.ToDateTime(SqlCmd.Parameters(10).Value), "yyyy-MM-dd") & "T" & Format(Convert.ToDateTime(SqlCmd.Parameters(31).Value), "HH:mm:ss") & "Z", SqlCmd.Parameters(14).Value, SqlCmd.Parameters(46).Value)
                    End If
                    SqlCmd.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(82).Value = False
                    SqlCmd.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(83).Value = ""
                    SqlCmd.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                    ' ClearanceStatus is False for a return that went through signing and True for
                    ' one that did not.
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        SqlCmd.Parameters(84).Value = False
                    Else
                        SqlCmd.Parameters(84).Value = True
                    End If

                    SqlCmd.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' A country or city ID of 0 (or empty text) is stored as NULL rather than 0.
                    If Val(TxtCountryID.Text) = 0 Then
                        SqlCmd.Parameters(85).Value = DBNull.Value
                    Else
                        SqlCmd.Parameters(85).Value = Val(TxtCountryID.Text)
                    End If
                    SqlCmd.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                    If Val(TxtCityID.Text) = 0 Then
                        SqlCmd.Parameters(86).Value = DBNull.Value
                    Else
                        SqlCmd.Parameters(86).Value = Val(TxtCityID.Text)
                    End If
                    SqlCmd.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(87).Value = Me.TxtDist.Text
                    SqlCmd.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(88).Value = Me.TxtBulidNo.Text
                    SqlCmd.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(89).Value = Me.TxtSubNo.Text
                    SqlCmd.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(90).Value = Me.TxtZip.Text
                    SqlCmd.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters(91).Value = Val(Me.TxtTypeIdnitityNo.Text)
                    ' Executes the header insert; X receives the affected-row count reported by
                    ' the procedure.
                    X = SqlCmd.ExecuteNonQuery
                    If X <= 0 Then
                        ' For a new return, a count of 0 or less jumps back to Start to take new
                        ' numbers and rebuild everything. For an edit, execution continues to the
                        ' lines whatever the count.
                        If IsUpdate = False Then GoTo Start
                    End If
                    ' The detail command reuses the same SqlCommand and transaction. Its 34
                    ' parameters are added once and only their values change per row.
                    SqlCmd.Parameters.Clear()
                    SqlCmd.CommandText = "Insert_AllInvoicesDetails"
                    SqlCmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
                    '----------
                    SqlCmd.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
                    '---------
                    SqlCmd.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCmd.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input

                    ' The grid's placeholder new row is skipped. Every real row sets all 34
                    ' values, so nothing carries over from the previous row.
                    For Each RowDetails As DataGridViewRow In DGVINVOICE.Rows
                        If Not RowDetails.IsNewRow Then
                            ' Each line is linked to the header through the code already in TxtID,
                            ' new or kept.
                            SqlCmd.Parameters(0).Value = TxtID.Text ' GetCode in text 
                            ' Apart from BatchNo, cells are read with .Value.ToString directly, so
                            ' a cell whose Value is Nothing throws and the Catch rolls back the
                            ' whole return.
                            SqlCmd.Parameters(1).Value = RowDetails.Cells("ItemID").Value.ToString
                            SqlCmd.Parameters(2).Value = RowDetails.Cells("UnitID").Value.ToString
                            ' INSERT WAREHOUSE AUTO
                            Dim ItemBatchNo As String = ""
                            ' A missing batch number becomes an empty string, used both for the
                            ' warehouse choice and for parameter 24.
                            If RowDetails.Cells("BatchNo").Value IsNot Nothing Then
                                ItemBatchNo = RowDetails.Cells("BatchNo").Value.ToString
                            End If
                            ' The stored warehouse is the result of ResolveReturnWarehouse, given
                            ' item, unit, batch and the grid's own warehouse, not the grid value
                            ' itself.
                            SqlCmd.Parameters(3).Value = ResolveReturnWarehouse(
                                RowDetails.Cells("ItemID").Value.ToString,
                                RowDetails.Cells("UnitID").Value.ToString,
                                ItemBatchNo,
                                RowDetails.Cells("WarehouseID").Value.ToString
                            )
                            ' Val turns empty or non-numeric quantities into 0 instead of failing.
                            SqlCmd.Parameters(4).Value = Val(RowDetails.Cells("Quantity").Value)
                            SqlCmd.Parameters(5).Value = Val(RowDetails.Cells("QuantityBouns").Value)
                            SqlCmd.Parameters(6).Value = Val(RowDetails.Cells("QuantityFull").Value)
                            SqlCmd.Parameters(7).Value = Val(RowDetails.Cells("Price").Value.ToString)
                            SqlCmd.Parameters(8).Value = Val(RowDetails.Cells("TotalDetails").Value.ToString)
                            SqlCmd.Parameters(9).Value = Val(RowDetails.Cells("DiscountDetails").Value.ToString)
                            SqlCmd.Parameters(10).Value = Val(RowDetails.Cells("NetDetails").Value.ToString)
                            SqlCmd.Parameters(11).Value = Val(RowDetails.Cells("CostPrice").Value.ToString)
                            SqlCmd.Parameters(12).Value = Val(RowDetails.Cells("OtherPrice").Value.ToString)
                            SqlCmd.Parameters(13).Value = RowDetails.Cells("OfferItem").Value.ToString
                            SqlCmd.Parameters(14).Value = RowDetails.Cells("ProductItem").Value.ToString
                            SqlCmd.Parameters(15).Value = RowDetails.Cells("SerialNo").Value.ToString
                            SqlCmd.Parameters(16).Value = RowDetails.Cells("NotesItem").Value.ToString
                            SqlCmd.Parameters(17).Value = Val(RowDetails.Cells("TaxDetails").Value.ToString)
                            SqlCmd.Parameters(18).Value = Val(RowDetails.Cells("TaxPerItem").Value.ToString)
                            SqlCmd.Parameters(19).Value = RowDetails.Cells("ItemSpID").Value.ToString
                            SqlCmd.Parameters(20).Value = RowDetails.Cells("UnitSpID").Value.ToString
                            ' Fields not taken from the grid (QuantitySpFull, ComisEmp and both
                            ' re-invoice IDs) are stored as 0, and SupplyItemDate as an empty
                            ' string.
                            SqlCmd.Parameters(21).Value = 0
                            SqlCmd.Parameters(22).Value = RowDetails.Cells("EmployeeID").Value.ToString

                            SqlCmd.Parameters(23).Value = 0
                            SqlCmd.Parameters(24).Value = ItemBatchNo
                            SqlCmd.Parameters(25).Value = Val(RowDetails.Cells("SNo").Value.ToString)
                            SqlCmd.Parameters(26).Value = Val(RowDetails.Cells("QuantityS").Value.ToString)
                            SqlCmd.Parameters(27).Value = Val(RowDetails.Cells("PriceS").Value.ToString)
                            SqlCmd.Parameters(28).Value = (RowDetails.Cells("St").Value.ToString)
                            SqlCmd.Parameters(29).Value = 0
                            SqlCmd.Parameters(30).Value = 0
                            'Set tax code for each row line  ------------------------------------------------------------------------------------
                            If Val(RowDetails.Cells("TaxPerItem").Value.ToString) > 0 Then
                                SqlCmd.Parameters(31).Value = "S"
                            Else
                                ' With no tax rate on the line, BranchProTax evaluating to 0 gives
                                ' "O" for every line, the same condition that forced category 3 in
                                ' the header.
                                If Val(BranchProTax) = 0 Then  'Cash 
                                    SqlCmd.Parameters(31).Value = "O"
                                Else
                                    ' Otherwise the header category decides. Index 0 gives "E", 1
                                    ' gives "O" and 3 gives "Z". For any other index a row code of
                                    ' "S" becomes "Z", and any other row code is kept, so an
                                    ' untaxed line at index 2 marked "E" stays "E".
                                    If CmbCategoryVat.SelectedIndex = 0 Then
                                        SqlCmd.Parameters(31).Value = "E"
                                    ElseIf CmbCategoryVat.SelectedIndex = 1 Then
                                        SqlCmd.Parameters(31).Value = "O"
                                    ElseIf CmbCategoryVat.SelectedIndex = 3 Then
                                        SqlCmd.Parameters(31).Value = "Z"
                                    ElseIf RowDetails.Cells("TaxCode").Value.ToString = "S" Then
                                        SqlCmd.Parameters(31).Value = "Z"
                                    Else
                                        SqlCmd.Parameters(31).Value = RowDetails.Cells("TaxCode").Value.ToString
                                    End If
                                End If
                            End If

                            SqlCmd.Parameters(32).Value = ""
                            ' Line numbers follow the grid position plus one, so the first row is
                            ' 1. Sorting the grid before saving changes the numbers stored.
                            SqlCmd.Parameters(33).Value = RowDetails.Index + 1
                            X = SqlCmd.ExecuteNonQuery
                        End If
                    Next
                    ' Commit happens before posting, sending, logging and printing. A failure in
                    ' those later steps cannot undo the saved return.
                    Tr.Commit()
                    ' X here is the count from the last line insert, or from the header when the
                    ' grid has only its new row.
                    If X > 0 Then
                        'Validation Post Document 
                        If GetPostDoc("10") = True Then
                            ClsPoAcc.ValdationPostDoc(10, TxtID.Text, GetDisNo(TxtNet.Text), BranchID)
                        Else
                            If GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 10).ToString <> "" Then
                                ClsPoAcc.ValdationPostDoc(10, TxtID.Text, GetDisNo(TxtNet.Text), BranchID)
                            End If
                        End If
                        BtnNew.Focus()
                        BTNENABLEDTRUE()
                        ' Automatic sending applies only to new returns in clearance mode, on the
                        ' device whose registered name equals this machine's name in upper case,
                        ' with an internet connection and no send already flagged.
                        If ZacatApprovedInvoice = "True" And IsUpdate = False Then
                            If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                                If ClsZCsr.DeviceName = My.Computer.Name.ToUpper Then
                                    If ConnectToInternet() = True Then
                                        If ClsZactSend.StatusFinised = False Then
                                            Dim IsOK As Boolean = False
                                            ' ZacatApprovedTypeInvoice 0 sends every type, 1 only
                                            ' type "010000" and 2 only type "020000"; any other
                                            ' setting sends nothing.
                                            If ZacatApprovedTypeInvoice = 0 Then
                                                IsOK = True
                                            ElseIf ZacatApprovedTypeInvoice = 1 Then
                                                If CmbTypeInvoiceVat.SelectedValue = "010000" Then
                                                    IsOK = True
                                                End If
                                            ElseIf ZacatApprovedTypeInvoice = 2 Then
                                                If CmbTypeInvoiceVat.SelectedValue = "020000" Then
                                                    IsOK = True
                                                End If
                                            End If
                                            If IsOK = True Then
                                                ClsZactSend.TypeInv = CmbTypeInvoiceVat.SelectedValue
                                                ClsZactSend.TypeDoc = 10
                                                ClsZactSend.TypeBranID = BranchID
                                                ' StatusFinised is set before SendData, so the check
                                                ' above skips further sends while this flag stays
                                                ' True.
                                                ClsZactSend.StatusFinised = True
                                                ClsZactSend.SendData()
                                            End If
                                        End If

                                    End If
                                End If
                            End If
                        End If
                        ' A new return is logged, the number list is refilled and the form moves
                        ' to the last record. An edit is logged with the amount, record and date
                        ' captured before editing next to the new values, and the list is pointed
                        ' at this number.
                        If IsUpdate = False Then
                            SaveAllTransfer("إضافة فاتوره مردود المبيعات", 17, 0, TxtInvoiceNo.Text, BranchID)
                            FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "10", LisNo, TxtInvoiceNo.Text, PermissionString)
                            BTNLASTRECORD()
                            Beep()
                        Else
                            SaveAllTransferDoc("تعديل فاتوره مردود المبيعات", 17, 1, TxtInvoiceNo.Text, BranchID, GetDisNo(AmountBefer), GetDisNo(TxtNet.Text), RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                            LisNo.Text = TxtInvoiceNo.Text
                            ListNoShow()
                        End If
                        ' Mobile and e-mail notifications run for both new and edited returns once
                        ' the commit has succeeded.
                        SendMobile("19")
                        SendEmails("19")
                        ' Printing happens only when the PrintInvoice setting is the text "True".
                        If PrintInvoice = "True" Then
                            BTNPRINTED()
                        End If

                        BtnNew.Focus()
                    End If
                Catch ex As Exception
                    ' After a successful Commit the transaction's Connection is Nothing, so errors
                    ' raised by the post-commit steps skip the rollback and only show the message.
                    ' Errors before the commit roll back the delete, header and lines together.
                    If Tr.Connection IsNot Nothing Then Tr.Rollback()
                    MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using
    End Sub

End Class
