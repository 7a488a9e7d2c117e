' Saves a cashier sales invoice: it gathers payment details when needed, builds the e-invoice
' data, and writes the invoice header, its item lines and its payment record inside one SQL
' transaction. SaveRecord first runs the payment dialog for cash invoices. It then fills the
' shared ClsXml object with supplier, customer and invoice fields and, when clearance is enabled,
' signs the invoice before any database work. The three stored procedures run in a fixed order on
' one connection, and the transaction is committed only after the payment row is written. After
' the commit, the method logs the save, posts accounts, handles transfer orders, may send the
' invoice, prints, and resets the form through other members of this class.
Imports System.Data.SqlClient
Imports Classes.ClsMain
Imports Classes.ClsMainSystem
Imports Classes.ClsFaceListening
Imports System.Drawing.Printing
Imports EInvoiceZatca
Imports Classes.CLsResApi
Imports Reports.FrmDataSet
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ECRLIB
Imports ECRLIB.ECRFCT
Imports System.Data.OleDb
Imports Classes
Imports Classes.Cls
Imports System.IO.Ports

Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the invoice shown on the form. It returns early, with nothing written, if the payment
    ''' dialog is cancelled or invoice signing fails; otherwise it inserts the header, lines and
    ''' payment record atomically and then runs the follow-up steps.
    ''' </summary>
    Public Sub SaveRecord()

        ' One UUID is created per call and reused on every pass of the retry loop below, so the
        ' signed XML (GuidUUID) and the @UUID column always carry the same value.
        Dim UidID As Guid = CreateUUID()
        Dim Rows As Integer
        ' The customer display is updated with "T" and the net amount before any dialog or
        ' database work, so it changes even if the save is later cancelled.
        DisplayLEDCustomerWelcome("T", GetDisNo(TxtNet.Text))
        ' Only SelectedIndex 0 of CmbTypeInvoice, which later selects payment-means code 10, the
        ' cashier fund and the payment-form price flag, can open the payment dialog. Other invoice
        ' types skip straight to saving.
        If CmbTypeInvoice.SelectedIndex = 0 Then
            ' The payment dialog opens when ShowPa is the string "True" or when the form is in
            ' transfer mode, even if ShowPa is "False".
            If ShowPa = "True" Or IsTransferMode() Then
                ' ''''''''''''''''''''''فتح فورم طرق الدفع''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                BookNo = ""
                ' The dialog is modal and is pre-filled from this form's net amount, fund and
                ' customer fields. No invoice number exists yet, so InvoiceNoP is empty and
                ' BookIDP is "0".
                With New FrmPaymentInvoice
                    .NetInvP = GetDisNo(TxtNet.Text)
                    .AccFIDP = CmbFund.SelectedValue
                    .InvoiceNoP = ""
                    .BookIDP = "0"
                    ' In transfer mode the payment type is preset from GetTransferPaymentType
                    ' before the dialog is shown.
                    If IsTransferMode() Then .PresetPaymentType = GetTransferPaymentType()
                    .TxtMobileNo.Text = TxtMobielNo.Text
                    .TxtCustomerName.Text = CmbNameCustomers.Text
                    .TxtCardNo.Text = TxtCardNo.Text
                    .TxtAddressCus.Text = TxtAddress.Text
                    .TxtTaxNo.Text = TxtTaxNo.Text
                    .ShowDialog()
                    ' Undo = "1" after the dialog closes means the save was abandoned. The flag is
                    ' cleared so the next save starts fresh, focus returns to item entry, and
                    ' nothing is written.
                    If Undo = "1" Then
                        CmbItemNo.Focus()
                        Undo = ""
                        Exit Sub
                    End If
                End With
            End If
        End If

        ' The loop runs more than once only when the header insert reports zero affected rows (see
        ' Continue While below). Each pass then fetches new invoice numbers and opens a new
        ' connection and transaction.
        While (True)


            ' TxtID holds the internal InvoiceCode that links header, detail and payment rows.
            ' TxtInvoiceNo holds the visible invoice number, scoped by document value 9, branch
            ' and financial period. Both are read again on each pass, so a retry uses fresh
            ' values.
            TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 9, "BranchID", BranchID, "FinancialID", FinancialID)

            ' The supplier block of the e-invoice always comes from the company settings in
            ' ClsCom, with the identity type fixed to "CRN".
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
            ' A non-zero customer selection means a registered customer, whose identity, tax and
            ' address fields come from ClsCust. Otherwise the values typed into this form are
            ' used. The country is "SA" in both branches.
            If CmbNameCustomers.SelectedValue <> 0 Then
                ClsXml.CusIdentityId = ClsCust.CustomerIdnNo
                ClsXml.CusIdentityType = ClsCust.CustomerTypeCodeNo
                ClsXml.CusVAT = ClsCust.CustomerTaxNo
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
                ' The identity-type code is looked up from the numeric value in TxtTypeIdnitityNo.
                ' A text of "abc" gives Val 0, which is used as the lookup key.
                Dim IdTypeCode As String = GetEnter4("InvoiceIndentifyType", "IndTypeCode", "ID", Val(TxtTypeIdnitityNo.Text))
                ' GetEnter4 returns "---" when the lookup finds nothing. That case is sent as
                ' "OTH" instead of the placeholder.
                If IdTypeCode = "---" Then
                    ClsXml.CusIdentityType = "OTH"
                Else
                    ClsXml.CusIdentityType = IdTypeCode
                End If


                ClsXml.CusVAT = TxtTaxNo.Text
                ClsXml.CusRegistrationName = CmbNameCustomers.Text
                ClsXml.CusStreetName = TxtAddress.Text
                ClsXml.CusBuildingNumber = TxtBulidNo.Text
                ClsXml.CusPlotIdentification = TxtSubNo.Text
                ClsXml.CusCitySubdivisionName = TxtDist.Text
                ' For a walk-in customer the city name comes from the Cities table by TxtCityID
                ' rather than from a text box.
                ClsXml.CusCityName = GetEnter4("Cities", "CityNameArb", "CityID", TxtCityID.Text)
                ClsXml.CusPostalZone = TxtZip.Text
                ClsXml.CusCountry = "SA"
            End If


            ' The e-invoice ID joins the branch code and the invoice number with a hyphen; branch
            ' code "B1" and invoice number 25 give "B1-25".
            ClsXml.InvoiceID = LblBrCode.Text & "-" & TxtInvoiceNo.Text
            ' The date and time text boxes are parsed and reformatted: the date as yyyy-MM-dd
            ' (also used as the delivery date) and the time as HH:mm:ss with a literal Z.
            ' Unparsable text makes Convert.ToDateTime throw here, outside the Try block below.
            ClsXml.InDate = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
            ClsXml.InTime = Format(Convert.ToDateTime(TxtTime.Text), "HH:mm:ssZ")
            ClsXml.InDateDelivery = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
            ClsXml.GuidUUID = UidID
            ' The invoice type code is fixed at "388" and the reason ID at "0" for every sale
            ' saved by this method.
            ClsXml.InvoiceTypeCode = "388"
            ' CategoryID always takes the raw combo index. The @CategoryVatID column below instead
            ' substitutes 3 when BranchProTax is 0, so the two values can differ.
            ClsXml.CategoryID = CmbCategoryVat.SelectedIndex
            ClsXml.ReasonTypasID = "0"
            ' The payment-means code follows the invoice type: 10 for CmbTypeInvoice index 0 and
            ' 30 for every other index.
            If CmbTypeInvoice.SelectedIndex = 0 Then
                ClsXml.PaymentMeanID = 10
            Else
                ClsXml.PaymentMeanID = 30
            End If
            ' The signing path runs only when the year setting ClearnanceZacat is the string
            ' "True" and a production onboarding token exists. The same condition is tested again
            ' for the QR parameter, the clearance flag and the post-save send, so all four must
            ' change together.
            If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                ' PrInvoiceHash is filled from GetHashInvoice for this branch, document type "9",
                ' the new invoice number and the VAT invoice type. It is set before
                ' ReportInvoiceTax runs.
                ClsXml.PrInvoiceHash = GetHashInvoice(BranchID, "9", TxtInvoiceNo.Text, CmbTypeInvoiceVat.SelectedValue)
                ClsXml.BiSecurityToken = ClsZCsr.ProdOnboardToken
                ClsXml.BiSecuritySecret = ClsZCsr.ProdOnboardSecret
                ClsXml.PrivateKey = ClsZCsr.PrivateKey
                ' The grid lines are passed together with the VAT type followed by an extra "0",
                ' so a selected value of "010000" is passed as "0100000".
                ClsXml.ReportInvoiceTax(DGVINVOICE, CmbTypeInvoiceVat.SelectedValue & "0", BranchID, "9")
                ' An empty _currentHash after ReportInvoiceTax means signing failed. The error
                ' text from _ErrorSigned is shown and the method leaves before opening a
                ' connection, so the invoice numbers just read are not used.
                If ClsXml._currentHash = "" Then
                    MessageBox.Show(GetMsg("NotSaveInvoiceErrorXml") & vbNewLine & ClsXml._ErrorSigned, GetMsg("HeaderRepN"))
                    Exit Sub
                End If
            Else
                ' Without clearance, the hash, QR and signed-XML fields on the shared ClsXml
                ' object are blanked, so nothing from an earlier signed invoice is carried into
                ' this one.
                ClsXml._currentHash = ""
                ClsXml._qrCodeString = ""
                ClsXml._SignedInvoice64 = ""
            End If

            ' The connection, transaction and command span all three inserts, so the header, every
            ' line and the payment record commit or roll back as one unit.
            Using conx As New SqlConnection(SqlConstring)
                conx.Open()
                Dim tran As SqlTransaction = conx.BeginTransaction()
                ' Committed tells the Catch block whether rollback is still allowed. Once Commit
                ' has run, an exception in the follow-up steps must not try to roll back.
                Dim Committed As Boolean = False
                Using command As New SqlCommand()

                    command.Connection = conx
                    command.Transaction = tran
                    command.CommandType = CommandType.StoredProcedure
                    Try


                        ' Parameters are added and then set by position, not by name. Each index
                        ' below must match the order of the Add calls, so inserting a new
                        ' parameter in the middle shifts every later index, including the ones
                        ' read back later by index (10, 14, 19, 20, 31, 46).
                        command.Parameters.Clear()
                        command.CommandText = "Insert_AllInvoices"
                        command.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(0).Value = TxtID.Text
                        command.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(1).Value = TxtInvoiceNo.Text
                        command.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' Only a cash invoice (index 0) records the selected fund as the cashier;
                        ' any other type stores 0.
                        If CmbTypeInvoice.SelectedIndex = 0 Then
                            command.Parameters(2).Value = CmbFund.SelectedValue
                        Else
                            command.Parameters(2).Value = 0
                        End If
                        command.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(3).Value = BranchID
                        command.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' The customer ID is 0 when the name box is empty or nothing is selected,
                        ' so a typed walk-in name is saved with ID 0 and kept in @CustomerName.
                        If CmbNameCustomers.Text = "" Or CmbNameCustomers.SelectedValue Is Nothing Then
                            command.Parameters(4).Value = 0
                        Else
                            command.Parameters(4).Value = CmbNameCustomers.SelectedValue
                        End If

                        command.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(5).Value = UserLoginID
                        command.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(6).Value = FinancialID
                        command.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                        ' A cash invoice is due on the invoice date. For other types the
                        ' customer's credit period in days is added to it; for example,
                        ' TsPeriodCustomer "30" gives a date 30 days after the invoice date,
                        ' formatted yyyy/MM/dd.
                        If CmbTypeInvoice.SelectedIndex = 0 Then
                            command.Parameters(7).Value = DTInvoice.Text
                        Else
                            Try
                                command.Parameters(7).Value = Format(DateAdd("d", CInt(TsPeriodCustomer.Text), DTInvoice.Text), "yyyy/MM/dd")
                            Catch ex As Exception
                                command.Parameters(7).Value = DTInvoice.Text
                            End Try
                        End If

                        command.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(8).Value = 0
                        command.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(9).Value = ""
                        command.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(10).Value = DTInvoice.Text
                        command.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        ' CalnderID 0 stores the result of ConvertDateCalendarH in @DateHi; any
                        ' other value stores the result of ConvertDateCalendarG. @DateGr always
                        ' keeps the raw date text.
                        If CalnderID = 0 Then
                            command.Parameters(11).Value = ConvertDateCalendarH(DTInvoice.Text)
                        Else
                            command.Parameters(11).Value = ConvertDateCalendarG(DTInvoice.Text)
                        End If

                        ' The money fields go through GetDisNo, which reads the formatted display
                        ' text of the totals boxes.
                        command.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                        command.Parameters(12).Value = GetDisNo(TxtTotals.Text)
                        command.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                        command.Parameters(13).Value = GetDisNo(TxtDiscountAmount.Text)
                        command.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                        command.Parameters(14).Value = GetDisNo(TxtNet.Text)
                        command.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                        ' In transfer mode the note is replaced by a fixed Arabic label followed
                        ' by TransferOrderID, and whatever is typed in TxtNotes is not saved.
                        If IsTransferMode() Then
                            command.Parameters(15).Value = " رقم الطلب : " & TransferOrderID
                        Else
                            command.Parameters(15).Value = TxtNotes.Text
                        End If

                        command.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                        command.Parameters(16).Value = False
                        command.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' @UpdatePrice is 3 only for a cash invoice with ShowPa "True". A cash
                        ' invoice that opened the dialog only because of transfer mode still
                        ' stores 0.
                        If CmbTypeInvoice.SelectedIndex = 0 Then
                            If ShowPa = "True" Then
                                command.Parameters(17).Value = 3
                            Else
                                command.Parameters(17).Value = 0
                            End If
                        Else
                            command.Parameters(17).Value = 0
                        End If
                        command.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' @PayType stores the invoice-type combo index itself, so it matches the
                        ' index tested throughout this method.
                        command.Parameters(18).Value = CmbTypeInvoice.SelectedIndex
                        command.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(19).Value = 0
                        command.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' FrmValue 9 identifies the document type. It is the same value used to
                        ' number the invoice, to look up the hash and to decide posting and
                        ' sending.
                        command.Parameters(20).Value = 9
                        command.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                        command.Parameters(21).Value = CmbNameCustomers.Text
                        command.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(22).Value = CmbPrice.SelectedIndex
                        command.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(23).Value = 0
                        command.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(24).Value = 0
                        command.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(25).Value = ""
                        command.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(26).Value = CmbNameSalesman.SelectedValue
                        command.Parameters.Add("@Bookmark", SqlDbType.Bit).Direction = ParameterDirection.Input
                        ' The Bit parameter receives the string "False", which the parameter
                        ' converts when the command runs.
                        command.Parameters(27).Value = "False"
                        command.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                        command.Parameters(28).Value = 0
                        command.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                        command.Parameters(29).Value = 0
                        command.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(30).Value = 0
                        command.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(31).Value = TxtTime.Text
                        command.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(32).Value = Val(CostCenterPosID)
                        command.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(33).Value = 0
                        command.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' An empty car number is stored as 0; any other text goes to an Int
                        ' parameter, so non-numeric text fails at execution and rolls back the
                        ' whole save.
                        If txtCarNo.Text = "" Then
                            command.Parameters(34).Value = 0
                        Else
                            command.Parameters(34).Value = txtCarNo.Text
                        End If
                        command.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(35).Value = 0
                        command.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(36).Value = 0
                        command.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' In transfer mode the numeric order ID is stored in the delivery column;
                        ' otherwise it is 0.
                        If IsTransferMode() Then
                            command.Parameters(37).Value = Val(TransferOrderID)
                        Else
                            command.Parameters(37).Value = 0
                        End If
                        command.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(38).Value = 0
                        command.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(39).Value = 0
                        command.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(40).Value = 0
                        command.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(41).Value = 0
                        command.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(42).Value = 0
                        command.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(43).Value = ""
                        command.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(44).Value = ""
                        command.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(45).Value = 0
                        command.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                        command.Parameters(46).Value = GetDisNo(TxtTaxTotal.Text)
                        command.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                        command.Parameters(47).Value = 0

                        command.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(48).Value = TxtTaxNo.Text
                        command.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                        ' The customer points value comes from GetPointCustomer with the argument
                        ' "Di".
                        command.Parameters(49).Value = GetPointCustomer("Di")
                        command.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(50).Value = 0
                        command.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(51).Value = TxtWaybillNo.Text
                        command.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                        command.Parameters(52).Value = DBNull.Value
                        command.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        ' SupplyInDate copies the value already placed in parameter 10 (@DateGr),
                        ' so parameter 10 must be filled before this line.
                        command.Parameters(53).Value = command.Parameters(10).Value
                        command.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(54).Value = ""
                        command.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(55).Value = ""
                        command.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(56).Value = DBNull.Value
                        command.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                        command.Parameters(57).Value = 0
                        command.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(58).Value = 0
                        command.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(59).Value = TxtMobielNo.Text
                        command.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                        command.Parameters(60).Value = TxtAddress.Text
                        command.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(61).Value = TxtIdNo.Text
                        command.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(62).Value = TxtCardNo.Text
                        command.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(63).Value = TxtCopenDiscount.Text
                        command.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(64).Value = 0
                        command.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(65).Value = 0
                        command.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(66).Value = 0
                        command.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(67).Value = ""
                        command.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(68).Value = ""
                        command.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(69).Value = CmbTypeInvoiceVat.SelectedValue
                        command.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(70).Value = 0
                        command.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                        command.Parameters(71).Value = UidID
                        command.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                        command.Parameters(72).Value = ""
                        command.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                        command.Parameters(73).Value = False
                        command.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(74).Value = 0
                        command.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(75).Value = TxtEmailCus.Text
                        command.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' A branch whose BranchProTax parses to 0 always stores VAT category 3,
                        ' whatever the combo shows.
                        If Val(BranchProTax) = 0 Then
                            command.Parameters(76).Value = 3
                        Else
                            command.Parameters(76).Value = CmbCategoryVat.SelectedIndex
                        End If
                        command.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
                        command.Parameters(77).Value = True
                        command.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(78).Value = 0
                        command.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                        command.Parameters(79).Value = ""
                        command.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                        command.Parameters(80).Value = ""
                        command.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
                        ' With clearance, the QR string produced by signing is stored. Otherwise a
                        ' TLV QR is built from the company name, VAT number, a date-and-time stamp
                        ' taken from parameters 10 and 31, the net (parameter 14) and the tax
                        ' total (parameter 46). All of these must already be set above.
                        If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                            command.Parameters(81).Value = ClsXml._qrCodeString
                        Else
                            ' The timestamp has the form yyyy-MM-ddTHH:mm:ssZ; for example, the
                            ' invoice date and a time of 14:05:09 give the date, then T14:05:09Z.
                            command.Parameters(81).Value = ClsTlv.ToBase64QrString(ClsCom.CompanyName, ClsCom.CompVatNo, Format(Convert.ToDateTime(command.Parameters(10).Value), "yyyy-MM-dd") & "T" & Format(Convert.ToDateTime(command.Parameters(31).Value), "HH:mm:ss") & "Z", command.Parameters(14).Value, command.Parameters(46).Value)
                        End If


                        command.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                        command.Parameters(82).Value = False
                        command.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                        command.Parameters(83).Value = ""
                        command.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                        ' ClearanceStatus is False on the clearance path and True when no
                        ' clearance is configured, following the same test as the QR choice.
                        If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                            command.Parameters(84).Value = False
                        Else
                            command.Parameters(84).Value = True
                        End If
                        command.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' A country or city ID whose text parses to 0 (including empty text) is
                        ' stored as NULL rather than 0.
                        If Val(TxtCountryID.Text) = 0 Then
                            command.Parameters(85).Value = DBNull.Value
                        Else
                            command.Parameters(85).Value = Val(TxtCountryID.Text)
                        End If
                        command.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                        If Val(TxtCityID.Text) = 0 Then
                            command.Parameters(86).Value = DBNull.Value
                        Else
                            command.Parameters(86).Value = Val(TxtCityID.Text)
                        End If
                        command.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                        command.Parameters(87).Value = TxtDist.Text
                        command.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(88).Value = TxtBulidNo.Text
                        command.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(89).Value = TxtSubNo.Text
                        command.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        command.Parameters(90).Value = TxtZip.Text
                        command.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(91).Value = Val(TxtTypeIdnitityNo.Text)

                        ' Rows is the count reported for the header procedure. Anything above zero
                        ' moves on to the lines; zero leaves through Continue While.
                        Rows = command.ExecuteNonQuery()

                        If Rows > 0 Then
                            command.Parameters.Clear()
                            ' The detail procedure's parameters are defined once and then refilled
                            ' for each grid row, so their positions are fixed for the loop below.
                            command.CommandText = "Insert_AllInvoicesDetails"
                            command.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
                            command.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
                            command.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                            command.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input

                            ' Each committed grid row becomes one detail row tied to the header
                            ' through TxtID. The grid's placeholder new row is skipped.
                            For Each row As DataGridViewRow In DGVINVOICE.Rows
                                If Not row.IsNewRow Then
                                    command.Parameters(0).Value = TxtID.Text
                                    ' Every cell is read with .Value.ToString(). A cell holding
                                    ' Nothing throws here, which goes to the Catch and rolls back
                                    ' the header as well.
                                    command.Parameters(1).Value = row.Cells("ItemID").Value.ToString()
                                    command.Parameters(2).Value = row.Cells("UnitID").Value.ToString()
                                    command.Parameters(3).Value = row.Cells("WarehouseID").Value.ToString()


                                    ' Numeric cells go through Val, which reads leading digits and
                                    ' gives 0 for empty text, so "12abc" is stored as 12.
                                    command.Parameters(4).Value = Val(row.Cells("Quantity").Value.ToString())
                                    command.Parameters(5).Value = Val(row.Cells("QuantityBouns").Value.ToString())
                                    command.Parameters(6).Value = Val(row.Cells("QuantityFull").Value.ToString())
                                    command.Parameters(7).Value = Val(row.Cells("Price").Value.ToString())
                                    command.Parameters(8).Value = Val(row.Cells("TotalDetails").Value.ToString())
                                    command.Parameters(9).Value = Val(row.Cells("DiscountDetails").Value.ToString())
                                    command.Parameters(10).Value = Val(row.Cells("NetDetails").Value.ToString())
                                    command.Parameters(11).Value = Val(row.Cells("CostPrice").Value.ToString())
                                    command.Parameters(12).Value = Val(row.Cells("OtherPrice").Value.ToString())
                                    command.Parameters(13).Value = row.Cells("OfferItem").Value.ToString()
                                    command.Parameters(14).Value = row.Cells("ProductItem").Value.ToString()
                                    command.Parameters(15).Value = row.Cells("SerialNo").Value.ToString()
                                    command.Parameters(16).Value = row.Cells("NotesItem").Value.ToString()
                                    command.Parameters(17).Value = Val(row.Cells("TaxDetails").Value.ToString())
                                    command.Parameters(18).Value = Val(row.Cells("TaxPerItem").Value.ToString())
                                    command.Parameters(19).Value = row.Cells("ItemSpID").Value.ToString()
                                    command.Parameters(20).Value = row.Cells("UnitSpID").Value.ToString()
                                    command.Parameters(21).Value = 0
                                    command.Parameters(22).Value = row.Cells("EmployeeID").Value.ToString()
                                    command.Parameters(23).Value = 0
                                    command.Parameters(24).Value = row.Cells("BatchNo").Value.ToString()
                                    ' Rows whose St value is 2 store SpecialNo 0; any other row
                                    ' stores its SNo value.
                                    If Val(row.Cells("St").Value.ToString()) = 2 Then
                                        command.Parameters(25).Value = 0
                                    Else
                                        command.Parameters(25).Value = Val(row.Cells("SNo").Value.ToString())
                                    End If

                                    command.Parameters(26).Value = Val(row.Cells("QuantityS").Value.ToString())
                                    command.Parameters(27).Value = Val(row.Cells("PriceS").Value.ToString())
                                    command.Parameters(28).Value = row.Cells("SGroNo").Value.ToString()
                                    command.Parameters(29).Value = 0
                                    command.Parameters(30).Value = 0
                                    ' The tax code is chosen in order. A positive item tax percent
                                    ' gives "S". Otherwise a branch with BranchProTax 0 gives "O".
                                    ' Otherwise the VAT-category index decides: 0 gives "E", 1
                                    ' gives "O", 3 gives "Z".
                                    If Val(row.Cells("TaxPerItem").Value.ToString()) > 0 Then
                                        command.Parameters(31).Value = "S"

                                    Else
                                        If Val(BranchProTax) = 0 Then
                                            command.Parameters(31).Value = "O"
                                        Else
                                            If CmbCategoryVat.SelectedIndex = 0 Then
                                                command.Parameters(31).Value = "E"
                                            ElseIf CmbCategoryVat.SelectedIndex = 1 Then
                                                command.Parameters(31).Value = "O"
                                            ElseIf CmbCategoryVat.SelectedIndex = 3 Then
                                                command.Parameters(31).Value = "Z"
                                            Else

                                                If row.Cells("TaxCode").Value.ToString() = "S" Then
                                                    command.Parameters(31).Value = "Z"
                                                Else

                                                    command.Parameters(31).Value = row.Cells("TaxCode").Value.ToString()
                                                End If
                                            End If
                                        End If
                                    End If
                                    command.Parameters(32).Value = ""
                                    ' InvoiceItemID is the 1-based grid position, so the first
                                    ' line is 1. Deleting or reordering grid rows before saving
                                    ' changes these numbers.
                                    command.Parameters(33).Value = row.Index + 1

                                    Rows = command.ExecuteNonQuery()
                                End If
                            Next
                            command.Parameters.Clear()
                            ' The payment record is written in the same transaction, after all
                            ' lines, from the shared ObIn array.
                            command.CommandText = "Insert_AllInvoicesPayment"
                            command.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@NameSales", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                            command.Parameters.Add("@MobileSales", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@AccCashID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@AccCheckID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@PaymentInv", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@RemainInv", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@AmountCash", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@AmountVBank", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@AddressSales", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                            command.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                            command.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@PaymentAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@RemainAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@ChangeAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@AccChangeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            command.Parameters.Add("@PointAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@ComissCard", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@AmountCashNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                            command.Parameters.Add("@AmountVBankNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                            command.Parameters.Add("@ChangeAmountNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                            command.Parameters.Add("@AmountPointNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                            command.Parameters.Add("@RetunChangeID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@RoundAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@BankCardTypeID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@BookingAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                            command.Parameters.Add("@BookNoID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@NetInvFc", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                            command.Parameters.Add("@ComissPerTax", SqlDbType.Float).Direction = ParameterDirection.Input
                            command.Parameters.Add("@ComissTax", SqlDbType.Money).Direction = ParameterDirection.Input

                            ' ObIn is reset to zeros for index 1 invoices and when ShowPa is
                            ' "False" outside transfer mode. Those are the cases where the dialog
                            ' above was not opened, so values left in ObIn from earlier activity
                            ' are not saved.
                            If CmbTypeInvoice.SelectedIndex = 1 Or (ShowPa = "False" And Not IsTransferMode()) Then
                                For i2 As Integer = 0 To 22
                                    ObIn(i2) = 0
                                Next
                            End If

                            command.Parameters(0).Value = BranchID
                            command.Parameters(1).Value = FinancialID
                            command.Parameters(2).Value = TxtID.Text
                            command.Parameters(3).Value = TxtInvoiceNo.Text

                            command.Parameters(4).Value = ""
                            command.Parameters(5).Value = ""
                            command.Parameters(6).Value = ""

                            ' The cash account ObIn(2) is stored only when the cash amount ObIn(0)
                            ' is non-zero, and the bank account ObIn(3) only when the bank amount
                            ' ObIn(1) is positive; otherwise each is 0.
                            If ObIn(0) <> 0 Then
                                command.Parameters(7).Value = ObIn(2)
                            Else
                                command.Parameters(7).Value = 0
                            End If
                            If ObIn(1) > 0 Then
                                command.Parameters(8).Value = ObIn(3)
                            Else
                                command.Parameters(8).Value = 0
                            End If
                            command.Parameters(9).Value = Val(ObIn(4))
                            command.Parameters(10).Value = Val(ObIn(5))
                            ' A cash invoice takes its cash amount from ObIn(0). Any other type
                            ' records the whole net as the cash amount, so a credit invoice with
                            ' net 115 stores 115 here and in @RemainAmount.
                            If CmbTypeInvoice.SelectedIndex = 0 Then
                                command.Parameters(11).Value = Val(ObIn(0))
                            Else

                                command.Parameters(11).Value = GetDisNo(TxtNet.Text)
                            End If

                            command.Parameters(12).Value = Val(ObIn(1))
                            ' The payment record's FrmValue is 1, unlike the header's 9.
                            command.Parameters(13).Value = 1

                            command.Parameters(14).Value = ""
                            command.Parameters(15).Value = ""
                            command.Parameters(16).Value = ""
                            command.Parameters(17).Value = ""
                            command.Parameters(18).Value = ""

                            command.Parameters(19).Value = Val(ObIn(8))

                            ' RemainAmount follows the same split: ObIn(9) for cash and the full
                            ' net for other types.
                            If CmbTypeInvoice.SelectedIndex = 0 Then
                                command.Parameters(20).Value = Val(ObIn(9))
                            Else

                                command.Parameters(20).Value = GetDisNo(TxtNet.Text)
                            End If

                            command.Parameters(21).Value = Val(ObIn(6))
                            command.Parameters(22).Value = Val(ObIn(7))

                            ' From here the payment parameters are filled from non-consecutive
                            ' ObIn slots; slots 11 and 10, for example, are swapped between point
                            ' amount and card commission. Each position must stay paired with the
                            ' slot it reads.
                            command.Parameters(23).Value = Val(ObIn(11))
                            command.Parameters(24).Value = Val(ObIn(10))
                            command.Parameters(25).Value = ObIn(12)
                            command.Parameters(26).Value = ObIn(13)

                            command.Parameters(27).Value = ObIn(14)
                            command.Parameters(28).Value = ObIn(15)

                            command.Parameters(29).Value = ObIn(16)
                            command.Parameters(30).Value = ObIn(17)
                            command.Parameters(31).Value = ObIn(18)
                            command.Parameters(32).Value = Val(ObIn(19))
                            command.Parameters(33).Value = Val(ObIn(20))

                            command.Parameters(34).Value = 0
                            command.Parameters(35).Value = 0
                            command.Parameters(36).Value = DBNull.Value
                            command.Parameters(37).Value = Val(ObIn(21))
                            command.Parameters(38).Value = Val(ObIn(22))
                            ' After the payment insert the transaction is committed at once.
                            ' Everything after this point runs outside the transaction and cannot
                            ' undo the saved invoice.
                            Rows = command.ExecuteNonQuery()
                            tran.Commit()
                            Committed = True
                            ' The follow-up steps run only when the payment procedure reported
                            ' affected rows. Otherwise the invoice stays committed but nothing
                            ' else runs.
                            If Rows > 0 Then
                                SaveAllTransfer("إضافة فاتورة مبيعات", 16, 0, TxtInvoiceNo.Text, BranchID)
                                ' SaveShowInvoiceOldData receives the payment and remain amounts
                                ' read back from parameters 19 and 20 of the payment command, so
                                ' it sees the values just saved.
                                SaveShowInvoiceOldData(TxtInvoiceNo.Text, TxtNet.Text, command.Parameters(19).Value, command.Parameters(20).Value, TxtQtyTotal.Text)
                                ' Account posting runs only when GetPostDoc("9") is True, using
                                ' the internal code and the net amount.
                                If GetPostDoc("9") = True Then ClsPoAcc.ValdationPostDoc("9", TxtID.Text, GetDisNo(TxtNet.Text), BranchID)
                                If IsTransferMode() Then
                                    ' The transfer order is marked done with the same command
                                    ' object after its transaction has been committed.
                                    UpdateElectronicOrderDone(command)
                                End If
                                ' Automatic sending requires all of the following: the approval
                                ' setting "True", clearance with a token, this machine's
                                ' uppercased name matching DeviceName, an internet connection, and
                                ' no send already in progress.
                                If ZacatApprovedInvoice = "True" Then
                                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                                        If ClsZCsr.DeviceName = My.Computer.Name.ToUpper Then
                                            If ConnectToInternet() Then
                                                If Not ClsZactSend.StatusFinised Then
                                                    Dim _ItemChek As Boolean = False
                                                    ' ZacatApprovedTypeInvoice 0 sends every VAT type; 1
                                                    ' sends only "010000"; 2 sends only "020000". Any
                                                    ' other value sends nothing.
                                                    If ZacatApprovedTypeInvoice = 0 Then
                                                        _ItemChek = True
                                                    ElseIf ZacatApprovedTypeInvoice = 1 Then
                                                        If CmbTypeInvoiceVat.SelectedValue = "010000" Then _ItemChek = True
                                                    ElseIf ZacatApprovedTypeInvoice = 2 Then
                                                        If CmbTypeInvoiceVat.SelectedValue = "020000" Then _ItemChek = True
                                                    End If
                                                    If _ItemChek = True Then
                                                        ClsZactSend.TypeInv = CmbTypeInvoiceVat.SelectedValue
                                                        ClsZactSend.TypeDoc = "9"
                                                        ClsZactSend.TypeBranID = BranchID
                                                        ' StatusFinised is set before SendData, so another
                                                        ' save made while sending is in progress skips this
                                                        ' block.
                                                        ClsZactSend.StatusFinised = True
                                                        ClsZactSend.SendData()
                                                    End If


                                                End If
                                            End If
                                        End If

                                    End If
                                End If

                                ' Transfer mode is cleared only after the order was marked done
                                ' and any send was started, because the steps above still read
                                ' IsTransferMode.
                                If IsTransferMode() Then
                                    RefreshElectronicOrdersReport()
                                    ClearTransferMode()
                                End If

                                ' Buttons are re-enabled and printing runs before NEWRECORD, so
                                ' the print step still has the saved invoice on the form.
                                BTNENABLEDTRUE()
                                Beep()
                                If PrintInvoice Then
                                    BTNPRINTED()
                                End If

                                NEWRECORD()
                            End If

                        Else
                            ' A header insert that reports zero rows restarts the loop. Leaving
                            ' the Using blocks disposes this command and connection, and the next
                            ' pass reads new numbers and opens a new transaction.
                            Continue While
                        End If
                    Catch ex As Exception

                        ' Any exception before the commit rolls back header, lines and payment
                        ' together. The error text is shown, and the loop ends without a retry.
                        If Not Committed Then tran.Rollback()
                        ' The exception text is shown under the caption returned by
                        ' GetMsg("HeaderRepN"). If the commit had already happened, the invoice
                        ' stays saved even though this message appears.
                        MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))

                    End Try

                End Using

            End Using
            ' Reached after a pass that saved the invoice or caught an error, so the loop never
            ' repeats except through Continue While.
            Exit While
        End While
    End Sub




End Class
