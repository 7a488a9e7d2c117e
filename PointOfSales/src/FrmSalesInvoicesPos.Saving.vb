' Saves a point-of-sale invoice in three stages. First, SaveRecord gets payment through a modal
' dialog for a cash sale, or makes sure a customer is chosen for a credit sale. It then numbers
' the invoice, fills the ClsXml e-invoice builder with supplier, customer and invoice data, and
' signs it when clearance is enabled. In one SQL transaction it inserts the header, one detail row
' per grid line plus rows from the DSJ joined-item table, and one payment row built from the
' form-level ObIn array. After commit it runs the follow-up steps (settings, printing, audit log,
' posting, transfer cleanup, sending for clearance) and resets the form for the next sale.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmSalesInvoicesPos
    Inherits System.Windows.Forms.Form


    Public Sub SaveRecord()
        ' The UUID is created before the ValJournal9 retry label. A retried header insert
        ' renumbers the invoice and rebuilds the XML, but keeps this same UUID for both
        ' ClsXml.GuidUUID and the @UUID parameter. CType throws if CreateUUID returns something
        ' that cannot be converted to a Guid.
        Dim idUUid As Guid = CType(Clsmain.CreateUUID(), Guid)
        ' Undo is cleared before any dialog opens, so a value of "1" seen after ShowDialog can
        ' only come from this save attempt.
        Undo = ""
        ' The net total goes through Clsmain.GetDisNo, the same conversion used for every money
        ' value sent below, and is shown on the customer display before payment starts.
        DisplayLEDCustomerWelcome("T", Clsmain.GetDisNo(TxtNet.Text))
        ' For a cash sale, AccFID becomes the cashier's own account when CashierPosID is set.
        ' Otherwise it is looked up in MainData for this branch. AccFID is later sent as
        ' @CashierID, and only for cash sales.
        If RBCash.Checked = True Then
            If CashierPosID <> "0" Then
                AccFID = CashierPosID
            Else
                AccFID = Clsmain.GetEnter8("MainData", "MDCode", "MNotes", "0", "MFrmValue", 0, "MBranchID", BranchID)
            End If
            ' The payment dialog is prefilled with the net amount and the table, mobile and card
            ' numbers typed on the form, so the cashier does not enter them twice.
            Dim d As New FrmPaymentInvoicePosSub
            d.NetInv = Clsmain.GetDisNo(TxtNet.Text)
            d.TxtSiteNo.Text = TxtTableNo.Text
            d.TxtMobileNo.Text = TxtMobielNo.Text
            d.TxtCardNo.Text = TxtCardNo.Text
            ' Preset the payment type from the order tag if this is a transfer
            If IsTransferMode() Then
                d.PresetPaymentType = GetTransferPaymentType()
            End If
            ' ShowDialog is modal, so the Undo check below runs only after the dialog closes. If
            ' it was cancelled, SaveRecord exits before any number is taken, any XML is signed or
            ' any database write happens. Undo is reset so that the next save is not cancelled
            ' too.
            d.ShowDialog()
            If Undo = "1" Then
                Undo = ""
                Exit Sub
            End If
        Else
            ' A credit sale needs a customer. If none is selected yet, the credit dialog is shown.
            ' A cancel exits, and still having no customer afterwards shows a message and exits.
            ' If a customer was already chosen, no dialog appears.
            If Val(CustomerID) = 0 Then

                Dim d As New FrmPaymentInvoicePosCredit
                d.ShowDialog()
                If Undo = "1" Then
                    Undo = ""
                    Exit Sub
                End If
                If Val(CustomerID) = 0 Then
                    MessageBox.Show(Clsmain.GetMsg("CmbCustomerN"), Clsmain.GetMsg("HeaderRepN"))
                    Exit Sub
                End If
            End If
        End If
        ' Called once, before the retry label. A retried header insert therefore reuses whatever
        ' joined-item state this leaves for the later loop over
        ' DSJ.Tables("ViewQuantityProdectN").
        GetJoinItems()
' Retry target. When the header insert reports no affected rows, the transaction is rolled back
' and control jumps here. The jump leaves both Using blocks, which disposes the command and
' connection; fresh numbers are then taken, the XML is rebuilt and a new connection and
' transaction are opened.
ValJournal9:
        ' InvoiceCode is the next value over the whole AllInvoices table. InvoiceID is the next
        ' value within FrmValue 9, this branch and this financial year. Both are written to text
        ' boxes because the XML, the inserts and the post-save steps all read them from there.
        TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
        TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 9, "BranchID", BranchID, "FinancialID", FinancialID)
        ' Supplier data for the e-invoice comes from the company profile in ClsCom, with the
        ' identity type fixed to CRN.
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
        ClsXml.SupIdentityId = ClsCom.CompCRNNo

        ' A registered customer (non-zero CustomerID) supplies the buyer fields from ClsCust. A
        ' walk-in sale takes them from the text boxes on the form. In both cases the country is
        ' fixed to "SA".
        If Val(CustomerID) <> 0 Then
            ClsXml.CusIdentityId = ClsCust.CustomerIdnNo
            ClsXml.CusIdentityType = ClsCust.CustomerTypeCodeNo
            ClsXml.CusVAT = ClsCust.CustomerTaxNo
            ClsXml.CusRegistrationName = ClsCust.CustomerName
            ClsXml.CusStreetName = ClsCust.CustomerAddress
            ClsXml.CusBuildingNumber = ClsCust.CustomerBulidNo
            ClsXml.CusPlotIdentification = ClsCust.CustomerExtraNo
            ClsXml.CusCitySubdivisionName = ClsCust.CustomerDistrict
            ClsXml.CusCityName = ClsCust.CustomerCity
            ClsXml.CusPostalZone = ClsCust.CustomerZip
            ClsXml.CusCountry = "SA"
        Else
            ClsXml.CusIdentityId = TxtIdNo.Text
            ' The identity type code is looked up in InvoiceIndentifyType by the number in
            ' TxtTypeIdnitityNo. When the lookup yields "---", "OTH" is used instead, so the XML
            ' never carries "---" as the type.
            Dim Typeid As String = Clsmain.GetEnter4("InvoiceIndentifyType", "IndTypeCode", "ID", Val(TxtTypeIdnitityNo.Text))
            If Typeid = "---" Then
                ClsXml.CusIdentityType = "OTH"
            Else
                ClsXml.CusIdentityType = Typeid
            End If
            ClsXml.CusVAT = TxtTaxNo.Text
            ClsXml.CusRegistrationName = TxtCustomerName.Text
            ClsXml.CusStreetName = TxtAddress.Text
            ClsXml.CusBuildingNumber = TxtBulidNo.Text
            ClsXml.CusPlotIdentification = TxtSubNo.Text
            ClsXml.CusCitySubdivisionName = TxtDist.Text
            ' Only the city id is typed on the form. The city name for the XML is read from the
            ' CityNameArb column of Cities.
            ClsXml.CusCityName = Clsmain.GetEnter4("Cities", "CityNameArb", "CityID", TxtCityID.Text)
            ClsXml.CusPostalZone = TxtZip.Text
            ClsXml.CusCountry = "SA"

        End If

        ' The payment means code is 10 for a cash sale and 30 for a credit sale. It follows the
        ' same RBCash choice that sets @PayType and @UpdatePrice below.
        If RBCash.Checked = True Then
            ClsXml.PaymentMeanID = 10
        Else
            ClsXml.PaymentMeanID = 30
        End If
        ' The XML invoice id joins the branch code and the branch-scoped number. For example,
        ' BranchCodeNo "B1" and invoice number 57 give "B1-57".
        ClsXml.InvoiceID = BranchCodeNo & "-" & TxtInvoiceNo.Text
        ' The issue and delivery dates both come from DTInvoice. The time comes from the clock,
        ' and the trailing Z is copied literally because Z is not a .NET format specifier:
        ' 14:05:09 becomes "14:05:09Z".
        ClsXml.InDate = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
        ClsXml.InTime = Format(Convert.ToDateTime(Date.Now), "HH:mm:ssZ")
        ClsXml.InDateDelivery = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
        ClsXml.GuidUUID = idUUid
        ' Fixed values for an ordinary sale, as opposed to a return: type code "388", category 2
        ' and reason "0".
        ClsXml.InvoiceTypeCode = "388"
        ClsXml.CategoryID = 2
        ClsXml.ReasonTypasID = "0"

        ' The clearance path runs only when the year's flag is the string "True" and a production
        ' token exists. The same test is repeated for @InvQrCode and @ClearanceStatus, so all
        ' three places must keep the same condition or the stored QR and status will disagree with
        ' what was signed.
        If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
            ' The PrInvoiceHash input is computed from the branch, document type "9", this invoice
            ' number and the VAT type selected for the sale.
            ClsXml.PrInvoiceHash = Clsmain.GetHashInvoice(BranchID, "9", TxtInvoiceNo.Text, CmbTypeInvoiceVat.SelectedValue)
            ClsXml.BiSecurityToken = ClsZCsr.ProdOnboardToken
            ClsXml.BiSecuritySecret = ClsZCsr.ProdOnboardSecret
            ClsXml.PrivateKey = ClsZCsr.PrivateKey
            ' The XML is built from the invoice grid, using the VAT type with "0" appended:
            ' "010000" becomes "0100000". An empty _currentHash afterwards is treated as a signing
            ' failure. The error from _ErrorSigned is shown and SaveRecord exits before any
            ' transaction is opened, so nothing is saved.
            ClsXml.ReportInvoiceTax(DGVINVOICE, CmbTypeInvoiceVat.SelectedValue & "0", BranchID, "9")
            If ClsXml._currentHash = "" Then
                MessageBox.Show(Clsmain.GetMsg("NotSaveInvoiceErrorXml") & vbCrLf & ClsXml._ErrorSigned, Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End If
        Else
            ' Without clearance, the previous sale's hash, QR string and signed XML are cleared so
            ' that none of them carries over to this invoice.
            ClsXml._currentHash = ""
            ClsXml._qrCodeString = ""
            ClsXml._SignedInvoice64 = ""
        End If
        ' Runs after signing and before the transaction. TxtOrderNo is read afterwards for the
        ' notes and for @OrderPosNo.
        GetOrderNo()


        ' One connection, one transaction and one command object serve all three stored
        ' procedures. The header, the detail rows and the payment row are therefore committed or
        ' rolled back together.
        Using conn As New SqlConnection(SqlConstring)
            conn.Open()
            Dim tran As SqlTransaction = conn.BeginTransaction
            Using cmd As New SqlCommand
                cmd.Connection = conn
                cmd.Transaction = tran
                cmd.CommandType = CommandType.StoredProcedure
                Dim x As Integer
                Try
                    ' Parameters are added in order and then set by position. Adding, removing or
                    ' reordering any Add call shifts every later index. Each Add must stay next to
                    ' the index it fills, and the order must match the procedure's parameter list.
                    cmd.Parameters.Clear()
                    cmd.CommandText = "Insert_AllInvoices"
                    ' Text box values are bound to Int parameters and converted when the command
                    ' runs. Non-numeric text raises an exception there, which the Catch block
                    ' turns into a rollback and a message.
                    cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(0).Value = TxtID.Text
                    cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(1).Value = TxtInvoiceNo.Text
                    cmd.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Only cash sales record a cashier account; credit sales send 0.
                    If RBCash.Checked = True Then
                        cmd.Parameters(2).Value = AccFID
                    Else
                        cmd.Parameters(2).Value = 0
                    End If

                    cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(3).Value = BranchID
                    cmd.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(4).Value = Val(CustomerID)
                    cmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(5).Value = UserLoginID
                    cmd.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(6).Value = FinancialID
                    cmd.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                    cmd.Parameters(7).Value = ""
                    cmd.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(8).Value = 0
                    cmd.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(9).Value = ""
                    cmd.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' @DateGr is today's date from the system clock, not the date in DTInvoice.
                    ' @SupplyInDate copies it, and the TLV QR code parses it back, so its
                    ' "yyyy/MM/dd" form must stay parseable by Convert.ToDateTime.
                    cmd.Parameters(10).Value = Format(Now, "yyyy/MM/dd")
                    cmd.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' CalnderID picks which converter fills @DateHi: 0 uses ConvertDateCalendarH,
                    ' and any other value uses ConvertDateCalendarG.
                    If CalnderID = 0 Then
                        cmd.Parameters(11).Value = Clsmain.ConvertDateCalendarH(Format(Now, "yyyy/MM/dd"))
                    Else
                        cmd.Parameters(11).Value = Clsmain.ConvertDateCalendarG(Format(Now, "yyyy/MM/dd"))
                    End If
                    cmd.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters(12).Value = Clsmain.GetDisNo(TxtTotals.Text)
                    cmd.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters(13).Value = Clsmain.GetDisNo(TxtDiscountAmount.Text)
                    cmd.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters(14).Value = Clsmain.GetDisNo(TxtNet.Text)
                    cmd.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                    ' The note text depends on TypeCloseOrder and the UI language. "0" gives the
                    ' order type plus the order number, and "1" gives a fixed internal-order text.
                    ' Any other language or TypeCloseOrder value leaves it empty. For example,
                    ' en-Us with RBOFF checked and order 12 gives "Order External", a line break,
                    ' then " Order No : 12".
                    Dim Notes = ""
                    If TypeCloseOrder = "0" Then
                        If currentLanguage = "ar-Sa" Then
                            If RBON.Checked = True Then
                                Notes = "طلب محلي" & vbCrLf & " رقم الطلب : " & TxtOrderNo.Text
                            ElseIf RBOFF.Checked = True Then
                                Notes = "طلب سفري" & vbCrLf & " رقم الطلب : " & TxtOrderNo.Text
                            ElseIf RBDE.Checked = True Then
                                Notes = "طلب توصيل" & vbCrLf & " رقم الطلب : " & TxtOrderNo.Text
                            End If
                            ' The table or site number is appended only when it is a positive
                            ' number, so an empty or zero TxtTableNo adds nothing.
                            If Val(TxtTableNo.Text) > 0 Then
                                Notes = Notes & " | رقم الجلسة : " & TxtTableNo.Text
                            End If
                        ElseIf currentLanguage = "en-Us" Then
                            If RBON.Checked = True Then
                                Notes = "Order Internal" & vbCrLf & " Order No : " & TxtOrderNo.Text
                            ElseIf RBOFF.Checked = True Then
                                Notes = "Order External" & vbCrLf & " Order No : " & TxtOrderNo.Text
                            ElseIf RBDE.Checked = True Then
                                Notes = "Order Delivery" & vbCrLf & " Order No : " & TxtOrderNo.Text
                            End If
                            If Val(TxtTableNo.Text) > 0 Then
                                Notes = Notes & " | Site No : " & TxtTableNo.Text
                            End If
                        End If
                    ElseIf TypeCloseOrder = "1" Then
                        If currentLanguage = "ar-Sa" Then
                            Notes = "طلب محلي"
                            If Val(TxtTableNo.Text) > 0 Then
                                Notes = Notes & " | رقم الجلسة : " & TxtTableNo.Text
                            End If
                        ElseIf currentLanguage = "en-Us" Then
                            Notes = "Order Internal"

                            If Val(TxtTableNo.Text) > 0 Then
                                Notes = Notes & " | Site No : " & TxtTableNo.Text
                            End If
                        End If
                    End If
                    ' The department name, when set, is added on a new line after the order text.
                    If DepartmentName <> "" Then
                        Notes = Notes & vbCrLf & DepartmentName
                    End If
                    ' In Transfer Mode: add order transfer reference to invoice notes
                    If IsTransferMode() Then
                        cmd.Parameters(15).Value = " رقم الطلب : " & TransferOrderID
                    Else
                        cmd.Parameters(15).Value = Notes
                    End If
                    cmd.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                    ' A new invoice is always inserted with @Done set to False.
                    cmd.Parameters(16).Value = False
                    cmd.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Cash and credit map to different codes: @UpdatePrice is 3 for cash and 0 for
                    ' credit, and @PayType is 0 for cash and 1 for credit.
                    If RBCash.Checked = True Then
                        cmd.Parameters(17).Value = 3
                    Else
                        cmd.Parameters(17).Value = 0
                    End If
                    cmd.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                    If RBCash.Checked = True Then
                        cmd.Parameters(18).Value = 0
                    Else
                        cmd.Parameters(18).Value = 1
                    End If
                    cmd.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(19).Value = 0
                    cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' FrmValue 9 marks this document type. The same 9 scopes MaxRecord8 numbering,
                    ' GetHashInvoice, GetPostDoc, ValdationPostDoc and ClsZactSend.TypeDoc, so all
                    ' of them must change together.
                    cmd.Parameters(20).Value = 9
                    cmd.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    cmd.Parameters(21).Value = TxtCustomerName.Text
                    cmd.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' @PriceID stores the position of the chosen price list in CmbPrice, not its
                    ' value. With nothing selected it is -1.
                    cmd.Parameters(22).Value = CmbPrice.SelectedIndex
                    cmd.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(23).Value = 0
                    cmd.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(24).Value = 0
                    cmd.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(25).Value = ""
                    cmd.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(26).Value = Val(SalesmanID)
                    cmd.Parameters.Add("@Bookmark", SqlDbType.Bit).Direction = ParameterDirection.Input
                    ' @Bookmark is the reverse of CloseOrderPos. Only the exact string "False"
                    ' gives True, and any other value gives False. The strings "True" and "False"
                    ' are converted to bits when the command runs.
                    If CloseOrderPos = "False" Then
                        cmd.Parameters(27).Value = "True"
                    Else
                        cmd.Parameters(27).Value = "False"
                    End If
                    cmd.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters(28).Value = 0
                    cmd.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' @BonusPercent receives the number typed in TxtPersonNo.
                    cmd.Parameters(29).Value = Val(TxtPersonNo.Text)
                    cmd.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(30).Value = 0
                    cmd.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' @TimeIN has no seconds. When the TLV QR code rebuilds the time from it,
                    ' 14:05 becomes "14:05:00".
                    cmd.Parameters(31).Value = Format(Now, "HH:mm")
                    cmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(32).Value = Val(CostCenterPosID)
                    cmd.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(33).Value = 0
                    cmd.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(34).Value = Val(TxtCarNo.Text)
                    cmd.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(35).Value = 0
                    cmd.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(36).Value = DepartmentID
                    cmd.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input

                    ' In transfer mode the source order id also goes into @DeliveryID as a number,
                    ' alongside the text reference in @ReferenceNo. Otherwise @DeliveryID is 0.
                    If IsTransferMode() Then
                        cmd.Parameters(37).Value = Val(TransferOrderID)
                    Else
                        cmd.Parameters(37).Value = 0
                    End If
                    cmd.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(38).Value = 0
                    cmd.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(39).Value = Val(TxtOrderNo.Text)
                    cmd.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(40).Value = Val(TxtTableNo.Text)
                    cmd.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' The order type is coded 1 for RBON, 2 for RBOFF and 3 for RBDE, matching the
                    ' values later stored in My.Settings.OrderNo. If none of the three is checked,
                    ' no value is assigned here.
                    If RBON.Checked = True Then
                        cmd.Parameters(41).Value = 1
                    ElseIf RBOFF.Checked = True Then
                        cmd.Parameters(41).Value = 2
                    ElseIf RBDE.Checked = True Then
                        cmd.Parameters(41).Value = 3
                    End If
                    cmd.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' TypeCloseOrder, which also chose the note format above, is stored
                    ' numerically in @TypeReturn.
                    cmd.Parameters(42).Value = Val(TypeCloseOrder)
                    cmd.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(43).Value = BooKDate
                    cmd.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(44).Value = BookTime
                    cmd.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(45).Value = 0
                    cmd.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters(46).Value = Clsmain.GetDisNo(TxtTaxTotal.Text)
                    cmd.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters(47).Value = 0
                    cmd.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(48).Value = TxtTaxNo.Text
                    cmd.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' The customer points value comes from GetPointCustomer("Di").
                    cmd.Parameters(49).Value = GetPointCustomer("Di")
                    cmd.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(50).Value = 0
                    cmd.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(51).Value = TxtWaybillNo.Text
                    cmd.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                    ' The image QR column is left NULL. The QR payload is stored as text in
                    ' @InvQrCode instead.
                    cmd.Parameters(52).Value = DBNull.Value
                    cmd.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(53).Value = cmd.Parameters(10).Value
                    cmd.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(54).Value = ""
                    cmd.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(55).Value = ""
                    cmd.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(56).Value = DBNull.Value
                    cmd.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters(57).Value = 0
                    cmd.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(58).Value = 0
                    cmd.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(59).Value = TxtMobielNo.Text
                    cmd.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                    cmd.Parameters(60).Value = TxtAddress.Text
                    cmd.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(61).Value = TxtIdNo.Text
                    cmd.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(62).Value = TxtCardNo.Text
                    cmd.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(63).Value = TxtCopenDiscount.Text
                    cmd.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(64).Value = 0
                    cmd.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(65).Value = 0
                    cmd.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(66).Value = 0
                    cmd.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    If IsTransferMode() Then
                        cmd.Parameters(67).Value = TransferOrderID
                    Else
                        cmd.Parameters(67).Value = ""
                    End If
                    cmd.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(68).Value = ""
                    cmd.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(69).Value = CmbTypeInvoiceVat.SelectedValue
                    cmd.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(70).Value = 0

                    cmd.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                    cmd.Parameters(71).Value = idUUid
                    cmd.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                    cmd.Parameters(72).Value = ""

                    cmd.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                    cmd.Parameters(73).Value = False
                    cmd.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(74).Value = 0
                    cmd.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(75).Value = TxtEmailCus.Text

                    cmd.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' @CategoryVatID is 2 when BranchProTax is 1, and 3 for any other value.
                    ' BranchProTax also steers the per-line tax code below.
                    If Val(BranchProTax) = 1 Then
                        cmd.Parameters(76).Value = 2
                    Else
                        cmd.Parameters(76).Value = 3
                    End If

                    cmd.Parameters.Add("@PaidTaxProvider", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Boolean True bound to an Int parameter is converted to 1.
                    cmd.Parameters(77).Value = True

                    cmd.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(78).Value = 0
                    ' The hash and XML columns are written empty here, even on the clearance path.
                    ' Only the QR text and the clearance status carry clearance results into the
                    ' row.
                    cmd.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                    cmd.Parameters(79).Value = ""
                    cmd.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                    cmd.Parameters(80).Value = ""
                    cmd.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
                    ' With clearance, the QR text is the one produced while signing. Otherwise a
                    ' TLV Base64 string is built from the company name, the VAT number, a
                    ' timestamp and the net and tax amounts already bound at @NetInv and
                    ' @TaxAmount. The timestamp is made from @DateGr and @TimeIN, so a TimeIN of
                    ' 09:30 yields a timestamp ending "T09:30:00Z".
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        cmd.Parameters(81).Value = ClsXml._qrCodeString
                    Else
                        cmd.Parameters(81).Value = ClsTlv.ToBase64QrString(ClsCom.CompanyName, ClsCom.CompVatNo, Format(Convert.ToDateTime(cmd.Parameters(10).Value), "yyyy-MM-dd") & "T" & Format(Convert.ToDateTime(cmd.Parameters(31).Value), "HH:mm:ss") & "Z", cmd.Parameters(14).Value, cmd.Parameters(46).Value)
                    End If
                    cmd.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                    cmd.Parameters(82).Value = False
                    cmd.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                    cmd.Parameters(83).Value = ""
                    cmd.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                    ' The row is marked not yet cleared (False) when the clearance path ran, and
                    ' True when no clearance applies.
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        cmd.Parameters(84).Value = False
                    Else
                        cmd.Parameters(84).Value = True
                    End If
                    cmd.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' An empty or zero country id is stored as NULL rather than 0; the city id
                    ' below follows the same rule.
                    If Val(TxtCountryID.Text) = 0 Then

                        cmd.Parameters(85).Value = DBNull.Value
                    Else

                        cmd.Parameters(85).Value = Val(TxtCountryID.Text)
                    End If
                    cmd.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                    If Val(TxtCityID.Text) = 0 Then

                        cmd.Parameters(86).Value = DBNull.Value
                    Else

                        cmd.Parameters(86).Value = Val(TxtCityID.Text)
                    End If

                    cmd.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    cmd.Parameters(87).Value = TxtDist.Text
                    cmd.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(88).Value = TxtBulidNo.Text
                    cmd.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(89).Value = TxtSubNo.Text
                    cmd.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(90).Value = TxtZip.Text

                    cmd.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(91).Value = Val(TxtTypeIdnitityNo.Text)
                    ' The header's affected-row count decides between retrying and going on to the
                    ' detail rows. A count of zero or less rolls back and jumps to ValJournal9 for
                    ' new numbers.
                    x = cmd.ExecuteNonQuery
                    If x <= 0 Then
                        tran.Rollback()
                        GoTo ValJournal9
                    Else
                        ' Thirty-four detail parameters are declared once and reused for every
                        ' row. Grid rows and joined-item rows both set all thirty-four before each
                        ' execute, so no value carries over from the previous row.
                        cmd.Parameters.Clear()
                        cmd.CommandText = "Insert_AllInvoicesDetails"
                        cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input

                        cmd.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input

                        cmd.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input

                        cmd.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input

                        ' The grid's placeholder new row is skipped. Every other row calls
                        ' .ToString on its cell values, so a cell holding Nothing throws and rolls
                        ' back the whole invoice through the Catch block.
                        For Each r As DataGridViewRow In DGVINVOICE.Rows
                            If Not r.IsNewRow Then
                                cmd.Parameters(0).Value = TxtID.Text
                                cmd.Parameters(1).Value = r.Cells("ItemID").Value.ToString
                                cmd.Parameters(2).Value = r.Cells("UnitID").Value.ToString
                                cmd.Parameters(3).Value = r.Cells("WarehouseID").Value.ToString
                                cmd.Parameters(4).Value = Val(r.Cells("Quantity").Value.ToString)
                                cmd.Parameters(5).Value = Val(r.Cells("QuantityBouns").Value.ToString)
                                cmd.Parameters(6).Value = Val(r.Cells("QuantityFull").Value.ToString)
                                cmd.Parameters(7).Value = Val(r.Cells("Price").Value.ToString)
                                cmd.Parameters(8).Value = Val(r.Cells("TotalDetails").Value.ToString)
                                cmd.Parameters(9).Value = Val(r.Cells("DiscountDetails").Value.ToString)
                                cmd.Parameters(10).Value = Val(r.Cells("NetDetails").Value.ToString)
                                cmd.Parameters(11).Value = Val(r.Cells("CostPrice").Value.ToString)
                                cmd.Parameters(12).Value = Val(r.Cells("OtherPrice").Value.ToString)

                                cmd.Parameters(13).Value = r.Cells("OfferItem").Value.ToString
                                cmd.Parameters(14).Value = r.Cells("ProductItem").Value.ToString
                                ' Grid rows always send an empty @SerialNo.
                                cmd.Parameters(15).Value = ""

                                cmd.Parameters(16).Value = r.Cells("NotesItem").Value.ToString
                                cmd.Parameters(17).Value = Val(r.Cells("TaxDetails").Value.ToString)
                                cmd.Parameters(18).Value = Val(r.Cells("TaxPerItem").Value.ToString)
                                cmd.Parameters(19).Value = r.Cells("ItemSpID").Value.ToString
                                cmd.Parameters(20).Value = 0
                                cmd.Parameters(21).Value = 0
                                cmd.Parameters(22).Value = r.Cells("EmployeeID").Value.ToString
                                cmd.Parameters(23).Value = 0
                                cmd.Parameters(24).Value = r.Cells("BatchNo").Value.ToString
                                ' A row whose St column is 2 is stored with @SpecialNo 0. Other
                                ' rows keep their SNo value.
                                If Val(r.Cells("St").Value.ToString) = 2 Then
                                    cmd.Parameters(25).Value = 0
                                Else
                                    cmd.Parameters(25).Value = Val(r.Cells("SNo").Value.ToString)
                                End If

                                cmd.Parameters(26).Value = Val(r.Cells("QuantityS").Value.ToString)
                                cmd.Parameters(27).Value = Val(r.Cells("PriceS").Value.ToString)
                                cmd.Parameters(28).Value = r.Cells("SGroNo").Value.ToString
                                cmd.Parameters(29).Value = 0
                                cmd.Parameters(30).Value = 0
                                ' Tax code rules: a positive item tax rate gives "S". With a zero
                                ' rate, BranchProTax 0 gives "O". Otherwise a grid code of "S" is
                                ' changed to "Z" and any other grid code is kept. For example,
                                ' rate 0, BranchProTax 1 and grid code "E" stores "E".
                                If Val(r.Cells("TaxPerItem").Value.ToString) > 0 Then
                                    cmd.Parameters(31).Value = "S"
                                Else
                                    If Val(BranchProTax) = 0 Then
                                        cmd.Parameters(31).Value = "O"
                                    Else
                                        If r.Cells("TaxCode").Value.ToString() = "S" Then
                                            cmd.Parameters(31).Value = "Z"
                                        Else
                                            cmd.Parameters(31).Value = r.Cells("TaxCode").Value.ToString()
                                        End If
                                    End If
                                End If
                                cmd.Parameters(32).Value = ""
                                ' @InvoiceItemID is the grid row index plus one, a 1-based line
                                ' number. The joined-item loop restarts at 1, so numbers can
                                ' repeat between the two groups.
                                cmd.Parameters(33).Value = r.Index + 1

                                ' Each detail insert's row count is stored in x and then
                                ' overwritten. Only the payment insert's count reaches the x > 0
                                ' test after commit; a detail row aborts the save only by
                                ' throwing.
                                x = cmd.ExecuteNonQuery
                            End If
                        Next
                        ' Joined-item rows from DSJ are inserted as extra detail lines with zero
                        ' price, total, discount and net. Their cost goes into both @CostPrice and
                        ' @OtherPrice, and the parent join id and unit go into @ProductItem and
                        ' @UnitSpID.
                        For i As Integer = 0 To DSJ.Tables("ViewQuantityProdectN").Rows.Count - 1
                            cmd.Parameters(0).Value = TxtID.Text
                            cmd.Parameters(1).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("ItemIDJ")
                            cmd.Parameters(2).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("UnitIDJ")
                            cmd.Parameters(3).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("WareHouseIDJ")
                            cmd.Parameters(4).Value = Val(DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("QuantityJ"))
                            cmd.Parameters(5).Value = 0
                            cmd.Parameters(6).Value = Val(DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("QuantityFullJ"))
                            cmd.Parameters(7).Value = 0
                            cmd.Parameters(8).Value = 0
                            cmd.Parameters(9).Value = 0
                            cmd.Parameters(10).Value = 0
                            cmd.Parameters(11).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("CostPriceJ")
                            cmd.Parameters(12).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("CostPriceJ")
                            cmd.Parameters(13).Value = 0
                            cmd.Parameters(14).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("JoinItemID")
                            cmd.Parameters(15).Value = ""
                            cmd.Parameters(16).Value = ""
                            cmd.Parameters(17).Value = 0
                            ' For joined items, the AmountVan column fills @TaxPerItem and the
                            ' Quantity column fills @SpeciaQty. @EmployeeID comes from EmpID
                            ' rather than from a grid cell.
                            cmd.Parameters(18).Value = Val(DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("AmountVan"))
                            cmd.Parameters(19).Value = ""
                            cmd.Parameters(20).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("JoinUnitID")
                            cmd.Parameters(21).Value = 0
                            cmd.Parameters(22).Value = EmpID
                            cmd.Parameters(23).Value = 0
                            cmd.Parameters(24).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("BatchNoJ")
                            cmd.Parameters(25).Value = 0
                            cmd.Parameters(26).Value = Val(DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("Quantity"))
                            cmd.Parameters(27).Value = 0
                            cmd.Parameters(28).Value = ""
                            cmd.Parameters(29).Value = 0
                            cmd.Parameters(30).Value = 0
                            cmd.Parameters(31).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i).Item("TaxCode")
                            cmd.Parameters(32).Value = ""
                            cmd.Parameters(33).Value = i + 1
                            x = cmd.ExecuteNonQuery
                        Next
                        ' The payment row uses the same command and transaction. Its thirty-nine
                        ' parameters are filled mostly from ObIn, which holds the amounts,
                        ' accounts and notes shared at form level.
                        cmd.Parameters.Clear()
                        cmd.CommandText = "Insert_AllInvoicesPayment"
                        cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@NameSales", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@MobileSales", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@AccCashID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@AccCheckID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@PaymentInv", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@RemainInv", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@AmountCash", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@AmountVBank", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@AddressSales", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@PaymentAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@RemainAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@ChangeAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@AccChangeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@PointAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@ComissCard", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@AmountCashNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@AmountVBankNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@ChangeAmountNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@AmountPointNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@RetunChangeID", SqlDbType.Int).Direction = ParameterDirection.Input

                        cmd.Parameters.Add("@RoundAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@BankCardTypeID", SqlDbType.Int).Direction = ParameterDirection.Input

                        cmd.Parameters.Add("@BookingAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@BookNoID", SqlDbType.Int).Direction = ParameterDirection.Input

                        cmd.Parameters.Add("@NetInvFc", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input

                        cmd.Parameters.Add("@ComissPerTax", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@ComissTax", SqlDbType.Money).Direction = ParameterDirection.Input
                        ' For a credit sale, ObIn indexes 0 to 22 are zeroed so that amounts from
                        ' an earlier payment dialog do not reach the payment row.
                        If RBCash.Checked = False Then
                            For i As Integer = 0 To 22
                                ObIn(i) = 0
                            Next
                        End If
                        cmd.Parameters(0).Value = BranchID
                        cmd.Parameters(1).Value = FinancialID
                        cmd.Parameters(2).Value = TxtID.Text
                        cmd.Parameters(3).Value = TxtInvoiceNo.Text
                        cmd.Parameters(4).Value = ""
                        cmd.Parameters(5).Value = ""
                        cmd.Parameters(6).Value = ""

                        ' The cash account is sent only when the cash amount ObIn(0) is non-zero.
                        ' The card or bank account is sent only when ObIn(1) is positive.
                        ' Otherwise each is sent as 0, which is always the case for a credit sale
                        ' after the zeroing above.
                        If ObIn(0) <> 0 Then
                            cmd.Parameters(7).Value = ObIn(2)
                        Else
                            cmd.Parameters(7).Value = 0
                        End If
                        If ObIn(1) > 0 Then
                            cmd.Parameters(8).Value = ObIn(3)
                        Else
                            cmd.Parameters(8).Value = 0
                        End If
                        cmd.Parameters(9).Value = Val(ObIn(4))
                        cmd.Parameters(10).Value = Val(ObIn(5))
                        ' A credit sale records the whole net as @AmountCash and as @RemainAmount.
                        ' For example, a credit invoice with net 115 stores 115 in both, and the
                        ' other amounts are 0.
                        If RBCash.Checked = True Then
                            cmd.Parameters(11).Value = Val(ObIn(0))
                        Else
                            cmd.Parameters(11).Value = Clsmain.GetDisNo(TxtNet.Text)
                        End If
                        cmd.Parameters(12).Value = Val(ObIn(1))
                        ' The payment row's @FrmValue is 1, not the 9 used on the header.
                        cmd.Parameters(13).Value = 1
                        cmd.Parameters(14).Value = ""
                        cmd.Parameters(15).Value = ""
                        cmd.Parameters(16).Value = ""

                        cmd.Parameters(17).Value = ""
                        cmd.Parameters(18).Value = ""
                        cmd.Parameters(19).Value = Val(ObIn(8))
                        If RBCash.Checked = True Then
                            cmd.Parameters(20).Value = Val(ObIn(9))
                        Else
                            cmd.Parameters(20).Value = Clsmain.GetDisNo(TxtNet.Text)
                        End If
                        cmd.Parameters(21).Value = Val(ObIn(6))
                        cmd.Parameters(22).Value = Val(ObIn(7))
                        cmd.Parameters(23).Value = Val(ObIn(11))
                        cmd.Parameters(24).Value = Val(ObIn(10))

                        ' ObIn(12) to ObIn(18) are passed without Val, because they include the
                        ' four note texts. The slots are: cash note, bank note, change note,
                        ' points note, then change-return id, rounding amount and bank card type.
                        cmd.Parameters(25).Value = ObIn(12)
                        cmd.Parameters(26).Value = ObIn(13)
                        cmd.Parameters(27).Value = ObIn(14)
                        cmd.Parameters(28).Value = ObIn(15)
                        cmd.Parameters(29).Value = ObIn(16)
                        cmd.Parameters(30).Value = ObIn(17)
                        cmd.Parameters(31).Value = ObIn(18)
                        ' ObIn(19) and ObIn(20) fill @BookingAmount and @BookNoID.
                        ' Foreign-currency net and transfer are fixed at 0 and the currency is
                        ' NULL. ObIn(21) and ObIn(22) fill the card commission tax rate and
                        ' amount.
                        cmd.Parameters(32).Value = Val(ObIn(19))
                        cmd.Parameters(33).Value = Val(ObIn(20))
                        cmd.Parameters(34).Value = 0
                        cmd.Parameters(35).Value = 0
                        cmd.Parameters(36).Value = DBNull.Value
                        cmd.Parameters(37).Value = Val(ObIn(21))
                        cmd.Parameters(38).Value = Val(ObIn(22))
                        x = cmd.ExecuteNonQuery
                        ' The transaction is committed before x is tested, so the three inserts
                        ' stay saved even when the payment count is zero. In that case the
                        ' follow-up steps below are skipped and the form is not reset.
                        tran.Commit()
                        If x > 0 Then
                            ' The order type used for this sale is saved in My.Settings using the
                            ' same 1/2/3 codes as @TypeOrderPos, and persisted immediately.
                            If RBON.Checked = True Then
                                My.Settings.OrderNo = "1"
                            ElseIf RBOFF.Checked = True Then
                                My.Settings.OrderNo = "2"
                            ElseIf RBDE.Checked = True Then
                                My.Settings.OrderNo = "3"
                            End If
                            My.Settings.Save()
                            ' Printing runs only after commit, so a print failure cannot undo the
                            ' sale.
                            If PrintAuto Then
                                BTNPRINTED()
                            End If
                            ' An audit entry with code 16 is written for the new invoice number
                            ' and branch.
                            Clsmain.SaveAllTransfer("إضافة فاتورة مبيعات", 16, 0, TxtInvoiceNo.Text, BranchID)
                            UpdateCloseInvoiceSite()
                            ' The invoice is posted to accounts only when posting is enabled for
                            ' document type 9 and CloseOrderPos is "True", the same flag that
                            ' stored @Bookmark as False.
                            If Clsmain.GetPostDoc("9") And CloseOrderPos = "True" Then
                                ClsPoAcc.ValdationPostDoc(9, TxtID.Text, Clsmain.GetDisNo(TxtNet.Text), BranchID)
                            End If
                            ' In Transfer Mode: mark the source order as Done (invoice created successfully)
                            If IsTransferMode() Then
                                ' The source order is marked done only on this success path. The
                                ' helper receives the same command object used for the inserts.
                                UpdateElectronicOrderDone(cmd)
                            End If
                            ' Automatic sending requires all of the following: the approval flag,
                            ' clearance enabled with a production token, this machine's
                            ' upper-cased name equal to the registered device name, an internet
                            ' connection, and no send already in progress.
                            If ZacatApprovedInvoice = "True" Then
                                If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                                    If ClsZCsr.DeviceName = My.Computer.Name.ToUpper Then
                                        If Clsmain.ConnectToInternet Then
                                            If ClsZactSend.StatusFinised = False Then
                                                Dim Valflage = False
                                                ' ZacatApprovedTypeInvoice picks which invoices are
                                                ' sent. 0 sends every type, 1 sends only VAT type
                                                ' "010000", and 2 sends only "020000". Any other
                                                ' value sends nothing.
                                                If ZacatApprovedTypeInvoice = 0 Then
                                                    Valflage = True
                                                ElseIf ZacatApprovedTypeInvoice = 1 Then
                                                    If CmbTypeInvoiceVat.SelectedValue = "010000" Then
                                                        Valflage = True
                                                    End If
                                                ElseIf ZacatApprovedTypeInvoice = 2 Then
                                                    If CmbTypeInvoiceVat.SelectedValue = "020000" Then
                                                        Valflage = True
                                                    End If
                                                End If
                                                If Valflage Then
                                                    ClsZactSend.TypeInv = CmbTypeInvoiceVat.SelectedValue
                                                    ClsZactSend.TypeDoc = 9
                                                    ClsZactSend.TypeBranID = BranchID
                                                    ' StatusFinised is set to True before SendData
                                                    ' starts. While it stays True, later sales skip the
                                                    ' automatic send instead of starting a second one.
                                                    ClsZactSend.StatusFinised = True
                                                    ClsZactSend.SendData()
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' The number of the saved invoice is locked against editing.
                            TxtInvoiceNo.ReadOnly = True
                            ' In Transfer Mode: refresh electronic orders report and clear mode
                            If IsTransferMode() Then
                                ' Transfer mode is cleared only after the report refresh, and only
                                ' on success. A failed or cancelled save leaves the transfer
                                ' context in place for another try.
                                RefreshElectronicOrdersReport()
                                ClearTransferMode()
                            End If
                            ' Buttons are re-enabled and the beep confirms the save. NEWRECORD
                            ' then resets the form for the next sale; it is reached only when the
                            ' payment insert affected rows.
                            BTNENABLEDTRUE()
                            Beep()
                            NEWRECORD()
                        End If
                    End If
                Catch ex As Exception
                    ' Any exception in the inserts rolls back all three procedures together. The
                    ' error is shown but not rethrown, and the form keeps the sale.
                    If tran.Connection IsNot Nothing Then
                        ' After Commit the transaction's Connection is Nothing. An exception from
                        ' a post-commit step, such as printing, posting or sending, therefore
                        ' skips this rollback and only shows its message, and the sale stays
                        ' saved.
                        tran.Rollback()
                    End If
                    MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using
    End Sub


End Class
