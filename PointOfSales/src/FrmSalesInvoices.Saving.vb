' Saves the sales invoice on this form in a single SQL Server transaction. Payment details are
' taken first when a payment dialog is needed. The invoice rows are then either replaced under
' their existing code or given new numbers. An optional signed tax XML step runs, and stored
' procedures insert the header, the lines and the payment. Form fields, the shared ObIn array and
' the New2 and Undo flags carry state into and out of the save. After the commit it posts the
' document, may send it for approval, logs the change, refreshes navigation, sends notifications
' and can print.
Imports System.Data.SqlClient

Partial Public Class FrmSalesInvoices
    Inherits System.Windows.Forms.Form

#Region "Save"

    ''' <summary>
    ''' Runs the whole save for the current invoice. New2 chooses the path: True keeps TxtID and
    ''' TxtInvoiceNo and replaces the stored rows, while False allocates both numbers after the
    ''' transaction has begun. Every database step shares one connection and one transaction, so the
    ''' header, lines and payment are committed together or not at all. The sub returns with nothing
    ''' written when the payment dialog leaves Undo as "1" or when the signing step produces no
    ''' hash.
    ''' </summary>
    Sub SaveRecord()
        ' Previous hash returned by GetHashInvoice for this branch, form value 9 and invoice
        ' number. It reaches the XML step only in clearance mode and is otherwise unused.
        Dim HasInvoice As String = ""
        ' Shared by every ExecuteNonQuery. Only two of its values are read: the header count for
        ' the retry check and the payment count that gates the post-save steps.
        Dim HasHeader As Integer
        ' One value feeds both the XML (GuidUUID) and the @UUID column. An invoice saved again
        ' therefore keeps the identifier already shown in LblUUID.
        Dim UUidCode As Guid
        ' The payment dialog opens only for a cash invoice (type index 0) with payment option
        ' index 3. In every other case the save goes ahead without it, and the payment amounts
        ' come from ObIn slots that are zeroed further down.
        If CmbTypeInvoice.SelectedIndex = 0 And CmbPayments.SelectedIndex = 3 Then
            Dim FromPayInvA As New FrmPaymentInvoice
            ' The dialog receives the net total, the fund, the booking number and the customer's
            ' contact, card, address and tax details from this form before it opens.
            FromPayInvA.NetInvP = GetDisNo(TxtNet.Text)
            FromPayInvA.AccFIDP = CmbFund.SelectedValue
            FromPayInvA.BookIDP = Val(TxtBookID.Text)
            FromPayInvA.TxtMobileNo.Text = TxtMobielNo.Text
            FromPayInvA.TxtCustomerName.Text = CmbNameCustomers.Text
            FromPayInvA.TxtCardNo.Text = TxtCardNo.Text
            FromPayInvA.TxtAddressCus.Text = TxtAddress.Text
            FromPayInvA.TxtTaxNo.Text = TxtTaxNo.Text
            ' A new invoice (New2 False) has no code yet, so the dialog gets an empty invoice
            ' number. When New2 is True it gets the code held in TxtID.
            If New2 = False Then FromPayInvA.InvoiceNoP = "" Else FromPayInvA.InvoiceNoP = TxtID.Text

            ' ShowDialog blocks until the dialog closes, so Undo is read only after the user has
            ' finished paying or cancelled.
            FromPayInvA.ShowDialog()
            ' When Undo is "1" the save stops before any connection is opened, so nothing needs
            ' rolling back. Undo is reset so that the next save attempt is not cancelled as well.
            If Undo = "1" Then
                Undo = ""
                Exit Sub
            End If
        End If

        ' The connection opens only after the dialog has closed, so no connection or transaction
        ' is held while the user is paying. Both Using blocks dispose the command and the
        ' connection on every exit, including the Exit Sub after a failed signing step.
        Using Connection As New SqlConnection(SqlConstring)
            Connection.Open()
            Dim Tran As SqlTransaction
            Tran = Connection.BeginTransaction
            Using Cmd As New SqlCommand
                Cmd.Connection = Connection
                Cmd.Transaction = Tran
                ' One command object serves all four stored procedures. The Parameters.Clear()
                ' calls between them stop one procedure's parameters from being sent to the next.
                Cmd.CommandType = CommandType.StoredProcedure
                Try

                    ' Vat ----------------------------------------
                    If LblUUID.Text = "" Then
                        ' An empty label means the invoice has no identifier yet, so a new one is
                        ' created.
                        UUidCode = CreateUUID()
                    Else
                        ' New Guid throws on text that is not in a GUID format. That exception
                        ' reaches the Catch, which rolls back and shows the message.
                        UUidCode = New Guid(LblUUID.Text)
                    End If
                    ' Replace path. The invoice keeps its current code and number, and the old
                    ' rows are deleted inside the transaction before the new ones are inserted.
                    If New2 = True Then
                        ' The hash lookup uses the current invoice number. It runs before the
                        ' delete and the reinsert under that number.
                        HasInvoice = GetHashInvoice(BranchID, "9", TxtInvoiceNo.Text, CmbTypeInvoiceVat.SelectedValue)
                        '-------------------------
                        Cmd.CommandText = "Delete_AllInvioces"

                        ' Delete_AllInvioces receives the invoice code as its only parameter.
                        ' Because it runs inside the transaction, a rollback on any later failure
                        ' brings the old rows back. Its row count goes into HasHeader and is
                        ' overwritten before anything reads it.
                        Cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' CInt throws when TxtID holds no number, and the Catch then rolls back.
                        Cmd.Parameters(0).Value = CInt(TxtID.Text)
                        HasHeader = Cmd.ExecuteNonQuery()
                        ' Skips the numbering block so the replaced invoice is inserted again
                        ' under the same code and number.
                        GoTo SaveOk
                    End If
' Target of the retry after a header insert that affected no rows. Control falls through to here
' from above only when New2 is False, because the True path jumps to SaveOk.
Lab1:               ' To Edit

                    If New2 = False Then
                        ' The new code and number are read here, immediately before the header is
                        ' built, so a retry reads them again. MaxRecord8 receives form value 9,
                        ' BranchID and FinancialID along with the table and column.
                        TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
                        TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 9, "BranchID", BranchID, "FinancialID", FinancialID)
                        ' The previous hash is fetched for the number just allocated, so the XML
                        ' step chains from it.
                        HasInvoice = GetHashInvoice(BranchID, "9", TxtInvoiceNo.Text, CmbTypeInvoiceVat.SelectedValue)
                    End If
' Both paths meet here. Everything from this point to the header insert is rebuilt on a retry,
' including the XML signing step.
SaveOk:
                    '___________________________________________________________________________________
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

                    ' A selected customer (SelectedValue other than 0) supplies the buyer fields
                    ' from ClsCust. Without one, the fields come from the form's text boxes, so a
                    ' buyer who is not on the customer list can still carry an ID, address and tax
                    ' number. The country is "SA" in both branches.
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
                        ' The identity type code is looked up by the numeric ID in
                        ' TxtTypeIdnitityNo. If the lookup returns "---", the code falls back to
                        ' "OTH".
                        Dim InTypeNo As String = GetEnter4("InvoiceIndentifyType", "IndTypeCode", "ID", Val(TxtTypeIdnitityNo.Text))
                        If InTypeNo = "---" Then ClsXml.CusIdentityType = "OTH" Else ClsXml.CusIdentityType = InTypeNo

                        ClsXml.CusVAT = TxtTaxNo.Text
                        ClsXml.CusRegistrationName = CmbNameCustomers.Text
                        ClsXml.CusStreetName = TxtAddress.Text
                        ClsXml.CusBuildingNumber = TxtBulidNo.Text
                        ClsXml.CusPlotIdentification = TxtSubNo.Text
                        ClsXml.CusCitySubdivisionName = TxtDist.Text
                        ' The city name is looked up in Cities by TxtCityID rather than typed, so
                        ' an empty or unknown city ID gives whatever GetEnter4 returns for it.
                        ClsXml.CusCityName = GetEnter4("Cities", "CityNameArb", "CityID", TxtCityID.Text)
                        ClsXml.CusPostalZone = TxtZip.Text
                        ClsXml.CusCountry = "SA"
                    End If

                    ' Val keeps only the leading number. An empty or non-numeric order number
                    ' becomes "0", and "12A" becomes "12".
                    ClsXml.OrderPurchase = Val(TxtPurchaseOrderNo.Text).ToString
                    ' The XML invoice ID joins the branch code and the invoice number with a
                    ' hyphen. For example, code "B1" and number "25" give "B1-25". The empty
                    ' strings add nothing.
                    ClsXml.InvoiceID = "" & LblBrCode.Text & "" & "-" & "" & TxtInvoiceNo.Text & ""
                    ' The date comes from the picker's text, so Convert.ToDateTime throws on text
                    ' it cannot parse and the Catch rolls back.
                    ClsXml.InDate = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
                    ' Z is not a .NET format specifier, so it is copied literally. For example, a
                    ' time of 14:05:09 becomes "14:05:09Z".
                    ClsXml.InTime = Format(Convert.ToDateTime(TxtTime.Text), "HH:mm:ssZ")
                    ' The delivery date is also set from the invoice date, not from DtSupply.
                    ClsXml.InDateDelivery = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd") 'No
                    ClsXml.GuidUUID = UUidCode
                    ClsXml.InvoiceTypeCode = "388"
                    ' CategoryID is the combo's position, not its selected value. Reordering the
                    ' VAT category items therefore changes what the XML receives.
                    ClsXml.CategoryID = CmbCategoryVat.SelectedIndex
                    ClsXml.ReasonTypasID = CmbTaxExempReason.SelectedValue 'CHeck
                    ' Cash invoices (type index 0) get payment means 10. Every other type gets 30.
                    If CmbTypeInvoice.SelectedIndex = 0 Then ClsXml.PaymentMeanID = 10 Else ClsXml.PaymentMeanID = 30 'Credit
                    ' Clearance mode needs both the year setting "True" and a non-empty production
                    ' token. VB's And evaluates both sides either way. Only in this mode is the
                    ' invoice signed and its hash checked. Otherwise the XML outputs are blanked
                    ' so that values left by an earlier save are not stored with this one.
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        ClsXml.PrInvoiceHash = HasInvoice
                        ClsXml.BiSecurityToken = ClsZCsr.ProdOnboardToken
                        ClsXml.BiSecuritySecret = ClsZCsr.ProdOnboardSecret
                        ClsXml.PrivateKey = ClsZCsr.PrivateKey
                        ' The tax type value gets a "0" appended, so "010000" is passed as
                        ' "0100000". The grid itself is passed, so the signed lines are exactly
                        ' the rows about to be inserted.
                        ClsXml.ReportInvoiceTax(DGVINVOICE, CmbTypeInvoiceVat.SelectedValue & "0", BranchID, "9")
                        ' An empty hash means signing failed. The rollback undoes the delete on
                        ' the replace path, and Exit Sub leaves before any insert. The Using
                        ' blocks still close the connection.
                        If ClsXml._currentHash = "" Then
                            MessageBox.Show(GetMsg("NotSaveInvoiceErrorXml") + vbNewLine + ClsXml._ErrorSigned, GetMsg("HeaderRepN"))
                            Tran.Rollback()
                            Exit Sub

                        End If
                    Else
                        ' These three fields are cleared so that the QR code and hash of a
                        ' previously signed invoice cannot leak into this one.
                        ClsXml._currentHash = ""
                        ClsXml._qrCodeString = ""
                        ClsXml._SignedInvoice64 = ""
                    End If
                    ''___________________________________________________________________________________
                    Cmd.Parameters.Clear()
                    ' Header parameters are set by position, so index n is always the nth Add
                    ' below. Adding a parameter anywhere except at the end shifts every later
                    ' index, including 10, 14, 31 and 46, which the QR code reads back.
                    Cmd.CommandText = "Insert_AllInvoices"

                    Cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Text values go into Int parameters and are converted by the provider when
                    ' the command runs. Non-numeric text fails at that point and rolls back the
                    ' transaction.
                    Cmd.Parameters(0).Value = TxtID.Text
                    Cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(1).Value = TxtInvoiceNo.Text
                    Cmd.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input

                    ' The cashier field stores the selected fund only for cash invoices. Every
                    ' other type stores 0.
                    If CmbTypeInvoice.SelectedIndex = 0 Then
                        Cmd.Parameters(2).Value = CmbFund.SelectedValue
                    Else
                        Cmd.Parameters(2).Value = 0
                    End If
                    Cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(3).Value = BranchID
                    Cmd.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Empty text or a missing SelectedValue stores customer code 0. The typed text
                    ' is still saved in @CustomerName below.
                    If CmbNameCustomers.Text = "" Or CmbNameCustomers.SelectedValue Is Nothing Then
                        Cmd.Parameters(4).Value = 0
                    Else
                        Cmd.Parameters(4).Value = CmbNameCustomers.SelectedValue
                    End If
                    Cmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' New invoices record the logged-in user. When New2 is True and ChangeUserNo
                    ' is "True", the user already held in UserOldNo is kept; otherwise the current
                    ' user is stored.
                    If New2 = False Then
                        Cmd.Parameters(5).Value = UserLoginID
                    Else
                        If ChangeUserNo = "True" Then
                            Cmd.Parameters(5).Value = UserOldNo
                        Else
                            Cmd.Parameters(5).Value = UserLoginID
                        End If

                    End If
                    Cmd.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(6).Value = FinancialID
                    Cmd.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                    ' Cash invoices fall due on the invoice date. Every other type uses DTDue.
                    If CmbTypeInvoice.SelectedIndex = 0 Then
                        Cmd.Parameters(7).Value = DTInvoice.Text
                    Else
                        Cmd.Parameters(7).Value = DTDue.Text
                    End If

                    Cmd.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(8).Value = TxtSalesmanNo.Text
                    Cmd.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' The salesman date is left empty when no salesman is selected (value 0). The
                    ' salesman number text is stored either way.
                    If CmbNameSalesman.SelectedValue = 0 Then
                        Cmd.Parameters(9).Value = ""
                    Else
                        Cmd.Parameters(9).Value = DTSalesman.Text
                    End If
                    Cmd.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(10).Value = DTInvoice.Text
                    Cmd.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' When CalnderID is 0, @DateHi stores the result of ConvertDateCalendarH. Any
                    ' other value stores the result of ConvertDateCalendarG. Both are computed
                    ' from the invoice date text.
                    If CalnderID = 0 Then
                        Cmd.Parameters(11).Value = ConvertDateCalendarH(DTInvoice.Text)
                    Else
                        Cmd.Parameters(11).Value = ConvertDateCalendarG(DTInvoice.Text)
                    End If
                    Cmd.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' Money fields pass through GetDisNo rather than Val, so the text formatting
                    ' on the totals boxes does not reach the database.
                    Cmd.Parameters(12).Value = GetDisNo(TxtTotals.Text)
                    Cmd.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters(13).Value = GetDisNo(TxtDiscountAmount.Text)
                    Cmd.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters(14).Value = GetDisNo(TxtNet.Text)
                    Cmd.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                    Cmd.Parameters(15).Value = TxtNote.Text
                    Cmd.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Cmd.Parameters(16).Value = False
                    Cmd.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' @UpdatePrice receives the payment combo's position and @PayType the invoice
                    ' type combo's position. Both are indexes, so reordering those combo items
                    ' changes the stored meaning.
                    Cmd.Parameters(17).Value = CmbPayments.SelectedIndex
                    Cmd.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(18).Value = CmbTypeInvoice.SelectedIndex
                    Cmd.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(19).Value = Val(TxtPurchaseOrderNo.Text)
                    Cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Form value 9 is the same value used for numbering, the hash lookup, signing,
                    ' posting and approval of this invoice.
                    Cmd.Parameters(20).Value = 9
                    Cmd.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    Cmd.Parameters(21).Value = CmbNameCustomers.Text
                    Cmd.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(22).Value = CmbPrice.SelectedIndex
                    Cmd.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input ' Qutation
                    Cmd.Parameters(23).Value = Val(TxtQutNo.Text)
                    Cmd.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(24).Value = 0
                    Cmd.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(25).Value = ""
                    Cmd.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(26).Value = CmbNameSalesman.SelectedValue
                    Cmd.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(27).Value = False
                    Cmd.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters(28).Value = 0
                    Cmd.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters(29).Value = 0
                    Cmd.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(30).Value = 0

                    Cmd.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(31).Value = TxtTime.Text
                    Cmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(32).Value = CmbCostCenter.SelectedValue
                    '*****************Parameters***********************
                    Cmd.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(33).Value = 0
                    Cmd.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(34).Value = CmbCarName.SelectedValue
                    Cmd.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(35).Value = 0
                    '******************************************************
                    Cmd.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(36).Value = Val(TxtDepID.Text) 'Postion No

                    Cmd.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(37).Value = 0
                    Cmd.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(38).Value = 0

                    '*****************************Add2********************************


                    Cmd.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(39).Value = Val(TxtOrderPOs.Text) 'OrderN
                    Cmd.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(40).Value = Val(TxtTablePos.Text) 'Table
                    Cmd.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(41).Value = Val(TxtTypePOS.Text)   'Type Order
                    Cmd.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(42).Value = Val(TxtTypeClose.Text) 'Reason Returned

                    Cmd.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(43).Value = ""
                    Cmd.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(44).Value = ""
                    '*********************************************************************
                    '*********************************************************************
                    Cmd.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(45).Value = Val(TxtBookID.Text) 'Book 
                    Cmd.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters(46).Value = GetDisNo(TxtTaxTotal.Text) 'TAx
                    Cmd.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters(47).Value = 0 'TAx %This 
                    Cmd.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(48).Value = TxtTaxNo.Text
                    '**************************************Add*************************************
                    Cmd.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' The customer points value is computed when the save runs, not taken from a
                    ' text box.
                    Cmd.Parameters(49).Value = GetPointCustomer()

                    Cmd.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(50).Value = Val(TxtPreparaNo.Text)

                    Cmd.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(51).Value = TxtWaybillNo.Text
                    Cmd.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                    ' The QR image column is NULL. The QR text goes into @InvQrCode further down.
                    Cmd.Parameters(52).Value = DBNull.Value
                    Cmd.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(53).Value = DtSupply.Text

                    Cmd.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(54).Value = ""
                    Cmd.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(55).Value = ""

                    Cmd.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' The currency is NULL and the transfer value is 0. The payment insert below
                    ' passes the same values.
                    Cmd.Parameters(56).Value = DBNull.Value

                    Cmd.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters(57).Value = 0

                    Cmd.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(58).Value = CmbBranchCustomer.SelectedValue
                    Cmd.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(59).Value = TxtMobielNo.Text
                    Cmd.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                    Cmd.Parameters(60).Value = TxtAddress.Text
                    Cmd.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(61).Value = TxtIdNo.Text

                    Cmd.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(62).Value = TxtCardNo.Text
                    Cmd.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(63).Value = TxtCouponNo.Text
                    Cmd.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(64).Value = CmbCarrirGoods.SelectedValue
                    ''**************************************************
                    Cmd.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(65).Value = CmbTaxExempReason.SelectedValue
                    Cmd.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(66).Value = 0

                    Cmd.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(67).Value = TxtRefNo.Text
                    Cmd.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(68).Value = TxtContractNo.Text

                    Cmd.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(69).Value = CmbTypeInvoiceVat.SelectedValue
                    Cmd.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(70).Value = CmbPolicy.SelectedValue

                    Cmd.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                    Cmd.Parameters(71).Value = UUidCode
                    Cmd.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                    Cmd.Parameters(72).Value = TxtContractDetail.Text
                    Cmd.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Cmd.Parameters(73).Value = False 'CheckBouns

                    Cmd.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(74).Value = 0
                    Cmd.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(75).Value = TxtEmailCus.Text
                    Cmd.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Branches without tax (Val(BranchProTax) = 0, which includes empty text) are
                    ' stored with category 3. Other branches store the combo position. The line
                    ' tax codes below apply the same test.
                    If Val(BranchProTax) = 0 Then
                        Cmd.Parameters(76).Value = 3
                    Else
                        Cmd.Parameters(76).Value = CmbCategoryVat.SelectedIndex
                    End If
                    Cmd.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Cmd.Parameters(77).Value = True
                    Cmd.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(78).Value = 0
                    Cmd.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                    ' @InvHashXml and @Invoicexml are empty even in clearance mode. From the
                    ' signing step, only the QR text is stored.
                    Cmd.Parameters(79).Value = ""

                    Cmd.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                    Cmd.Parameters(80).Value = ""
                    Cmd.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
                    ' Signed invoices store the QR string produced by the signing step. Others
                    ' build one locally.
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        Cmd.Parameters(81).Value = ClsXml._qrCodeString
                    Else
                        ' The local QR uses ClsTlv with the company name, the VAT number, a
                        ' timestamp and the net and tax totals. These are read back from header
                        ' parameters 10 (@DateGr), 31 (@TimeIN), 14 (@NetInv) and 46 (@TaxAmount),
                        ' so the timestamp follows yyyy-MM-ddTHH:mm:ssZ. For example, a time of
                        ' 09:30:00 ends in "T09:30:00Z".
                        Cmd.Parameters(81).Value = ClsTlv.ToBase64QrString(ClsCom.CompanyName, ClsCom.CompVatNo, Format(Convert.ToDateTime(Cmd.Parameters(10).Value), "yyyy-MM-dd") & "T" & Format(Convert.ToDateTime(Cmd.Parameters(31).Value), "HH:mm:ss") & "Z", Cmd.Parameters(14).Value, Cmd.Parameters(46).Value)
                    End If

                    Cmd.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Cmd.Parameters(82).Value = False
                    Cmd.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                    Cmd.Parameters(83).Value = ""
                    Cmd.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                    ' ClearanceStatus is False for invoices that went through the signing step and
                    ' True for those that did not.
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        Cmd.Parameters(84).Value = False
                    Else
                        Cmd.Parameters(84).Value = True
                    End If
                    Cmd.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' A zero or empty ID is stored as NULL rather than 0. The same test applies to
                    ' the city ID.
                    If Val(TxtCountryID.Text) = 0 Then Cmd.Parameters(85).Value = DBNull.Value Else Cmd.Parameters(85).Value = Val(TxtCountryID.Text)
                    Cmd.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                    If Val(TxtCityID.Text) = 0 Then Cmd.Parameters(86).Value = DBNull.Value Else Cmd.Parameters(86).Value = Val(TxtCityID.Text)
                    Cmd.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    Cmd.Parameters(87).Value = TxtDist.Text
                    Cmd.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(88).Value = TxtBulidNo.Text
                    Cmd.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(89).Value = TxtSubNo.Text
                    Cmd.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters(90).Value = TxtZip.Text

                    Cmd.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(91).Value = Val(TxtTypeIdnitityNo.Text)

                    ' HasHeader receives the row count reported by Insert_AllInvoices. For a new
                    ' invoice, a count of zero or less sends control back to Lab1 for new numbers,
                    ' and everything from SaveOk runs again, including the signing step. The
                    ' replace path does not retry.
                    HasHeader = Cmd.ExecuteNonQuery()
                    If HasHeader <= 0 AndAlso New2 = False Then GoTo Lab1

                    ' Removes the header parameters so the line procedure receives only its own.
                    Cmd.Parameters.Clear()
                    '***************************************************************************************************
                    '******************************************************Details******************************************
                    Cmd.CommandText = "Insert_AllInvoicesDetails"
                    Cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input

                    ' Each grid row except the placeholder new row becomes one line under the
                    ' header code in TxtID. A cell whose Value is Nothing makes ToString throw,
                    ' which goes to the Catch and rolls back the whole invoice. Numeric cells go
                    ' through Val, so blank text becomes 0.
                    For Each Row As DataGridViewRow In DGVINVOICE.Rows
                        If Not Row.IsNewRow Then
                            Cmd.Parameters(0).Value = TxtID.Text
                            Cmd.Parameters(1).Value = Row.Cells("ItemID").Value.ToString
                            Cmd.Parameters(2).Value = Row.Cells("UnitID").Value.ToString
                            Cmd.Parameters(3).Value = Row.Cells("WarehouseID").Value.ToString
                            Cmd.Parameters(4).Value = Val(Row.Cells("Quantity").Value)
                            Cmd.Parameters(5).Value = Val(Row.Cells("QuantityBouns").Value)
                            Cmd.Parameters(6).Value = Val(Row.Cells("QuantityFull").Value)

                            Cmd.Parameters(7).Value = Val(Row.Cells("Price").Value.ToString)
                            Cmd.Parameters(8).Value = Val(Row.Cells("TotalDetails").Value.ToString)
                            Cmd.Parameters(9).Value = Val(Row.Cells("DiscountDetails").Value.ToString)
                            Cmd.Parameters(10).Value = Val(Row.Cells("NetDetails").Value.ToString)
                            Cmd.Parameters(11).Value = Val(Row.Cells("CostPrice").Value.ToString)
                            Cmd.Parameters(12).Value = Val(Row.Cells("OtherPrice").Value.ToString)
                            Cmd.Parameters(13).Value = Row.Cells("OfferItem").Value.ToString
                            Cmd.Parameters(14).Value = Row.Cells("ProductItem").Value.ToString
                            Cmd.Parameters(15).Value = Row.Cells("SerialNo").Value.ToString
                            Cmd.Parameters(16).Value = Row.Cells("NotesItem").Value.ToString
                            Cmd.Parameters(17).Value = Val(Row.Cells("TaxDetails").Value.ToString)
                            Cmd.Parameters(18).Value = Val(Row.Cells("TaxPerItem").Value.ToString)
                            Cmd.Parameters(19).Value = Row.Cells("ItemSpID").Value.ToString '+ add
                            Cmd.Parameters(20).Value = Val(Row.Cells("UnitSpID").Value.ToString) '+ add
                            Cmd.Parameters(21).Value = 0 '+ add
                            Cmd.Parameters(22).Value = Row.Cells("EmployeeID").Value.ToString '+ add
                            Cmd.Parameters(23).Value = 0 '+ add
                            Cmd.Parameters(24).Value = Row.Cells("BatchNo").Value.ToString '+ add
                            Cmd.Parameters(25).Value = Val(Row.Cells("SNo").Value.ToString) '+ add
                            Cmd.Parameters(26).Value = Val(Row.Cells("QuantityS").Value.ToString) '+ add
                            Cmd.Parameters(27).Value = Val(Row.Cells("PriceS").Value.ToString) '+ add
                            Cmd.Parameters(28).Value = Row.Cells("SGroNo").Value.ToString '+ add
                            Cmd.Parameters(29).Value = 0 'Re 
                            Cmd.Parameters(30).Value = 0 'Retin

                            ' A line with a positive tax rate gets "S". Without tax, a branch with
                            ' no tax gets "O". Otherwise the VAT category index decides: 0 gives
                            ' "E", 1 gives "O" and 3 gives "Z". Any other index uses the row's own
                            ' TaxCode, with "S" changed to "Z". For example, a zero-rate row with
                            ' code "S" under category index 2 gets "Z".
                            If Val(Row.Cells("TaxPerItem").Value.ToString) > 0 Then
                                Cmd.Parameters(31).Value = "S"
                            Else
                                If Val(BranchProTax) = 0 Then
                                    Cmd.Parameters(31).Value = "O"
                                Else
                                    If CmbCategoryVat.SelectedIndex = 0 Then
                                        Cmd.Parameters(31).Value = "E"
                                    ElseIf CmbCategoryVat.SelectedIndex = 1 Then
                                        Cmd.Parameters(31).Value = "O"
                                    ElseIf CmbCategoryVat.SelectedIndex = 3 Then
                                        Cmd.Parameters(31).Value = "Z"
                                    Else
                                        If Row.Cells("TaxCode").Value.ToString = "S" Then
                                            Cmd.Parameters(31).Value = "Z"
                                        Else
                                            Cmd.Parameters(31).Value = Row.Cells("TaxCode").Value.ToString
                                        End If
                                    End If

                                End If
                            End If

                            Cmd.Parameters(32).Value = ""
                            ' Line numbers follow grid order starting at 1, so the first row saves
                            ' 1 and the second row saves 2.
                            Cmd.Parameters(33).Value = Row.Index + 1
                            ' One execution per row. Each count overwrites HasHeader and is not
                            ' checked.
                            HasHeader = Cmd.ExecuteNonQuery()
                        End If
                    Next Row
                    '***************************************************************************************************
                    '******************************************************Payment******************************************
                    '***************************************************************************************************
                    '******************************************************Payment******************************************
                    Cmd.Parameters.Clear()
                    ' The payment procedure takes 39 parameters, indexes 0 to 38, added in the
                    ' order below and then set by index.
                    Cmd.CommandText = "Insert_AllInvoicesPayment"
                    ' Payment
                    Cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@NameSales", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@MobileSales", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@AccCashID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@AccCheckID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@PaymentInv", SqlDbType.Money).Direction = ParameterDirection.Input '5
                    Cmd.Parameters.Add("@RemainInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@AmountCash", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@AmountVBank", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                    Cmd.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input '11
                    Cmd.Parameters.Add("@AddressSales", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@PaymentAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@RemainAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@ChangeAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@AccChangeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@PointAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@ComissCard", SqlDbType.Float).Direction = ParameterDirection.Input

                    Cmd.Parameters.Add("@AmountCashNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@AmountVBankNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@ChangeAmountNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@AmountPointNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@RetunChangeID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@RoundAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@BankCardTypeID", SqlDbType.Int).Direction = ParameterDirection.Input

                    Cmd.Parameters.Add("@BookingAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@BookNoID", SqlDbType.Int).Direction = ParameterDirection.Input

                    Cmd.Parameters.Add("@NetInvFc", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@ComissPerTax", SqlDbType.Float).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@ComissTax", SqlDbType.Money).Direction = ParameterDirection.Input

                    ' Unless the payment dialog was used (a cash invoice with option 3), all 23
                    ' ObIn slots read below (0 to 22) are zeroed, so values left from an earlier
                    ' payment dialog are not saved with this invoice. Any new slot read below
                    ' must fall inside this range.
                    If CmbTypeInvoice.SelectedIndex <> 0 Or CmbPayments.SelectedIndex <> 3 Then
                        For Ij As Integer = 0 To 22
                            ObIn(Ij) = 0
                        Next
                    End If
                    Cmd.Parameters(0).Value = BranchID
                    Cmd.Parameters(1).Value = FinancialID
                    Cmd.Parameters(2).Value = TxtID.Text
                    Cmd.Parameters(3).Value = TxtInvoiceNo.Text
                    Cmd.Parameters(4).Value = ""
                    Cmd.Parameters(5).Value = ""
                    Cmd.Parameters(6).Value = ""
                    ' The cash account in ObIn(2) is stored only when the cash amount in ObIn(0)
                    ' is nonzero. The bank account in ObIn(3) is stored only when the bank amount
                    ' in ObIn(1) is positive. Otherwise both fields are 0, which is always the
                    ' case with the zeroed slots.
                    If ObIn(0) <> 0 Then Cmd.Parameters(7).Value = ObIn(2) Else Cmd.Parameters(7).Value = 0
                    If ObIn(1) > 0 Then Cmd.Parameters(8).Value = ObIn(3) Else Cmd.Parameters(8).Value = 0
                    Cmd.Parameters(9).Value = Val(ObIn(4))
                    Cmd.Parameters(10).Value = Val(ObIn(5))
                    ' @AmountCash has three cases. With the payment dialog it is ObIn(0). For a
                    ' cash invoice with another payment option it is the full net, so a net of 115
                    ' stores 115. Every other type stores 0.
                    If CmbTypeInvoice.SelectedIndex = 0 Then
                        If CmbPayments.SelectedIndex = 3 Then
                            Cmd.Parameters(11).Value = Val(ObIn(0))
                        Else
                            Cmd.Parameters(11).Value = GetDisNo(TxtNet.Text)
                        End If

                    Else
                        Cmd.Parameters(11).Value = 0
                    End If
                    Cmd.Parameters(12).Value = Val(ObIn(1))
                    ' @FrmValue is 1 here, while the header uses 9.
                    Cmd.Parameters(13).Value = 1
                    Cmd.Parameters(14).Value = ""
                    Cmd.Parameters(15).Value = ""
                    Cmd.Parameters(16).Value = ""
                    Cmd.Parameters(17).Value = ""
                    Cmd.Parameters(18).Value = ""
                    Cmd.Parameters(19).Value = Val(ObIn(8))
                    ' @RemainAmount is ObIn(9) only when the payment dialog was used and the full
                    ' net otherwise. A credit invoice with a net of 115 therefore stores
                    ' AmountCash 0 and RemainAmount 115.
                    If CmbTypeInvoice.SelectedIndex = 0 Then
                        If CmbPayments.SelectedIndex = 3 Then
                            Cmd.Parameters(20).Value = Val(ObIn(9))
                        Else
                            Cmd.Parameters(20).Value = GetDisNo(TxtNet.Text)
                        End If
                    Else
                        Cmd.Parameters(20).Value = GetDisNo(TxtNet.Text)
                    End If
                    ' Slots 6 to 22 fill the remaining payment fields in a fixed mapping that does
                    ' not follow slot order. For example, ObIn(11) goes to @PointAmount and
                    ' ObIn(10) goes to @ComissCard.
                    Cmd.Parameters(21).Value = Val(ObIn(6))
                    Cmd.Parameters(22).Value = Val(ObIn(7))
                    Cmd.Parameters(23).Value = Val(ObIn(11))
                    Cmd.Parameters(24).Value = Val(ObIn(10))
                    ' Slots 12 to 18 are passed as they are, without Val.
                    Cmd.Parameters(25).Value = ObIn(12)
                    Cmd.Parameters(26).Value = ObIn(13)
                    Cmd.Parameters(27).Value = ObIn(14)

                    Cmd.Parameters(28).Value = ObIn(15)
                    Cmd.Parameters(29).Value = ObIn(16)
                    Cmd.Parameters(30).Value = ObIn(17)
                    Cmd.Parameters(31).Value = ObIn(18)
                    Cmd.Parameters(32).Value = Val(ObIn(19))
                    Cmd.Parameters(33).Value = Val(ObIn(20))
                    Cmd.Parameters(34).Value = 0
                    Cmd.Parameters(35).Value = 0
                    Cmd.Parameters(36).Value = DBNull.Value
                    Cmd.Parameters(37).Value = Val(ObIn(21))
                    Cmd.Parameters(38).Value = Val(ObIn(22))

                    ' Only this count survives to the check after the commit.
                    HasHeader = Cmd.ExecuteNonQuery()

                    ' After the commit, Tran.Connection is Nothing, and the Catch tests exactly
                    ' that before rolling back.
                    Tran.Commit()
                    ' The gate is the payment insert's row count, not the header's. When it is 0
                    ' or less, the data stays committed but none of the steps below run, so there
                    ' is no posting, logging, refresh or printing.
                    If HasHeader > 0 Then
                        ' With automatic posting for document type 9, the invoice is posted using
                        ' its code, net total and branch.
                        If GetPostDoc("9") = True Then
                            ClsPoAcc.ValdationPostDoc(9, TxtID.Text, GetDisNo(TxtNet.Text), BranchID)
                        Else
                            ' Without automatic posting, the invoice is posted only when the
                            ' ViewMovementsEntry lookup for this number, branch, financial year
                            ' and type 9 returns non-empty text.
                            If GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 9).ToString <> "" Then ClsPoAcc.ValdationPostDoc(9, TxtID.Text, GetDisNo(TxtNet.Text), BranchID)

                        End If
                        BTNENABLEDTRUE()
                        ' Approved Zacat
                        If ZacatApprovedInvoice = "True" And New2 = False Then
                            If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                                ' Only the computer whose uppercase name equals ClsZCsr.DeviceName
                                ' sends. On any other machine the invoice is saved but not sent.
                                If ClsZCsr.DeviceName = My.Computer.Name.ToUpper Then
                                    If ConnectToInternet() = True Then
                                        ' While StatusFinised is True, this block is skipped, so a
                                        ' later save in the same run does not start another send.
                                        If ClsZactSend.StatusFinised = False Then
                                            Dim Approv As Boolean = False
                                            ' ZacatApprovedTypeInvoice 0 sends every invoice. A
                                            ' setting of 1 sends only type value "010000", and 2
                                            ' sends only "020000". Any other setting sends
                                            ' nothing.
                                            If ZacatApprovedTypeInvoice = 0 Then
                                                Approv = True
                                            ElseIf ZacatApprovedTypeInvoice = 1 Then
                                                If CmbTypeInvoiceVat.SelectedValue = "010000" Then Approv = True

                                            ElseIf ZacatApprovedTypeInvoice = 2 Then
                                                If CmbTypeInvoiceVat.SelectedValue = "020000" Then Approv = True

                                            End If
                                            If Approv = True Then
                                                ClsZactSend.TypeInv = CmbTypeInvoiceVat.SelectedValue
                                                ClsZactSend.TypeDoc = 9
                                                ClsZactSend.TypeBranID = BranchID
                                                ' StatusFinised is set before SendData runs, so it
                                                ' is already True while sending is in progress.
                                                ClsZactSend.StatusFinised = True
                                                ClsZactSend.SendData()

                                            End If

                                        End If
                                    End If

                                End If
                            End If
                        End If
                        ' New invoices log an addition with code 0, reload the number list for
                        ' branch and form value 9, and move to the last record. Replaced invoices
                        ' log an edit instead.
                        If New2 = False Then
                            SaveAllTransfer("إضافة فاتورة مبيعات", 16, 0, TxtInvoiceNo.Text, BranchID)
                            FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "9", LisNo, TxtInvoiceNo.Text, PermissionString)
                            BTNLASTRECORD()
                            Beep()
                        Else

                            ' The edit log records the amount, record, date and row count held
                            ' from before the edit, together with the new net total and date.
                            SaveAllTransferDoc("تعديل فاتورة مبيعات", 16, 1, TxtInvoiceNo.Text, BranchID, GetDisNo(AmountBefer), GetDisNo(TxtNet.Text), RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                            ' LisNo is pointed at this invoice's number before ListNoShow, so the
                            ' saved invoice stays on screen instead of the form jumping to the
                            ' last record.
                            LisNo.Text = TxtInvoiceNo.Text
                            ListNoShow()
                        End If

                        ' Both the SMS and the email use key "18", separate from document type 9
                        ' and log code 16.
                        SendMobile("18") 'FRM Send SMS
                        SendEmails("18") 'FRM Send Email
                        ' Undo is cleared again on success, so a value left by the payment dialog
                        ' cannot cancel the next save.
                        Undo = ""
                        ' Printing runs only when PrintInvoice is "True", after logging and
                        ' notifications.
                        If PrintInvoice = "True" Then BTNPRINTED()
                        BtnNew.Focus()

                    End If

                Catch ex As Exception
                    ' Any failure before the commit undoes the delete, header, lines and payment
                    ' together. A failure after the commit leaves the saved invoice in place. The
                    ' exception is shown and not rethrown.
                    If Tran.Connection IsNot Nothing Then Tran.Rollback()
                    ' Only the exception message is shown. For a new invoice, TxtID and
                    ' TxtInvoiceNo may already hold numbers allocated at Lab1. Because New2 is
                    ' unchanged, saving again allocates them afresh.
                    MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using
    End Sub

#End Region

End Class
