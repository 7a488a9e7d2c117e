' Saves the purchase invoice shown on the form as one SQL Server transaction: the header goes
' through the Insert_AllInvoices stored procedure and each grid row through
' Insert_AllInvoicesDetails, all on one connection and one reused command. When X is True,
' Delete_AllInvioces runs first for the current InvoiceCode and the same code is then inserted
' again. When X is False, a new InvoiceCode is fetched, and a new invoice number too if the number
' box is read-only. Only after the commit does the method post the document, log the action,
' refresh the list, send notifications and update item prices, all from values still on the form.
' The fixed value 12 ties this form's records to one document type in every insert, lookup and
' post.
Imports System.Data.SqlClient

Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. Every value comes from form controls and shared
    ''' fields such as BranchID, FinancialID, CalnderID and ProTax. On success it writes TxtID,
    ''' TxtInvoiceNo.ReadOnly and LisNo back to the form, and the next call depends on them.
    ''' </summary>
    Sub SaveRecord()
        Using Sqlcon As New SqlConnection(SqlConstring)
            ' Open and BeginTransaction sit outside the Try, so a failure here is not caught by
            ' the Catch below and goes to the caller with no message box.
            Sqlcon.Open()
            ' The delete, the header insert and every detail insert all run under this
            ' transaction, so none of them is visible to other connections until the Commit
            ' further down.
            Dim Transaction As SqlTransaction = Sqlcon.BeginTransaction
            Using Sqlcom As New SqlCommand
                Dim iResult As Integer
                Sqlcom.Connection = Sqlcon
                Sqlcom.Transaction = Transaction
                ' The same command object is reused for all three procedures. Only CommandText and
                ' the parameter collection change between steps, so connection, transaction and
                ' command type must stay as set here.
                Sqlcom.CommandType = CommandType.StoredProcedure
                Try
                    ' Only the X = True branch adds a parameter before the header insert. That is
                    ' why the collection is cleared again before the header parameters are built.
                    If X = True Then
                        Sqlcom.CommandText = "Delete_AllInvioces"
                        Sqlcom.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' CInt throws on an empty or non-numeric TxtID. The Catch then rolls back
                        ' the transaction, which is still empty at this point, and shows the
                        ' message.
                        Sqlcom.Parameters(0).Value = CInt(TxtID.Text)
                        iResult = Sqlcom.ExecuteNonQuery
                    ElseIf X = False Then
' Retry target: a header insert that affects no rows jumps back here, so both numbers are fetched
' again and the whole parameter list is rebuilt from the Clear below.
Start:
                        ' The new InvoiceCode is written into TxtID. Every later step reads it
                        ' from there: header, each detail row, posting and logging.
                        TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
                        ' A user-typed invoice number is kept as it is. Only a read-only box gets
                        ' a number from MaxRecord8, filtered by FrmValue 12, the current BranchID
                        ' and FinancialID.
                        If TxtInvoiceNo.ReadOnly = True Then
                            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 12, "BranchID", BranchID, "FinancialID", FinancialID)
                        End If
                    End If

                    ' Parameters are read back by position, so the index used with Parameters(n)
                    ' must match the order of the Add calls. Inserting a new parameter means
                    ' renumbering every index after it, including the copy of index 10 into
                    ' @SupplyInDate.
                    Sqlcom.Parameters.Clear()
                    Sqlcom.CommandText = "Insert_AllInvoices"
                    Sqlcom.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(0).Value = TxtID.Text
                    Sqlcom.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(1).Value = TxtInvoiceNo.Text
                    Sqlcom.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' CmbTypeInvoice index 0 sends the CmbFund value as @CashierID and a blank
                    ' @DueDate. Any other index sends 0 and DTDue's text. The same index also goes
                    ' out as @PayType.
                    If CmbTypeInvoice.SelectedIndex = 0 Then
                        Sqlcom.Parameters(2).Value = CmbFund.SelectedValue
                    Else
                        Sqlcom.Parameters(2).Value = 0
                    End If
                    Sqlcom.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(3).Value = BranchID
                    Sqlcom.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Or evaluates both tests. Either empty text or no selected value, e.g. a name
                    ' typed that is not in the list, sends 0 as @PrCuID, while @CustomerName below
                    ' still carries the typed text.
                    If CmbNameProvider.Text = "" Or CmbNameProvider.SelectedValue Is Nothing Then
                        Sqlcom.Parameters(4).Value = 0
                    Else
                        Sqlcom.Parameters(4).Value = CmbNameProvider.SelectedValue
                    End If
                    Sqlcom.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' With X False the logged-in user is stored. With X True, UserOldNo is kept
                    ' only when ChangeUserNo is the string "True"; any other text, including
                    ' "true" in another case, stores UserLoginID.
                    If X = False Then
                        Sqlcom.Parameters(5).Value = UserLoginID
                    ElseIf X = True Then
                        If ChangeUserNo = "True" Then
                            Sqlcom.Parameters(5).Value = UserOldNo
                        Else
                            Sqlcom.Parameters(5).Value = UserLoginID
                        End If
                    End If
                    Sqlcom.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(6).Value = FinancialID
                    ' Dates go out as the controls' display text in NVarChar parameters, so the
                    ' stored form follows each picker's format and not a DateTime value.
                    Sqlcom.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                    If CmbTypeInvoice.SelectedIndex = 0 Then
                        Sqlcom.Parameters(7).Value = ""
                    Else
                        Sqlcom.Parameters(7).Value = DTDue.Text
                    End If
                    Sqlcom.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(8).Value = TxtProvNo.Text
                    Sqlcom.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(9).Value = DtProvdDate.Text
                    Sqlcom.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(10).Value = DTInvoice.Text
                    Sqlcom.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' @DateHi gets the invoice date run through ConvertDateCalendarH when
                    ' CalnderID is 0 and through ConvertDateCalendarG for any other value. @DateGr
                    ' above always gets DTInvoice's own text.
                    If CalnderID = 0 Then
                        Sqlcom.Parameters(11).Value = ConvertDateCalendarH(DTInvoice.Text)
                    Else
                        Sqlcom.Parameters(11).Value = ConvertDateCalendarG(DTInvoice.Text)
                    End If
                    Sqlcom.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' The three money totals and the tax total pass through GetDisNo before being
                    ' sent as Money, rather than the raw text of the boxes.
                    Sqlcom.Parameters(12).Value = GetDisNo(TxtTotals.Text)
                    Sqlcom.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(13).Value = GetDisNo(TxtDiscountAmount.Text)
                    Sqlcom.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(14).Value = GetDisNo(TxtNet.Text)
                    Sqlcom.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(15).Value = TxtNote.Text
                    Sqlcom.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(16).Value = False
                    Sqlcom.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(17).Value = CmbUpdatePrice.SelectedIndex
                    Sqlcom.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(18).Value = CmbTypeInvoice.SelectedIndex
                    Sqlcom.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Val reads the leading number and gives 0 for empty text, so "" becomes 0 and
                    ' "35x" becomes 35, and neither throws.
                    Sqlcom.Parameters(19).Value = Val(TxtOrderNo.Text)
                    Sqlcom.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' 12 is this form's document type. It must stay equal to the 12 used in
                    ' MaxRecord8, GetPostDoc, ValdationPostDoc, GetEnter10 and FILLCOMBOBOXUSER8,
                    ' or saved invoices would not be found by those calls.
                    Sqlcom.Parameters(20).Value = 12
                    Sqlcom.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(21).Value = CmbNameProvider.Text
                    Sqlcom.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(22).Value = 1
                    Sqlcom.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' @QutationID receives the list position of CmbPayments, not a selected value,
                    ' so it depends on the order of that combo's items.
                    Sqlcom.Parameters(23).Value = CmbPayments.SelectedIndex
                    Sqlcom.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(24).Value = 0
                    Sqlcom.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(25).Value = ""
                    Sqlcom.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(26).Value = 0
                    Sqlcom.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(27).Value = False
                    Sqlcom.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(28).Value = 0
                    Sqlcom.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(29).Value = 0
                    Sqlcom.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(30).Value = 0
                    Sqlcom.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(31).Value = TxtTime.Text
                    Sqlcom.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Cost center and currency are sent as the combos' SelectedValue objects,
                    ' unlike the provider, which is guarded for an empty selection.
                    Sqlcom.Parameters(32).Value = CmbCostCenter.SelectedValue
                    Sqlcom.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(33).Value = 0
                    Sqlcom.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(34).Value = 0
                    Sqlcom.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(35).Value = 0
                    Sqlcom.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(36).Value = 0
                    Sqlcom.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(37).Value = 0
                    Sqlcom.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(38).Value = 0
                    Sqlcom.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(39).Value = 0
                    Sqlcom.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(40).Value = 0
                    Sqlcom.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(41).Value = 0
                    Sqlcom.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(42).Value = 0
                    Sqlcom.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(43).Value = ""
                    Sqlcom.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(44).Value = ""
                    Sqlcom.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(45).Value = 0
                    Sqlcom.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(46).Value = GetDisNo(TxtTaxTotal.Text)
                    Sqlcom.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(47).Value = 0
                    Sqlcom.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(48).Value = TxtTaxNo.Text
                    Sqlcom.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(49).Value = 0
                    Sqlcom.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(50).Value = 0
                    Sqlcom.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(51).Value = ""
                    Sqlcom.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(52).Value = DBNull.Value
                    Sqlcom.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' @SupplyInDate copies the value already placed at index 10, which is @DateGr,
                    ' the invoice date text. Moving the @DateGr Add call would silently change
                    ' this value.
                    Sqlcom.Parameters(53).Value = Sqlcom.Parameters(10).Value
                    Sqlcom.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(54).Value = TxtCheckNo.Text
                    Sqlcom.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(55).Value = DtCheck.Text
                    Sqlcom.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(56).Value = CmbCurr.SelectedValue
                    Sqlcom.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                    ' The transfer rate is rounded to four places before sending, e.g. "3.75129"
                    ' gives Val 3.75129 and 3.7513.
                    Sqlcom.Parameters(57).Value = Math.Round(Val(TxtPriceTransfer.Text), 4)
                    Sqlcom.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(58).Value = 0
                    Sqlcom.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(59).Value = TxtMobielNo.Text
                    Sqlcom.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(60).Value = TxtAddress.Text
                    Sqlcom.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(61).Value = ""
                    Sqlcom.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(62).Value = TxtCardNo.Text
                    Sqlcom.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(63).Value = ""
                    Sqlcom.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(64).Value = 0
                    Sqlcom.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(65).Value = 0
                    Sqlcom.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(66).Value = 0
                    Sqlcom.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(67).Value = TxtRefNo.Text
                    Sqlcom.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(68).Value = TxtContractNo.Text
                    Sqlcom.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(69).Value = ""
                    Sqlcom.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(70).Value = 0
                    Sqlcom.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(71).Value = DBNull.Value
                    Sqlcom.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(72).Value = TxtContractDetail.Text
                    Sqlcom.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(73).Value = ChkBons.Checked
                    Sqlcom.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(74).Value = 0
                    Sqlcom.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(75).Value = ""
                    Sqlcom.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' @CategoryVatID is 3 when ProTax reads as 0 (including empty or non-numeric
                    ' text) and 2 otherwise. The same ProTax test drives the per-row tax code
                    ' below.
                    If Val(ProTax) = 0 Then
                        Sqlcom.Parameters(76).Value = 3
                    Else
                        Sqlcom.Parameters(76).Value = 2
                    End If
                    Sqlcom.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(77).Value = ChPayTax.Checked
                    Sqlcom.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(78).Value = 0

                    Sqlcom.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(79).Value = ""
                    Sqlcom.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(80).Value = ""
                    Sqlcom.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(81).Value = ""
                    Sqlcom.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(82).Value = False

                    Sqlcom.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(83).Value = ""
                    Sqlcom.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(84).Value = False

                    Sqlcom.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(85).Value = DBNull.Value
                    Sqlcom.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(86).Value = DBNull.Value

                    Sqlcom.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(87).Value = ""
                    Sqlcom.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(88).Value = ""
                    Sqlcom.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(89).Value = ""
                    Sqlcom.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(90).Value = ""
                    Sqlcom.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters(91).Value = 0

                    ' For the header, iResult is the affected-row count reported by the procedure.
                    ' It is overwritten by each detail insert, so after the loop it holds only the
                    ' last insert's count.
                    iResult = Sqlcom.ExecuteNonQuery
                    ' A zero or negative count matters only when X is False. With X True the
                    ' method carries on to the detail rows whatever the header reported.
                    If iResult <= 0 Then
                        If X = False Then
                            If TxtInvoiceNo.ReadOnly = True Then
                                ' A read-only number box means both numbers were generated, so the
                                ' method loops back to fetch them again and rebuild the insert.
                                ' Nothing in the loop counts attempts.
                                GoTo Start
                            Else
                                ' A typed invoice number is not regenerated, so the save stops
                                ' with no message. Leaving the Using blocks disposes the
                                ' connection, and the uncommitted transaction, including any
                                ' delete, is discarded.
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Detail parameters are added once and only their values change per row, so
                    ' indexes 0 to 33 below must follow this Add order exactly.
                    Sqlcom.Parameters.Clear()
                    Sqlcom.CommandText = "Insert_AllInvoicesDetails"
                    Sqlcom.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Sqlcom.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input

                    ' Each grid row is a separate execution of Insert_AllInvoicesDetails inside
                    ' the same transaction. An exception on any row rolls back the header and
                    ' every earlier row as well.
                    For Each row As DataGridViewRow In DGVINVOICE.Rows
                        ' The grid's blank entry row is skipped. For other rows, a cell whose
                        ' Value is Nothing makes ToString throw, which sends the whole save to the
                        ' Catch.
                        If Not row.IsNewRow Then
                            ' Every detail row gets the InvoiceCode from TxtID, the same value the
                            ' header was inserted with on this pass, including after a retry.
                            Sqlcom.Parameters(0).Value = TxtID.Text
                            Sqlcom.Parameters(1).Value = row.Cells("ItemID").Value.ToString
                            Sqlcom.Parameters(2).Value = row.Cells("UnitID").Value.ToString
                            Sqlcom.Parameters(3).Value = row.Cells("WarehouseID").Value.ToString
                            ' Quantities use Val on the cell value and the money columns use Val
                            ' on its text; both give 0 for empty content.
                            Sqlcom.Parameters(4).Value = Val(row.Cells("Quantity").Value)
                            Sqlcom.Parameters(5).Value = Val(row.Cells("QuantityBouns").Value)
                            Sqlcom.Parameters(6).Value = Val(row.Cells("QuantityFull").Value)
                            Sqlcom.Parameters(7).Value = Val(row.Cells("Price").Value.ToString)
                            Sqlcom.Parameters(8).Value = Val(row.Cells("TotalDetails").Value.ToString)
                            Sqlcom.Parameters(9).Value = Val(row.Cells("DiscountDetails").Value.ToString)
                            Sqlcom.Parameters(10).Value = Val(row.Cells("NetDetails").Value.ToString)
                            Sqlcom.Parameters(11).Value = Val(row.Cells("CostPrice").Value.ToString)
                            Sqlcom.Parameters(12).Value = 0
                            Sqlcom.Parameters(13).Value = row.Cells("OfferItem").Value.ToString
                            Sqlcom.Parameters(14).Value = row.Cells("ProductItem").Value.ToString
                            Sqlcom.Parameters(15).Value = row.Cells("SerialNo").Value.ToString
                            Sqlcom.Parameters(16).Value = row.Cells("NotesItem").Value.ToString
                            Sqlcom.Parameters(17).Value = Val(row.Cells("TaxDetails").Value.ToString)
                            Sqlcom.Parameters(18).Value = Val(row.Cells("TaxPerItem").Value.ToString)

                            Sqlcom.Parameters(19).Value = ""
                            Sqlcom.Parameters(20).Value = 0
                            Sqlcom.Parameters(21).Value = 0
                            Sqlcom.Parameters(22).Value = 0
                            Sqlcom.Parameters(23).Value = 0
                            Sqlcom.Parameters(24).Value = row.Cells("BatchNo").Value.ToString
                            Sqlcom.Parameters(25).Value = 0
                            Sqlcom.Parameters(26).Value = 0
                            Sqlcom.Parameters(27).Value = 0
                            Sqlcom.Parameters(28).Value = ""

                            Sqlcom.Parameters(29).Value = 0
                            Sqlcom.Parameters(30).Value = 0

                            ' Tax code choice: TaxPerItem 15 gives "S". TaxPerItem 0 with ProTax
                            ' "0" gives "Z". TaxPerItem 0 with ProTax "15" and cell "S" also gives
                            ' "Z". TaxPerItem 0 with ProTax "15" and cell "E" keeps "E". So "S" is
                            ' sent only when the row carries a positive tax rate.
                            If Val(row.Cells("TaxPerItem").Value.ToString) > 0 Then
                                Sqlcom.Parameters(31).Value = "S"
                            Else
                                If Val(ProTax) = 0 Then
                                    Sqlcom.Parameters(31).Value = "Z"
                                Else
                                    If row.Cells("TaxCode").Value.ToString = "S" Then
                                        Sqlcom.Parameters(31).Value = "Z"
                                    Else
                                        Sqlcom.Parameters(31).Value = row.Cells("TaxCode").Value.ToString
                                    End If
                                End If
                            End If

                            Sqlcom.Parameters(32).Value = ""
                            ' The 1-based grid position becomes @InvoiceItemID. The blank entry
                            ' row is last in the grid, so saved rows are numbered 1 to n with no
                            ' gaps.
                            Sqlcom.Parameters(33).Value = row.Index + 1
                            iResult = Sqlcom.ExecuteNonQuery
                        End If
                    Next
                    ' After Commit the transaction's Connection becomes Nothing. An error in the
                    ' follow-up steps below therefore reaches the Catch, skips Rollback and only
                    ' shows its message, and the saved invoice stays in the database.
                    Transaction.Commit()

                    ' iResult here is the last detail insert's count, or the header's if the grid
                    ' had no rows. Zero or less skips posting, logging, notifications and price
                    ' update even though the data is committed.
                    If iResult > 0 Then
                        ' With automatic posting on for type 12, the invoice is always posted with
                        ' its net amount. Otherwise it is re-posted only when GetEnter10 returns a
                        ' non-empty MoveID from ViewMovementsEntry for this invoice number,
                        ' branch, financial year and type 12.
                        If GetPostDoc("12") = True Then
                            ClsPoAcc.ValdationPostDoc(12, TxtID.Text, GetDisNo(TxtNet.Text), BranchID)
                        Else
                            If GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 12).ToString <> "" Then
                                ClsPoAcc.ValdationPostDoc(12, TxtID.Text, GetDisNo(TxtNet.Text), BranchID)
                            End If
                        End If
                        ' Locking the number box also means the next save with X False goes
                        ' through the read-only path at Start, which regenerates the invoice
                        ' number.
                        TxtInvoiceNo.ReadOnly = True
                        BTNENABLEDTRUE()
                        ' With X False the log gets action code 0, the number list is refilled
                        ' with the new invoice and the form moves to the last record. With X True
                        ' the log also receives AmountBefer, RecordBefer and DateBefer, set before
                        ' this method runs, together with the new net, row count and date.
                        If X = False Then
                            SaveAllTransfer("إضافة فاتوره مشتريات", 18, 0, TxtInvoiceNo.Text, BranchID)
                            FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "12", LisNo, TxtInvoiceNo.Text, PermissionString)
                            BTNLASTRECORD()
                            Beep()
                        Else
                            SaveAllTransferDoc("تعديل فاتوره مشتريات", 18, 1, TxtInvoiceNo.Text, BranchID, GetDisNo(AmountBefer), GetDisNo(TxtNet.Text), RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                            ' Setting LisNo to the saved number before ListNoShow keeps the form
                            ' on the invoice that was just rewritten.
                            LisNo.Text = TxtInvoiceNo.Text
                            ListNoShow()
                        End If
                        ' Notifications with code "20" and UpdatePriceItems run after both
                        ' branches, outside the transaction. A failure in any of them leaves the
                        ' invoice saved and only shows the exception message.
                        Call SendMobile("20")
                        Call SendEmails("20")
                        UpdatePriceItems()
                        BtnNew.Focus()
                    End If
                Catch ex As Exception
                    ' While the transaction is still pending, rolls back the delete, the header
                    ' and every detail row written in this pass together.
                    If Transaction.Connection IsNot Nothing Then
                        Transaction.Rollback()
                    End If
                    MessageBox.Show(ex.Message)
                End Try
            End Using
        End Using
    End Sub
End Class
