' Saves the invoice on the cashier screen. For a cash invoice it may first open a payment dialog.
' It then draws a new invoice code and number and loads the supplier, customer and invoice fields
' into ClsXml. When clearance is on and a production token exists, it signs the invoice and stops
' if no hash comes back. Three stored procedures then write, in one transaction, a header row, a
' row for each grid line and one payment row. If the header insert affects no rows, the loop draws
' fresh numbers and rebuilds the data. After the commit it logs the save, may post it and send it,
' prints if asked, and resets the form.
Imports System.Data.SqlClient

Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits Form

    ''' <summary>
    ''' There are four ways out of the sub. It leaves early when the payment dialog sets Undo to
    ''' "1". It also leaves early when signing yields an empty hash. It loops again through Continue
    ''' Do when the header insert returns zero rows. Otherwise it finishes one pass and leaves
    ''' through Exit Do. No database write happens on either early exit, because both come before
    ''' the connection is opened.
    ''' </summary>
    Sub SaveRecord()
        ' UU is made once, before the loop. Every retry pass therefore gives the same Guid to
        ' ClsXml.GuidUUID and to the @UUID column, so the signed data and the stored header carry
        ' one identifier.
        Dim UU As Guid = Clsmain.CreateUUID
        Dim S As Integer = 0

        ' The customer display gets the net amount before the payment dialog and before any
        ' database work. It is updated even when the save is later abandoned.
        DisplayLEDCustomerWelcome("T", Clsmain.GetDisNo(TxtNet.Text))
        ' The payment dialog opens only for the first invoice type (SelectedIndex 0) and only when
        ' ShowPa holds the text "True". For other cases the payment row is later filled with zeros
        ' and the net amount.
        If CmbTypeInvoice.SelectedIndex = 0 Then
            If ShowPa = "True" Then
                ' BookNo is emptied before the dialog opens. The dialog is handed "0" as its book
                ' ID, so nothing from an earlier invoice is passed in.
                BookNo = ""
                ' The dialog is seeded with the net amount, the selected fund and the customer's
                ' mobile, name, card, address and tax number from this form. ShowDialog blocks
                ' until the cashier closes it.
                With New FrmPaymentInvoice
                    .NetInvP = Clsmain.GetDisNo(TxtNet.Text)
                    .AccFIDP = CmbFund.SelectedValue
                    .InvoiceNoP = ""
                    .BookIDP = "0"
                    .TxtMobileNo.Text = TxtMobielNo.Text
                    .TxtCustomerName.Text = CmbNameCustomers.Text
                    .TxtCardNo.Text = TxtCardNo.Text
                    .TxtAddressCus.Text = TxtAddress.Text
                    .TxtTaxNo.Text = TxtTaxNo.Text
                    .ShowDialog()
                End With
                ' When Undo holds "1" after the dialog closes, the save is dropped before any
                ' number is drawn or any row written. Focus returns to the item entry box. Undo is
                ' reset so the next save does not stop as well.
                If Undo = "1" Then
                    CmbItemNo.Focus()
                    Undo = ""
                    Exit Sub
                End If

            End If
        End If
        ' Each pass rebuilds everything from the current form values. Only the Continue Do taken
        ' on a zero-row header insert repeats the loop. Every other path ends at Exit Do or Exit
        ' Sub.
        Do
            ' Both numbers are read before the transaction opens, so a retry pass draws them
            ' again. InvoiceCode comes from the whole AllInvoices table. InvoiceID is scoped to
            ' document kind 9, the current BranchID and the current FinancialID. The same 9 is
            ' passed as @FrmValue, to GetPostDoc, to ValdationPostDoc and as the send TypeDoc, so
            ' it must be changed in all of those places together.
            TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 9, "BranchID", BranchID, "FinancialID", FinancialID)

            ' The supplier block of ClsXml is filled entirely from ClsCom company settings. It
            ' does not depend on anything on this form.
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

            ' The customer block is taken from the form's text boxes. Empty boxes pass empty
            ' strings through unchanged.
            ClsXml.CusIdentityId = TxtIdNo.Text
            ' The identity type code is looked up by the numeric value of TxtTypeIdnitityNo. Val
            ' turns an empty or non-numeric box into 0. When the lookup answers "---", the fixed
            ' code "OTH" is used instead.
            Dim S1 As String = Clsmain.GetEnter4("InvoiceIndentifyType", "IndTypeCode", "ID", Val(TxtTypeIdnitityNo.Text))
            If S1 = "---" Then
                ClsXml.CusIdentityType = "OTH"
            Else
                ClsXml.CusIdentityType = S1
            End If
            ClsXml.CusVAT = TxtTaxNo.Text
            ClsXml.CusRegistrationName = CmbNameCustomers.Text
            ClsXml.CusStreetName = TxtAddress.Text
            ClsXml.CusBuildingNumber = TxtBulidNo.Text
            ClsXml.CusPlotIdentification = TxtSubNo.Text
            ClsXml.CusCitySubdivisionName = TxtDist.Text
            ' The city name is looked up by TxtCityID. The country is always set to "SA", whatever
            ' TxtCountryID holds.
            ClsXml.CusCityName = Clsmain.GetEnter4("Cities", "CityNameArb", "CityID", TxtCityID.Text)
            ClsXml.CusPostalZone = TxtZip.Text
            ClsXml.CusCountry = "SA"
            ' The same SelectedIndex test chooses several values. Index 0 gives PaymentMeanID 10,
            ' and any other index gives 30. The index also picks the cashier, due date,
            ' UpdatePrice, PayType and the payment amounts further down.
            If CmbTypeInvoice.SelectedIndex = 0 Then
                ClsXml.PaymentMeanID = 10
            Else
                ClsXml.PaymentMeanID = 30
            End If
            ' The XML invoice ID joins the branch code and the new number with a hyphen. For
            ' example, LblBrCode "B1" and TxtInvoiceNo "57" give "B1-57".
            ClsXml.InvoiceID = LblBrCode.Text & "-" & TxtInvoiceNo.Text
            ' The date and time boxes are parsed with Convert.ToDateTime and reformatted. An
            ' unparseable value throws here, before any database work. In InTime the trailing Z is
            ' copied as a literal, so "2:05:09 PM" becomes "14:05:09Z". The delivery date is
            ' always the invoice date.
            ClsXml.InDate = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
            ClsXml.InTime = Format(Convert.ToDateTime(TxtTime.Text), "HH:mm:ssZ")
            ClsXml.InDateDelivery = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
            ClsXml.GuidUUID = UU
            ClsXml.InvoiceTypeCode = "388"
            ' ClsXml.CategoryID takes the raw combo index. The stored @CategoryVatID is forced to
            ' 3 when BranchProTax is 0, so the two can differ.
            ClsXml.CategoryID = CmbCategoryVat.SelectedIndex
            ClsXml.ReasonTypasID = "0"
            ' This test is made again later, with the same two values, to choose the QR source,
            ' the clearance flag and whether to send. Since nothing in between changes CLsYear or
            ' ClsZCsr, all four choices agree for one invoice.
            If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                ' The hash is requested for this branch, document kind "9", the newly drawn
                ' invoice number and type "020000". It is handed to ClsXml as PrInvoiceHash before
                ' signing.
                ClsXml.PrInvoiceHash = Clsmain.GetHashInvoice(BranchID, "9", TxtInvoiceNo.Text, "020000")
                ClsXml.BiSecurityToken = ClsZCsr.ProdOnboardToken
                ClsXml.BiSecuritySecret = ClsZCsr.ProdOnboardSecret
                ClsXml.PrivateKey = ClsZCsr.PrivateKey
                ' ReportInvoiceTax is given the invoice grid directly, so the grid rows must
                ' already be final. Its result is read back from ClsXml: an empty _currentHash
                ' stops the save, and _qrCodeString is later stored as the invoice QR.
                ClsXml.ReportInvoiceTax(Me.DGVINVOICE, "0200000", BranchID, "9")
                ' An empty hash ends the sub with the message plus ClsXml._ErrorSigned. No
                ' connection has been opened yet, so nothing needs undoing. The numbers already
                ' shown in TxtID and TxtInvoiceNo stay on screen.
                If ClsXml._currentHash = "" Then
                    MessageBox.Show(Clsmain.GetMsg("NotSaveInvoiceErrorXml") & vbCrLf & ClsXml._ErrorSigned, Clsmain.GetMsg("HeaderRepN"))
                    Exit Sub
                End If
            Else
                ' When signing is not used, the three outputs are blanked. Values left in ClsXml
                ' by an earlier signed invoice are therefore not carried into this one.
                ClsXml._currentHash = ""
                ClsXml._qrCodeString = ""
                ClsXml._SignedInvoice64 = ""
            End If
            ' A new connection and transaction are opened on each pass. The header, detail and
            ' payment procedures all run through the same command on this one transaction, so they
            ' commit or roll back together.
            Using Con As New Data.SqlClient.SqlConnection(SqlConstring)
                Con.Open()
                Dim tran As SqlTransaction = Con.BeginTransaction
                Using cmd As New Data.SqlClient.SqlCommand
                    Dim Result As Integer
                    ' Committed becomes True only right after tran.Commit. An exception thrown
                    ' later, by logging, posting, sending or printing, still shows its message,
                    ' but the Catch leaves the finished transaction alone.
                    Dim Committed As Boolean = False
                    With cmd
                        .Connection = Con
                        .Transaction = tran
                        .CommandType = Data.CommandType.StoredProcedure
                        Try
                            .Parameters.Clear()
                            .CommandText = "Insert_AllInvoices"
                            ' All parameter values are set by position. Each Add must therefore
                            ' stay in the same order as the value assignments that follow it,
                            ' because inserting or removing one Add shifts every later index. The
                            ' text in TxtID and TxtInvoiceNo is converted to Int only when the
                            ' command executes. A non-numeric value fails there and lands in the
                            ' Catch.
                            .Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(0).Value = TxtID.Text
                            .Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(1).Value = TxtInvoiceNo.Text
                            .Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                            ' A cashier is stored only for the first invoice type, taken from the
                            ' fund combo. Every other type stores 0.
                            If CmbTypeInvoice.SelectedIndex = 0 Then .Parameters(2).Value = CmbFund.SelectedValue Else .Parameters(2).Value = 0
                            .Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(3).Value = BranchID
                            .Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                            ' When the selected customer value is "0", a literal 0 is stored. Any
                            ' other selected value is passed through as it is.
                            If CmbNameCustomers.SelectedValue = "0" Then
                                .Parameters(4).Value = 0
                            Else
                                .Parameters(4).Value = CmbNameCustomers.SelectedValue
                            End If
                            .Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(5).Value = UserLoginID
                            .Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(6).Value = FinancialID
                            .Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                            ' For the first invoice type the due date is the invoice date text.
                            ' For other types it is the invoice date plus TsPeriodCustomer days,
                            ' formatted yyyy/MM/dd, so a period of 30 gives the date 30 days
                            ' later. If CInt or DateAdd fails, the inner Catch falls back to the
                            ' invoice date without failing the save.
                            If CmbTypeInvoice.SelectedIndex = 0 Then
                                .Parameters(7).Value = DTInvoice.Text
                            Else
                                Try
                                    .Parameters(7).Value = Format(DateAdd("d", CInt(TsPeriodCustomer.Text), DTInvoice.Text), "yyyy/MM/dd")
                                Catch ex As Exception
                                    .Parameters(7).Value = DTInvoice.Text
                                End Try
                            End If

                            .Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(8).Value = 0
                            .Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(9).Value = ""
                            .Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(10).Value = DTInvoice.Text
                            .Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            ' DateHi is ConvertDateCalendarH of the invoice date when CalnderID is
                            ' 0, and ConvertDateCalendarG otherwise. Both start from CDate of
                            ' DTInvoice.Text.
                            If CalnderID = 0 Then
                                .Parameters(11).Value = Clsmain.ConvertDateCalendarH(CDate(DTInvoice.Text))
                            Else
                                .Parameters(11).Value = Clsmain.ConvertDateCalendarG(CDate(DTInvoice.Text))
                            End If


                            ' The header amounts are what GetDisNo returns for the totals,
                            ' discount and net text boxes. The same net value feeds the display,
                            ' the payment dialog, the credit payment amounts and posting.
                            .Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                            .Parameters(12).Value = Clsmain.GetDisNo(TxtTotals.Text)
                            .Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                            .Parameters(13).Value = Clsmain.GetDisNo(TxtDiscountAmount.Text)
                            .Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                            .Parameters(14).Value = Clsmain.GetDisNo(TxtNet.Text)
                            .Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                            ' The @Note column receives the card number text, the same value later
                            ' sent as @CardNoCustomer.
                            .Parameters(15).Value = TxtCardNo.Text
                            .Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                            .Parameters(16).Value = False
                            .Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input

                            ' UpdatePrice is 3 only when the payment dialog path was used, meaning
                            ' the first invoice type with ShowPa "True". Every other combination
                            ' stores 0.
                            If CmbTypeInvoice.SelectedIndex = 0 Then
                                If ShowPa = "True" Then
                                    .Parameters(17).Value = 3
                                Else
                                    .Parameters(17).Value = 0
                                End If
                            Else
                                .Parameters(17).Value = 0
                            End If

                            .Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                            ' PayType stores the invoice type index itself, so 0 for the first
                            ' type, 1 for the second, and so on.
                            .Parameters(18).Value = CmbTypeInvoice.SelectedIndex
                            .Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(19).Value = 0
                            .Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(20).Value = 9
                            .Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                            .Parameters(21).Value = CmbNameCustomers.Text
                            .Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(22).Value = 0
                            .Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(23).Value = 0
                            .Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(24).Value = 0
                            .Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(25).Value = ""
                            .Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(26).Value = CmbNameSalesman.SelectedValue
                            .Parameters.Add("@Bookmark", SqlDbType.Bit).Direction = ParameterDirection.Input
                            .Parameters(27).Value = "False"
                            .Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                            .Parameters(28).Value = 0
                            .Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                            .Parameters(29).Value = 0
                            .Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(30).Value = 0
                            .Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            ' TimeIN is taken from the system clock in HH:mm, not from TxtTime. It
                            ' has no seconds, and it is the time that later goes into the locally
                            ' built QR.
                            .Parameters(31).Value = Format(Now, "HH:mm")
                            .Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                            ' Val turns an empty or non-numeric CostCenterPosID into 0.
                            .Parameters(32).Value = Val(CostCenterPosID)
                            .Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(33).Value = 0
                            .Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                            ' An empty car number is stored as 0. Any other text is passed to the
                            ' Int parameter as it is and converted when the command runs.
                            If txtCarNo.Text = "" Then
                                .Parameters(34).Value = 0
                            Else
                                .Parameters(34).Value = txtCarNo.Text

                            End If

                            .Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(35).Value = 0
                            .Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(36).Value = 0
                            .Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(37).Value = 0
                            .Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(38).Value = 0
                            .Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(39).Value = 0
                            .Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(40).Value = 0
                            .Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(41).Value = 0
                            .Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(42).Value = 0
                            .Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(43).Value = ""
                            .Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(44).Value = ""
                            .Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(45).Value = 0
                            .Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                            .Parameters(46).Value = Clsmain.GetDisNo(TxtTaxTotal.Text)
                            .Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                            .Parameters(47).Value = 0
                            .Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(48).Value = TxtTaxNo.Text
                            .Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                            .Parameters(49).Value = GetPointCustomer("Di")
                            .Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(50).Value = 0
                            .Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(51).Value = TxtWaybillNo.Text
                            .Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                            ' The binary QR column is always NULL here. The QR text goes into
                            ' @InvQrCode instead.
                            .Parameters(52).Value = DBNull.Value
                            .Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            ' The supply date copies the value already given to @DateGr, so it is
                            ' always the invoice date text.
                            .Parameters(53).Value = .Parameters(10).Value
                            .Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(54).Value = ""
                            .Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(55).Value = ""
                            .Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(56).Value = DBNull.Value
                            .Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                            .Parameters(57).Value = 0
                            .Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(58).Value = 0
                            .Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(59).Value = TxtMobielNo.Text
                            .Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                            .Parameters(60).Value = TxtAddress.Text
                            .Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(61).Value = TxtIdNo.Text

                            .Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(62).Value = TxtCardNo.Text
                            .Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(63).Value = TxtCopenDiscount.Text
                            .Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(64).Value = 0
                            .Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(65).Value = 0
                            .Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(66).Value = 0
                            .Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(67).Value = ""
                            .Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(68).Value = ""
                            .Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(69).Value = "020000"
                            .Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(70).Value = 0
                            .Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                            ' This is the same Guid already given to ClsXml.GuidUUID. It lets the
                            ' stored header be matched to the signed data.
                            .Parameters(71).Value = UU
                            .Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                            .Parameters(72).Value = ""
                            .Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                            .Parameters(73).Value = False
                            .Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(74).Value = 0
                            .Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(75).Value = TxtEmailCus.Text
                            .Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                            ' When BranchProTax parses to 0, the VAT category is stored as 3,
                            ' whatever the combo shows. Otherwise the combo index is stored.
                            If Val(BranchProTax) = 0 Then
                                .Parameters(76).Value = 3
                            Else
                                .Parameters(76).Value = CmbCategoryVat.SelectedIndex
                            End If

                            .Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
                            .Parameters(77).Value = True
                            .Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(78).Value = 0
                            .Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                            .Parameters(79).Value = ""
                            .Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                            .Parameters(80).Value = ""
                            .Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input

                            ' The stored QR text comes from ClsXml._qrCodeString on the signing
                            ' path. Otherwise it is built by ClsTlv from the company name, VAT
                            ' number, a timestamp, the net amount and the tax amount. It reads
                            ' parameters 10, 31, 14 and 46, so those must be filled before this
                            ' point.
                            If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                                .Parameters(81).Value = ClsXml._qrCodeString

                            Else
                                ' The timestamp joins the @DateGr date as yyyy-MM-dd, a "T", the
                                ' @TimeIN time as HH:mm:ss, and a "Z". Because TimeIN holds only
                                ' hours and minutes, a clock time of 14:05 always becomes
                                ' "14:05:00".
                                .Parameters(81).Value = ClsTlv.ToBase64QrString(ClsCom.CompanyName, ClsCom.CompVatNo, Format(Convert.ToDateTime(.Parameters(10).Value), "yyyy-MM-dd") & "T" & Format(Convert.ToDateTime(.Parameters(31).Value), "HH:mm:ss") & "Z", .Parameters(14).Value, .Parameters(46).Value)

                            End If
                            .Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                            .Parameters(82).Value = False
                            .Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                            .Parameters(83).Value = ""
                            .Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                            ' The clearance flag is stored as False on the signing path and True
                            ' otherwise. It is the opposite of the test that chose the QR source.
                            If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                                .Parameters(84).Value = False
                            Else
                                .Parameters(84).Value = True
                            End If
                            .Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                            ' Val turns an empty country or city box into 0, and 0 is stored as
                            ' NULL rather than as an ID.
                            If Val(TxtCountryID.Text) = 0 Then
                                .Parameters(85).Value = DBNull.Value
                            Else
                                .Parameters(85).Value = Val(TxtCountryID.Text)
                            End If
                            .Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                            If Val(TxtCityID.Text) = 0 Then
                                .Parameters(86).Value = DBNull.Value
                            Else
                                .Parameters(86).Value = Val(TxtCityID.Text)
                            End If
                            .Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                            .Parameters(87).Value = TxtDist.Text
                            .Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(88).Value = TxtBulidNo.Text
                            .Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(89).Value = TxtSubNo.Text
                            .Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(90).Value = TxtZip.Text
                            .Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(91).Value = Val(TxtTypeIdnitityNo.Text)
                            ' R is the row count reported for the header insert. When it is 0,
                            ' nothing is written to the detail or payment tables, and the loop
                            ' starts over with newly drawn numbers.
                            Dim R As Integer = .ExecuteNonQuery
                            If R > 0 Then

                                ' The same command is reused for the detail rows. Its parameters
                                ' are cleared, declared once, and then only their values change on
                                ' each grid row. As with the header, each value is set by
                                ' position.
                                .Parameters.Clear()
                                .CommandText = "Insert_AllInvoicesDetails"
                                .Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
                                .Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
                                .Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                                .Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input

                                ' Grid rows are inserted in display order. The empty new-row
                                ' placeholder at the bottom is skipped. Every cell read here must
                                ' hold a value, because a cell whose Value is Nothing makes
                                ' ToString throw. That exception reaches the Catch and rolls back
                                ' the header and any rows already inserted.
                                For Each MyRows As DataGridViewRow In DGVINVOICE.Rows
                                    If MyRows.IsNewRow = False Then
                                        .Parameters(0).Value = TxtID.Text
                                        .Parameters(1).Value = MyRows.Cells("ItemID").Value.ToString
                                        .Parameters(2).Value = MyRows.Cells("UnitID").Value.ToString
                                        .Parameters(3).Value = MyRows.Cells("WarehouseID").Value.ToString
                                        ' Val reads the leading number from each cell's text and
                                        ' ignores what follows, always using a period as the
                                        ' decimal point. So "3.5" gives 3.5, "3.5 kg" gives 3.5
                                        ' and "abc" gives 0.
                                        .Parameters(4).Value = Val(MyRows.Cells("Quantity").Value.ToString)
                                        .Parameters(5).Value = Val(MyRows.Cells("QuantityBouns").Value.ToString)
                                        .Parameters(6).Value = Val(MyRows.Cells("QuantityFull").Value.ToString)
                                        .Parameters(7).Value = Val(MyRows.Cells("Price").Value.ToString)
                                        .Parameters(8).Value = Val(MyRows.Cells("TotalDetails").Value.ToString)
                                        .Parameters(9).Value = Val(MyRows.Cells("DiscountDetails").Value.ToString)
                                        .Parameters(10).Value = Val(MyRows.Cells("NetDetails").Value.ToString)
                                        .Parameters(11).Value = Val(MyRows.Cells("CostPrice").Value.ToString)
                                        .Parameters(12).Value = Val(MyRows.Cells("OtherPrice").Value.ToString)
                                        .Parameters(13).Value = MyRows.Cells("OfferItem").Value.ToString
                                        .Parameters(14).Value = MyRows.Cells("ProductItem").Value.ToString
                                        .Parameters(15).Value = MyRows.Cells("SerialNo").Value.ToString
                                        .Parameters(16).Value = MyRows.Cells("NotesItem").Value.ToString
                                        .Parameters(17).Value = Val(MyRows.Cells("TaxDetails").Value.ToString)
                                        .Parameters(18).Value = Val(MyRows.Cells("TaxPerItem").Value.ToString)
                                        .Parameters(19).Value = MyRows.Cells("ItemSpID").Value.ToString
                                        .Parameters(20).Value = MyRows.Cells("UnitSpID").Value.ToString
                                        .Parameters(21).Value = 0
                                        .Parameters(22).Value = 0
                                        .Parameters(23).Value = 0
                                        .Parameters(24).Value = MyRows.Cells("BatchNo").Value.ToString
                                        ' When the St cell is 2, SpecialNo is stored as 0.
                                        ' Otherwise it takes the numeric value of the SNo cell.
                                        If Val(MyRows.Cells("St").Value.ToString) = 2 Then
                                            .Parameters(25).Value = 0
                                        Else
                                            .Parameters(25).Value = Val(MyRows.Cells("SNo").Value.ToString)
                                        End If

                                        .Parameters(26).Value = Val(MyRows.Cells("QuantityS").Value.ToString)
                                        .Parameters(27).Value = Val(MyRows.Cells("PriceS").Value.ToString)
                                        .Parameters(28).Value = MyRows.Cells("SGroNo").Value.ToString
                                        .Parameters(29).Value = 0
                                        .Parameters(30).Value = 0
                                        ' The tax code is chosen in this order. A line with
                                        ' TaxPerItem above 0 is always "S". Otherwise a branch
                                        ' with BranchProTax 0 gives "O". Otherwise the VAT combo
                                        ' decides: index 0 gives "E", 1 gives "O" and 3 gives "Z".
                                        ' Any other index uses the row's own TaxCode, except that
                                        ' "S" becomes "Z". For example, tax 0 with index 2 and row
                                        ' code "S" gives "Z", while row code "E" stays "E".
                                        If Val(MyRows.Cells("TaxPerItem").Value.ToString) > 0 Then
                                            .Parameters(31).Value = "S"
                                        Else
                                            If Val(BranchProTax) = 0 Then
                                                .Parameters(31).Value = "O"
                                            Else
                                                If CmbCategoryVat.SelectedIndex = 0 Then
                                                    .Parameters(31).Value = "E"
                                                ElseIf CmbCategoryVat.SelectedIndex = 1 Then
                                                    .Parameters(31).Value = "O"
                                                ElseIf CmbCategoryVat.SelectedIndex = 3 Then
                                                    .Parameters(31).Value = "Z"
                                                Else
                                                    If MyRows.Cells("TaxCode").Value.ToString = "S" Then
                                                        .Parameters(31).Value = "Z"
                                                    Else
                                                        .Parameters(31).Value = MyRows.Cells("TaxCode").Value.ToString
                                                    End If
                                                End If
                                            End If
                                        End If

                                        .Parameters(32).Value = ""
                                        ' InvoiceItemID is the grid index plus one. The first row
                                        ' gets 1, and numbering stays continuous because only the
                                        ' last placeholder row is skipped.
                                        .Parameters(33).Value = MyRows.Index + 1
                                        S = .ExecuteNonQuery

                                    End If
                                Next

                                ' The payment row is written once per invoice, on the same command
                                ' and transaction, after all detail rows.
                                .Parameters.Clear()
                                .CommandText = "Insert_AllInvoicesPayment"
                                .Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@NameSales", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                                .Parameters.Add("@MobileSales", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@AccCashID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@AccCheckID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@PaymentInv", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@RemainInv", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@AmountCash", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@AmountVBank", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@AddressSales", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                                .Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                                .Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@PaymentAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@RemainAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@ChangeAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@AccChangeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                .Parameters.Add("@PointAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@ComissCard", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@AmountCashNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                                .Parameters.Add("@AmountVBankNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                                .Parameters.Add("@ChangeAmountNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                                .Parameters.Add("@AmountPointNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                                .Parameters.Add("@RetunChangeID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@RoundAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@BankCardTypeID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@BookingAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                                .Parameters.Add("@BookNoID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@NetInvFc", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@ComissPerTax", SqlDbType.Float).Direction = ParameterDirection.Input
                                .Parameters.Add("@ComissTax", SqlDbType.Money).Direction = ParameterDirection.Input
                                ' For any invoice type other than the first, or when ShowPa is
                                ' "False", all 23 ObIn slots are zeroed first. Every payment value
                                ' read from ObIn below then becomes 0, apart from the amounts
                                ' taken from the net text.
                                If CmbTypeInvoice.SelectedIndex = 1 Or ShowPa = "False" Then
                                    For N As Integer = 0 To 22
                                        ObIn(N) = 0
                                    Next
                                End If
                                .Parameters(0).Value = BranchID
                                .Parameters(1).Value = FinancialID
                                .Parameters(2).Value = TxtID.Text
                                .Parameters(3).Value = TxtInvoiceNo.Text
                                .Parameters(4).Value = ""
                                .Parameters(5).Value = ""
                                .Parameters(6).Value = ""
                                ' The cash account is stored only when ObIn(0) is non-zero. The
                                ' second account is stored only when ObIn(1) is above 0, so a
                                ' negative ObIn(1) also stores 0.
                                If ObIn(0) <> 0 Then
                                    .Parameters(7).Value = ObIn(2)
                                Else
                                    .Parameters(7).Value = 0
                                End If
                                If ObIn(1) > 0 Then
                                    .Parameters(8).Value = ObIn(3)
                                Else
                                    .Parameters(8).Value = 0
                                End If
                                .Parameters(9).Value = Val(ObIn(4))
                                .Parameters(10).Value = Val(ObIn(5))
                                ' For the first invoice type the amount comes from ObIn(0). For
                                ' other types it is the invoice net. A second-type invoice with
                                ' net 115 therefore stores 115 here and 115 as the remaining
                                ' amount, with the other ObIn-based amounts at 0.
                                If CmbTypeInvoice.SelectedIndex = 0 Then
                                    .Parameters(11).Value = Val(ObIn(0))
                                Else
                                    .Parameters(11).Value = Clsmain.GetDisNo(TxtNet.Text)
                                End If
                                .Parameters(12).Value = Val(ObIn(1))
                                .Parameters(13).Value = 1
                                .Parameters(14).Value = ""
                                .Parameters(15).Value = ""
                                .Parameters(16).Value = ""
                                .Parameters(17).Value = ""
                                .Parameters(18).Value = ""
                                .Parameters(19).Value = Val(ObIn(8))
                                If CmbTypeInvoice.SelectedIndex = 0 Then
                                    .Parameters(20).Value = Val(ObIn(9))
                                Else
                                    .Parameters(20).Value = Clsmain.GetDisNo(TxtNet.Text)
                                End If
                                .Parameters(21).Value = Val(ObIn(6))
                                .Parameters(22).Value = Val(ObIn(7))
                                .Parameters(23).Value = Val(ObIn(11))
                                .Parameters(24).Value = Val(ObIn(10))
                                ' These seven slots are passed without Val, so they reach the text
                                ' and integer parameters in whatever form ObIn holds them.
                                .Parameters(25).Value = ObIn(12)
                                .Parameters(26).Value = ObIn(13)
                                .Parameters(27).Value = ObIn(14)
                                .Parameters(28).Value = ObIn(15)
                                .Parameters(29).Value = ObIn(16)
                                .Parameters(30).Value = ObIn(17)
                                .Parameters(31).Value = ObIn(18)
                                .Parameters(32).Value = Val(ObIn(19))
                                .Parameters(33).Value = Val(ObIn(20))
                                ' The foreign-currency net and the transfer rate are 0, and the
                                ' currency is NULL, the same as the header.
                                .Parameters(34).Value = 0
                                .Parameters(35).Value = 0
                                .Parameters(36).Value = DBNull.Value
                                .Parameters(37).Value = Val(ObIn(21))
                                .Parameters(38).Value = Val(ObIn(22))

                                ' Result counts only the payment insert. The commit right after it
                                ' happens whatever Result is. A zero Result therefore keeps the
                                ' saved invoice but skips logging, posting, sending, printing and
                                ' the form reset.
                                Result = .ExecuteNonQuery

                                tran.Commit()
                                Committed = True

                                If Result > 0 Then
                                    ' The log entry records an add action on a sales document,
                                    ' keyed by the visible invoice number and the branch.
                                    Clsmain.SaveAllTransfer("إضافة فاتورة مبيعات", FrmTransactionUserValue.Sales, FrmStatusValue.Add, TxtInvoiceNo.Text, BranchID)
                                    ' Posting runs only when GetPostDoc reports it for document
                                    ' kind "9". It gets the internal code in TxtID, not the
                                    ' visible invoice number.
                                    If Clsmain.GetPostDoc("9") = True Then
                                        ClsPoAcc.ValdationPostDoc(9, TxtID.Text, Clsmain.GetDisNo(TxtNet.Text), BranchID)
                                    End If

                                    ' Sending needs all of the following to hold:
                                    ' ZacatApprovedInvoice is "True", the signing path was used,
                                    ' ClsZCsr.DeviceName equals this computer's name in upper
                                    ' case, an internet connection is reported, and
                                    ' ClsZactSend.StatusFinised is False. A DeviceName stored in
                                    ' lower case never matches.
                                    If ZacatApprovedInvoice = "True" Then
                                        If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                                            If ClsZCsr.DeviceName = My.Computer.Name.ToUpper Then
                                                If Clsmain.ConnectToInternet() = True Then
                                                    If ClsZactSend.StatusFinised = False Then
                                                        Dim StatusSend As Boolean = False
                                                        ' A ZacatApprovedTypeInvoice of 1 skips the send
                                                        ' here. Otherwise StatusFinised is set to True
                                                        ' before SendData, so another save made while it
                                                        ' stays True skips sending.
                                                        If ZacatApprovedTypeInvoice <> 1 Then
                                                            ClsZactSend.TypeInv = "020000"
                                                            ClsZactSend.TypeDoc = 9
                                                            ClsZactSend.TypeBranID = BranchID
                                                            ClsZactSend.StatusFinised = True
                                                            ClsZactSend.SendData()
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' These steps run only after a successful commit with a
                                    ' payment row. The buttons are re-enabled and a beep sounds.
                                    ' BTNPRINTED is called when PrintInvoice is True, and
                                    ' NEWRECORD is called last.
                                    BTNENABLEDTRUE()
                                    Beep()
                                    If PrintInvoice = True Then BTNPRINTED()
                                    NEWRECORD()
                                End If
                            Else
                                ' Continue Do leaves both Using blocks, which disposes the command
                                ' and the connection without a commit. The loop then redraws the
                                ' numbers, rebuilds ClsXml and opens a new connection.
                                Continue Do
                            End If

                        Catch ex As Exception
                            ' Before the commit this rolls back everything written in this pass. Control then
                            ' reaches Exit Do, so an exception never leads to a retry.
                            If Not Committed Then tran.Rollback()
                            ' The exception text is shown under the HeaderRepN title. If the
                            ' failure came before the commit, NEWRECORD has not run, so the
                            ' invoice stays on screen for another try.
                            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                        End Try

                    End With
                End Using
            End Using

            ' Reaching this line ends the loop after a single pass. That happens after a
            ' successful save, after a failed payment count and after any caught exception alike.
            Exit Do
        Loop
    End Sub

End Class
