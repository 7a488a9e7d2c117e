' Saves the current point-of-sale order as one invoice: a header row through the
' Insert_AllInvoices procedure, then one detail row per qualifying grid line through
' Insert_AllInvoicesDetails. Both run on one connection and one SqlTransaction, so the header and
' its lines are committed together or rolled back together. Invoice numbers are read before the
' transaction opens. If the header insert reports no affected rows, control jumps back, reads
' fresh numbers and tries again. After a successful commit the method may print, records the
' action through SaveAllTransfer, locks the invoice number, may call GetSaveExit and closes the
' form.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports PointOfSales.ClsReportItemReOrder

Partial Public Class FrmSalesInvoicesLocalPos
    Inherits Form

    Sub SaveRecord()
        ' This sits above the CheckNo label, so it runs once per call and is not repeated when a
        ' failed header insert jumps back to retry.
        DisplayLEDCustomerWelcome("T", GetDisNo(TxtNet.Text))
CheckNo:
        ' Both numbers are read outside the transaction. The header insert is the only check that
        ' they are still usable, and a zero or negative row count there sends control back to this
        ' line for new values.
        TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
        ' The value 29 is the same form value sent as @FrmValue, and the filter also uses BranchID
        ' and FinancialID. The invoice number is therefore counted within this form type, branch
        ' and financial period.
        TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 29, "BranchID", BranchID,
                                    "FinancialID", FinancialID)

        ' This is called on every pass, including retries, and before TxtOrderNo is read for the
        ' @Note text and for @OrderPosNo.
        GetOrderNo()

        ' The header and every detail insert share this connection and the transaction begun
        ' below, so nothing is visible to other sessions until the commit.
        Using drConnection As New SqlConnection(SqlConstring)
            drConnection.Open()
            Dim drTran As SqlTransaction = drConnection.BeginTransaction()
            Using Com As New SqlCommand
                Com.Connection = drConnection
                Com.Transaction = drTran
                Com.CommandType = CommandType.StoredProcedure

                ' This holds the rows-affected count. The header insert sets it first, and each
                ' detail insert then overwrites it, so the test after the commit sees only the
                ' last executed insert.
                Dim x As Integer

                Try
                    ' The command is new at this point, so clearing it only guarantees that
                    ' positional indexing starts at zero.
                    Com.Parameters.Clear()
                    Com.CommandText = "Insert_AllInvoices"
                    ' Each value is assigned by position right after its Add. The index in
                    ' Parameters(n) must equal the number of parameters added before it. Inserting
                    ' a parameter in the middle would shift every later index, including the copy
                    ' made into @SupplyInDate.
                    Com.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' The text is assigned to an Int parameter and is converted when the command
                    ' executes. Non-numeric text fails there and lands in the Catch block.
                    Com.Parameters(0).Value = TxtID.Text
                    Com.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(1).Value = TxtInvoiceNo.Text
                    Com.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(2).Value = CashierPosID
                    Com.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(3).Value = BranchID
                    Com.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' From here on, many header fields are fixed defaults (0, empty string or
                    ' DBNull) because this form sends no customer, due date or provider data.
                    Com.Parameters(4).Value = 0
                    Com.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(5).Value = UserLoginID
                    Com.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(6).Value = FinancialID
                    Com.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                    Com.Parameters(7).Value = ""
                    Com.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(8).Value = 0
                    Com.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(9).Value = ""
                    Com.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' Today's date is formatted as yyyy/MM/dd, for example 2024/03/07, and sent as
                    ' text. Parameter 53 later copies this same value.
                    Com.Parameters(10).Value = Format(Now, "yyyy/MM/dd")
                    Com.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' CalnderID picks the conversion: 0 uses ConvertDateCalendarH, and any other
                    ' value uses ConvertDateCalendarG. Both receive today's date after a round
                    ' trip through the yyyy/MM/dd string, which drops the time of day.
                    If CalnderID = 0 Then
                        Com.Parameters(11).Value = ConvertDateCalendarH(CDate(Format(Now, "yyyy/MM/dd")))
                    Else
                        Com.Parameters(11).Value = ConvertDateCalendarG(CDate(Format(Now, "yyyy/MM/dd")))
                    End If

                    Com.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' The three header amounts pass through GetDisNo from the displayed totals, so
                    ' the stored figures come from the form's text boxes rather than from a sum of
                    ' the grid.
                    Com.Parameters(12).Value = GetDisNo(TxtTotals.Text)
                    Com.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    Com.Parameters(13).Value = GetDisNo(TxtDiscountAmount.Text)
                    Com.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    Com.Parameters(14).Value = GetDisNo(TxtNet.Text)
                    Com.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                    Dim ss As String = ""
                    ' Only the exact culture names ar-Sa and en-Us produce text. For example,
                    ' en-Us with order 12 and table 4 gives " Order No : 12 | Site No : 4". Any
                    ' other language leaves the note empty before the department is appended.
                    If currentLanguage = "ar-Sa" Then
                        ss = " رقم الطلب : " & TxtOrderNo.Text & " | رقم الجلسة : " & TxtTableNo.Text
                    ElseIf currentLanguage = "en-Us" Then
                        ss = " Order No : " & TxtOrderNo.Text & " | Site No : " & TxtTableNo.Text
                    End If
                    ' A non-empty DepartmentName is added on a new line, or as the whole note when
                    ' the language matched neither case.
                    If DepartmentName <> "" Then
                        ss = ss & vbNewLine & DepartmentName
                    End If
                    Com.Parameters(15).Value = ss
                    Com.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                    ' The string "False" goes to a Bit parameter and is converted when the command
                    ' executes. The same applies to "True" for @Bookmark.
                    Com.Parameters(16).Value = "False"
                    Com.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(17).Value = 3
                    Com.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(18).Value = 0
                    Com.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(19).Value = 0
                    Com.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' This must stay in step with the 29 used when computing TxtInvoiceNo above.
                    Com.Parameters(20).Value = 29
                    Com.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    Com.Parameters(21).Value = ""
                    Com.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(22).Value = 0
                    Com.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(23).Value = 0
                    Com.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(24).Value = 0

                    Com.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(25).Value = ""

                    Com.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Val returns 0 for empty or non-numeric text, so a missing salesman, cost
                    ' center, order or table number is stored as 0 instead of raising an error.
                    Com.Parameters(26).Value = Val(SalesmanPosID)
                    Com.Parameters.Add("@Bookmark", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Com.Parameters(27).Value = "True"
                    Com.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                    Com.Parameters(28).Value = 0
                    Com.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' The number typed in TxtPersonNo is what fills @BonusPercent.
                    Com.Parameters(29).Value = Val(TxtPersonNo.Text)
                    Com.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(30).Value = 0
                    Com.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' The time-in and delivery date/time are all taken from Now at save time, so
                    ' they describe the moment of saving, not a scheduled delivery.
                    Com.Parameters(31).Value = Format(Now, "HH:mm")
                    Com.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(32).Value = Val(CostCenterPosID)
                    Com.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(33).Value = 0
                    Com.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(34).Value = 0
                    Com.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(35).Value = 0
                    Com.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' DepartmentID is sent as @PostionID and is the same department whose name may
                    ' be appended to the note.
                    Com.Parameters(36).Value = DepartmentID
                    Com.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(37).Value = 0
                    Com.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(38).Value = 0

                    Com.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(39).Value = Val(TxtOrderNo.Text)
                    Com.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(40).Value = Val(TxtTableNo.Text)
                    Com.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Unlike the surrounding zero defaults, the order type is fixed at 1 for every
                    ' invoice this form saves.
                    Com.Parameters(41).Value = 1
                    Com.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(42).Value = 0
                    Com.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(43).Value = Format(Now, "yyyy/MM/dd")

                    Com.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(44).Value = Format(Now, "HH:mm")
                    Com.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(45).Value = 0
                    Com.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' The header tax is the displayed tax total, not a recomputation from the
                    ' per-line TaxDetails values.
                    Com.Parameters(46).Value = GetDisNo(TxtTaxTotal.Text)
                    Com.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                    Com.Parameters(47).Value = 0
                    Com.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(48).Value = ""
                    Com.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                    Com.Parameters(49).Value = 0
                    Com.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(50).Value = 0
                    Com.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(51).Value = ""
                    Com.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                    ' DBNull.Value sends SQL NULL, which is different from the 0 or empty string
                    ' used for most other unused fields. The same holds for @CurrencyID, @UUID,
                    ' @CountryID and @CityID.
                    Com.Parameters(52).Value = DBNull.Value
                    Com.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' This copies the value of index 10 (@DateGr), so it relies on @DateGr staying
                    ' at that position.
                    Com.Parameters(53).Value = Com.Parameters(10).Value
                    Com.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(54).Value = ""
                    Com.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(55).Value = ""
                    Com.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(56).Value = DBNull.Value
                    Com.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                    Com.Parameters(57).Value = 0
                    Com.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(58).Value = 0
                    Com.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(59).Value = ""
                    Com.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                    Com.Parameters(60).Value = ""
                    Com.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(61).Value = ""
                    Com.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(62).Value = ""
                    Com.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(63).Value = ""
                    Com.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(64).Value = 0
                    Com.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(65).Value = 0
                    Com.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(66).Value = 0
                    Com.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(67).Value = ""
                    Com.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(68).Value = ""
                    Com.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(69).Value = ""
                    Com.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(70).Value = 0
                    Com.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                    Com.Parameters(71).Value = DBNull.Value
                    Com.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                    Com.Parameters(72).Value = ""
                    Com.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Com.Parameters(73).Value = CBool(False)
                    Com.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(74).Value = 0
                    Com.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(75).Value = ""
                    Com.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Val(BranchProTax) equal to 1 selects category 2, and any other value,
                    ' including empty text that Val reads as 0, selects 3.
                    If Val(BranchProTax) = 1 Then
                        Com.Parameters(76).Value = 2
                    Else
                        Com.Parameters(76).Value = 3
                    End If

                    Com.Parameters.Add("@PaidTaxProvider", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(77).Value = CBool(True)
                    Com.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(78).Value = 0
                    Com.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                    Com.Parameters(79).Value = ""
                    Com.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                    Com.Parameters(80).Value = ""
                    Com.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
                    Com.Parameters(81).Value = ""
                    Com.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Com.Parameters(82).Value = CBool(False)
                    Com.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                    Com.Parameters(83).Value = ""
                    Com.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                    ' The fields from @InvHashXml through @ClearanceStatus start empty or False
                    ' for a new invoice.
                    Com.Parameters(84).Value = False
                    Com.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(85).Value = DBNull.Value
                    Com.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(86).Value = DBNull.Value
                    Com.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    Com.Parameters(87).Value = ""
                    Com.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(88).Value = ""
                    Com.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(89).Value = ""
                    Com.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(90).Value = ""
                    Com.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(91).Value = 0

                    ' ExecuteNonQuery returns the number of rows affected, or -1 when the
                    ' procedure suppresses row counts. Both 0 and -1 fall into the
                    ' rollback-and-retry branch.
                    x = Com.ExecuteNonQuery()
                    If x <= 0 Then
                        drTran.Rollback()
                        ' Jumping back to CheckNo leaves both Using blocks, so the command and
                        ' connection are disposed before new numbers are read and a new connection
                        ' is opened.
                        GoTo CheckNo
                    Else
                        ' The same command is reused, so the detail inserts stay on the same
                        ' connection and transaction as the header.
                        Com.Parameters.Clear()
                        Com.CommandText = "Insert_AllInvoicesDetails"
                        ' These detail parameters are added once, before the loop, and only their
                        ' values change per row. Their order defines indexes 0 to 33 used inside
                        ' the loop.
                        Com.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' Rows are read straight from the grid cells. A cell whose Value is
                        ' Nothing makes .ToString throw, and the Catch block then rolls back the
                        ' header as well.
                        For Each r As DataGridViewRow In DGVINVOICE.Rows
                            ' The grid's empty new-row placeholder is skipped.
                            If Not r.IsNewRow Then
                                ' Only rows whose ProductItem reads as 0 through Val are saved.
                                ' Rows with any non-zero ProductItem are left out of this invoice.
                                If Val(r.Cells("ProductItem").Value.ToString) = "0" Then
                                    ' Every line is linked to the header through the same
                                    ' InvoiceCode that was just inserted.
                                    Com.Parameters(0).Value = TxtID.Text
                                    Com.Parameters(1).Value = r.Cells("ItemID").Value.ToString
                                    Com.Parameters(2).Value = r.Cells("UnitID").Value.ToString
                                    Com.Parameters(3).Value = r.Cells("WarehouseID").Value.ToString
                                    Com.Parameters(4).Value = Val(r.Cells("Quantity").Value.ToString)
                                    Com.Parameters(5).Value = Val(r.Cells("QuantityBouns").Value.ToString)
                                    Com.Parameters(6).Value = Val(r.Cells("QuantityFull").Value.ToString)
                                    Com.Parameters(7).Value = Val(r.Cells("Price").Value.ToString)
                                    Com.Parameters(8).Value = Val(r.Cells("TotalDetails").Value.ToString)
                                    Com.Parameters(9).Value = Val(r.Cells("DiscountDetails").Value.ToString)
                                    Com.Parameters(10).Value = Val(r.Cells("NetDetails").Value.ToString)
                                    Com.Parameters(11).Value = Val(r.Cells("CostPrice").Value.ToString)
                                    Com.Parameters(12).Value = Val(r.Cells("OtherPrice").Value.ToString)
                                    ' OfferItem, NotesItem, BatchNo and SGroNo are passed as raw
                                    ' text, while the numeric columns go through Val, so
                                    ' unparsable numbers become 0.
                                    Com.Parameters(13).Value = r.Cells("OfferItem").Value.ToString
                                    ' Because of the filter above, this is always 0 for rows that
                                    ' reach here.
                                    Com.Parameters(14).Value = Val(r.Cells("ProductItem").Value.ToString)
                                    Com.Parameters(15).Value = ""
                                    Com.Parameters(16).Value = r.Cells("NotesItem").Value.ToString
                                    Com.Parameters(17).Value = Val(r.Cells("TaxDetails").Value.ToString)
                                    Com.Parameters(18).Value = Val(r.Cells("TaxPerItem").Value.ToString)
                                    Com.Parameters(19).Value = ""
                                    Com.Parameters(20).Value = 0
                                    Com.Parameters(21).Value = 0
                                    ' EmpID comes from outside the row, so every line on the
                                    ' invoice gets the same employee.
                                    Com.Parameters(22).Value = EmpID
                                    Com.Parameters(23).Value = 0
                                    Com.Parameters(24).Value = r.Cells("BatchNo").Value.ToString
                                    Com.Parameters(25).Value = Val(r.Cells("SNo").Value.ToString)
                                    Com.Parameters(26).Value = Val(r.Cells("QuantityS").Value.ToString)
                                    Com.Parameters(27).Value = Val(r.Cells("PriceS").Value.ToString)
                                    Com.Parameters(28).Value = r.Cells("SGroNo").Value.ToString
                                    Com.Parameters(29).Value = 0
                                    Com.Parameters(30).Value = 0
                                    ' The tax code is chosen in order. A row tax rate above 0
                                    ' gives "S". Otherwise a BranchProTax of 0 gives "O".
                                    ' Otherwise a row code of "S" becomes "Z", and any other row
                                    ' code passes through. For example, a rate of 0, BranchProTax
                                    ' 1 and a row code "E" gives "E".
                                    If Val(r.Cells("TaxPerItem").Value.ToString) > 0 Then
                                        Com.Parameters(31).Value = "S"
                                    Else
                                        If Val(BranchProTax) = 0 Then
                                            Com.Parameters(31).Value = "O"
                                        Else
                                            If r.Cells("TaxCode").Value.ToString = "S" Then
                                                Com.Parameters(31).Value = "Z"
                                            Else
                                                Com.Parameters(31).Value = r.Cells("TaxCode").Value.ToString
                                            End If
                                        End If
                                    End If
                                    Com.Parameters(32).Value = ""
                                    ' The line number is the grid position plus one. Skipped rows
                                    ' leave gaps, so lines at grid indexes 0 and 2 are stored as 1
                                    ' and 3.
                                    Com.Parameters(33).Value = r.Index + 1
                                    ' Each insert overwrites x, and a detail insert returning 0
                                    ' does not stop the loop or roll back.
                                    x = Com.ExecuteNonQuery()
                                End If
                            End If
                        Next
                    End If
                    ' The commit runs whenever no exception occurred, whatever x holds. The x
                    ' check only decides whether the follow-up steps run.
                    drTran.Commit()
                    ' If no grid row qualified, x still holds the positive header count, so an
                    ' invoice with no lines still counts as saved here.
                    If x > 0 Then
                        If PrintAuto = True Then
                            ' Printing happens only after the commit, so a printing error cannot
                            ' undo the saved invoice. It would, however, reach the Catch block.
                            BTNPRINTEDC()
                        End If
                        ' The action is logged with the fixed Arabic description, code 205 and the
                        ' new invoice number for this branch.
                        SaveAllTransfer("إضافة طلب داخلي POS", 205, 0, TxtInvoiceNo.Text, BranchID)
                        ' The invoice number is locked once saved, and the form's buttons are
                        ' re-enabled through BTNENABLEDTRUE.
                        TxtInvoiceNo.ReadOnly = True
                        BTNENABLEDTRUE()
                        Beep()
                        ' GetSaveExit(1) runs only for users holding permission 629 in
                        ' PermissionString.
                        If HasPermission(PermissionString, 629) Then
                            GetSaveExit(1)
                        End If

                        ' The form closes after every successful save, whether or not the
                        ' permission step ran.
                        Close()


                    End If

                Catch ex As Exception
                    ' Any exception before the commit rolls back the header and all lines together.
                    ' The method then shows the error and returns without retrying, and the form
                    ' stays open with its data.
                    If drTran.Connection IsNot Nothing Then drTran.Rollback()
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try
            End Using
        End Using

    End Sub

End Class
