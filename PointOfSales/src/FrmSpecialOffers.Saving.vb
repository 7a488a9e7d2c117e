' Saves a special offer as one invoice header row plus one detail row per grid line, all inside a
' single SQL Server transaction. SaveRecord reuses one stored-procedure command three ways: in
' update mode it first deletes the stored invoice by its code, then it inserts the header through
' Insert_AllInvoices, then it inserts each non-placeholder row of DGVINVOICE through
' Insert_AllInvoicesDetails. The header carries form value 21, the same value this method passes
' with the FrmValue column when taking a new number and when refilling the record list. After the
' commit, Update_Mode chooses which helper calls follow, and ListNoShow reloads the display after
' an update.
Imports Classes
Imports System.Data.SqlClient
Partial Public Class FrmSpecialOffers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does the whole save in one transaction: delete (update only), header insert, detail inserts,
    ''' commit, then UI and helper calls. Errors inside the Try are rolled back and shown in a
    ''' message box. Errors while opening the connection or beginning the transaction happen before
    ''' the Try, so they reach the caller instead.
    ''' </summary>
    Public Sub SaveRecord()
        ' Declared outside the Try so the Catch can reach it; after Commit its Connection becomes
        ' Nothing, and the Catch tests exactly that.
        Dim TrSave As SqlClient.SqlTransaction
        ' Holds only the row count from the most recent ExecuteNonQuery, so each call overwrites
        ' the previous result.
        Dim RES As Integer
        ' The Using blocks dispose the command and the connection on every exit path, including
        ' the early Return below and exceptions.
        Using ConSave As New SqlConnection(SqlConstring)
            ' A newly constructed connection is always closed, so this opens it on every call.
            If ConSave.State = ConnectionState.Closed Then ConSave.Open()
            ' Every command below is enlisted in this transaction, so the delete of the old
            ' invoice and its reinsert succeed or fail together.
            TrSave = ConSave.BeginTransaction
            Using cmd As New SqlClient.SqlCommand
                With cmd
                    .Connection = ConSave
                    .Transaction = TrSave
                    .CommandType = CommandType.StoredProcedure
                    Try
                        ' Update mode replaces the invoice instead of editing it: the old row is
                        ' deleted, and the header and details are inserted again under the same
                        ' code from TxtID. CInt throws on a non-numeric TxtID, and that goes to
                        ' the Catch.
                        If Update_Mode Then
                            .CommandText = "Delete_AllInvioces"
                            .Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(0).Value = CInt(TxtID.Text)
                            RES = .ExecuteNonQuery()
                        ElseIf Update_Mode = False Then
' Retry target for the GoTo further down. Insert mode takes the invoice code from MaxRecord2. It
' takes the visible invoice number from MaxRecord8 only when the user cannot type one
' (TxtInvoiceNo read-only), passing form value 21, BranchID and FinancialID.
notfound:
                            TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
                            If TxtInvoiceNo.ReadOnly = True Then TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 21, "BranchID", BranchID, "FinancialID", FinancialID)
                        End If
                        ' Removes the delete's single parameter, so index 0 below is the first
                        ' header parameter. On a GoTo retry it also removes the previous attempt's
                        ' header parameters before they are rebuilt.
                        .Parameters.Clear()
                        .CommandText = "Insert_AllInvoices"
                        ' Values are assigned by position, so each Parameters(n) must match the
                        ' order of the Add calls; adding or removing one parameter shifts every
                        ' later index. Most header fields get fixed zeros, empty strings or
                        ' DBNull. Only the code, number, branch, user, financial period, dates,
                        ' times, name, combo choices and the two Val fields take values from the
                        ' form or session.
                        .Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(0).Value = TxtID.Text
                        .Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(1).Value = TxtInvoiceNo.Text
                        .Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(2).Value = 0
                        .Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(3).Value = BranchID
                        .Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(4).Value = 0
                        .Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' A new record stores UserLoginID. An update stores UserOldNo only when
                        ' ChangeUserNo is exactly the string "True"; otherwise it also stores
                        ' UserLoginID.
                        If Update_Mode = False Then .Parameters(5).Value = UserLoginID
                        If Update_Mode Then
                            If ChangeUserNo = "True" Then
                                .Parameters(5).Value = UserOldNo
                            Else
                                .Parameters(5).Value = UserLoginID
                            End If
                        End If
                        .Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(6).Value = FinancialID
                        .Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                        .Parameters(7).Value = ""
                        .Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(8).Value = ""
                        .Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(9).Value = ""
                        .Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        ' DateGr gets the picker text as entered. DateHi gets the same text
                        ' converted by ConvertDateCalendarH when CalnderID is 0, and by
                        ' ConvertDateCalendarG for any other value.
                        .Parameters(10).Value = DTInvoice.Text
                        .Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        If CalnderID = 0 Then
                            .Parameters(11).Value = ConvertDateCalendarH(DTInvoice.Text)
                        Else
                            .Parameters(11).Value = ConvertDateCalendarG(DTInvoice.Text)
                        End If
                        .Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(12).Value = 0
                        .Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(13).Value = 0
                        .Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(14).Value = 0
                        .Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                        ' The offer's name from TxtNameSp is stored in the header's Note column.
                        .Parameters(15).Value = TxtNameSp.Text
                        .Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                        .Parameters(16).Value = False
                        .Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' These store combo box positions, not item values, so reordering the
                        ' items in CmbPrice or CmbTypeInvoice changes what saved records mean; -1
                        ' is stored when nothing is selected.
                        .Parameters(17).Value = CmbPrice.SelectedIndex
                        .Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(18).Value = CmbTypeInvoice.SelectedIndex
                        .Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(19).Value = 0
                        .Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' Form value 21 matches the 21 passed to MaxRecord8 and the "21" passed to
                        ' FILLCOMBOBOXUSER8 in this method; keep all three equal when changing it.
                        .Parameters(20).Value = 21
                        .Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                        .Parameters(21).Value = ""
                        .Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(22).Value = 0
                        .Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(23).Value = 0
                        .Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(24).Value = 0
                        .Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        ' DTTo supplies DateEnd, while the DTInvoice date sits in DateGr above.
                        ' TxtTime and TxtToTime are stored in TimeIN and TimeDelivery below.
                        .Parameters(25).Value = DTTo.Text
                        .Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(26).Value = 0
                        .Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(27).Value = False
                        .Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                        ' Val reads only the leading number and ignores the rest, so "7abc" stores
                        ' 7, and an empty or non-numeric box stores 0 instead of raising an error.
                        .Parameters(28).Value = Val(TxtPriceIn.Text)
                        .Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(29).Value = Val(TxtQtyIn.Text)
                        .Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(30).Value = 0
                        .Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(31).Value = TxtTime.Text
                        .Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(32).Value = 0
                        .Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(33).Value = 0
                        .Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(34).Value = 0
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
                        .Parameters(44).Value = TxtToTime.Text
                        .Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(45).Value = 0
                        .Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(46).Value = 0
                        .Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                        .Parameters(47).Value = 0
                        .Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(48).Value = ""
                        .Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(49).Value = 0
                        .Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(50).Value = 0
                        .Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(51).Value = ""
                        .Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                        ' DBNull.Value reaches the procedure as SQL NULL, unlike the empty strings
                        ' and zeros used for most other unused fields.
                        .Parameters(52).Value = DBNull.Value
                        .Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        ' Copies whatever was already assigned to parameter 10 (DateGr), so this
                        ' line must stay after that assignment; placed earlier, it would copy
                        ' Nothing.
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
                        .Parameters(59).Value = ""
                        .Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                        .Parameters(60).Value = ""
                        .Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(61).Value = ""
                        .Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(62).Value = ""
                        .Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(63).Value = ""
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
                        .Parameters(69).Value = ""
                        .Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(70).Value = 0
                        .Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                        .Parameters(71).Value = DBNull.Value
                        .Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                        .Parameters(72).Value = ""
                        .Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                        .Parameters(73).Value = False
                        .Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(74).Value = 0
                        .Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(75).Value = ""
                        .Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(76).Value = 0
                        .Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
                        .Parameters(77).Value = True
                        .Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(78).Value = 0
                        .Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                        .Parameters(79).Value = ""
                        .Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                        .Parameters(80).Value = ""
                        .Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
                        .Parameters(81).Value = ""
                        .Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                        .Parameters(82).Value = False
                        .Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                        .Parameters(83).Value = ""
                        .Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                        .Parameters(84).Value = False
                        .Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(85).Value = DBNull.Value
                        .Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(86).Value = DBNull.Value
                        .Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                        .Parameters(87).Value = ""
                        .Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(88).Value = ""
                        .Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(89).Value = ""
                        .Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(90).Value = ""
                        .Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(91).Value = 0
                        ' For the header insert, RES is the count the procedure reports, which is
                        ' -1 if the procedure turns row counting off.
                        RES = .ExecuteNonQuery()
                        ' A count of 0 or less counts as a failed insert only for new records.
                        ' With a system-assigned number, control jumps back to notfound to take
                        ' new values and retry. With a typed number, Return leaves without
                        ' committing, and disposing the connection discards the open transaction.
                        ' In update mode, execution goes on to the details.
                        If RES <= 0 Then
                            If Not Update_Mode Then
                                If TxtInvoiceNo.ReadOnly = True Then
                                    GoTo notfound
                                Else
                                    Return
                                End If
                            End If
                        End If
                        ' Detail parameters are declared once, and only their values change per
                        ' row; each row sets every index from 0 to 33 before ExecuteNonQuery, so
                        ' no value from the previous row is left over.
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
                        ' Each grid row becomes one detail row under the code in TxtID, and the
                        ' grid's empty new-entry row is skipped. A cell whose Value is Nothing
                        ' makes .ToString throw; that reaches the Catch and rolls back everything,
                        ' including the delete in update mode.
                        For Each R As DataGridViewRow In DGVINVOICE.Rows
                            If CBool(R.IsNewRow) = False Then
                                .Parameters(0).Value = TxtID.Text
                                .Parameters(1).Value = CStr(R.Cells("ItemID").Value.ToString)
                                .Parameters(2).Value = CStr(R.Cells("UnitID").Value.ToString)
                                .Parameters(3).Value = CStr(R.Cells("WarehouseID").Value.ToString)
                                ' Quantities pass the raw cell value to Val, while the money
                                ' columns go through ToString first; in both cases non-numeric
                                ' content becomes 0.
                                .Parameters(4).Value = Val(R.Cells("Quantity").Value)
                                .Parameters(5).Value = Val(R.Cells("QuantityBouns").Value)
                                .Parameters(6).Value = Val(R.Cells("QuantityFull").Value)
                                .Parameters(7).Value = Val(R.Cells("Price").Value.ToString)
                                .Parameters(8).Value = Val(R.Cells("TotalDetails").Value.ToString)
                                .Parameters(9).Value = Val(R.Cells("DiscountDetails").Value.ToString)
                                .Parameters(10).Value = Val(R.Cells("NetDetails").Value.ToString)
                                .Parameters(11).Value = Val(R.Cells("CostPrice").Value.ToString)
                                .Parameters(12).Value = Val(R.Cells("OtherPrice").Value.ToString)
                                .Parameters(13).Value = R.Cells("OfferItem").Value.ToString
                                .Parameters(14).Value = R.Cells("ProductItem").Value.ToString
                                .Parameters(15).Value = CStr(R.Cells("SerialNo").Value.ToString)
                                .Parameters(16).Value = CStr(R.Cells("NotesItem").Value.ToString)
                                ' Tax amount and tax rate per item are fixed at 0, as are the
                                ' employee, commission, special-offer and return-invoice fields
                                ' further down.
                                .Parameters(17).Value = 0
                                .Parameters(18).Value = 0
                                .Parameters(19).Value = CStr(R.Cells("ItemSpID").Value.ToString)
                                .Parameters(20).Value = R.Cells("UnitSpID").Value.ToString
                                .Parameters(21).Value = CDbl(Val(R.Cells("QuantitySpFull").Value.ToString))
                                .Parameters(22).Value = 0
                                .Parameters(23).Value = 0
                                .Parameters(24).Value = CStr(R.Cells("BatchNo").Value.ToString)
                                .Parameters(25).Value = 0
                                .Parameters(26).Value = 0
                                .Parameters(27).Value = 0
                                .Parameters(28).Value = ""
                                .Parameters(29).Value = 0
                                .Parameters(30).Value = 0
                                .Parameters(31).Value = ""
                                .Parameters(32).Value = ""
                                ' InvoiceItemID is the 1-based grid position, so the third row
                                ' (Index 2) stores 3, and line numbers follow the grid order at
                                ' save time.
                                .Parameters(33).Value = R.Index + 1
                                RES = .ExecuteNonQuery()
                            End If
                        Next R
                        ' The commit comes before RES is checked, so the header and details are
                        ' kept even if the last detail insert reported 0 rows. From here on an
                        ' exception in the UI or helper calls skips the rollback, and the saved
                        ' data stays.
                        TrSave.Commit()
                        ' RES reflects only the last detail row, or the header insert when the
                        ' grid has no data rows; 0 or -1 skips every step below although the data
                        ' is already committed.
                        If RES > 0 Then
                            ' Locks the number once saved; because of that, a later insert-mode
                            ' save takes its number from MaxRecord8 instead of keeping a typed
                            ' one.
                            TxtInvoiceNo.ReadOnly = True
                            BTNENABLEDTRUE()
                            If Update_Mode = False Then
                                'Save Transfer
                                SaveAllTransfer("إضافة عرض خاص", 88, 0, TxtInvoiceNo.Text, BranchID)
                                FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "21", LisNo, TxtInvoiceNo.Text, PermissionString)
                                BTNLASTRECORD()
                                Beep()
                            Else
                                'Save Transfer
                                SaveAllTransferDoc("تعديل عرض خاص", 88, 1, TxtInvoiceNo.Text, BranchID, 0, 0, RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                                LisNo.Text = TxtInvoiceNo.Text
                                ListNoShow()
                            End If
                            BtnNew.Focus()
                            ' Undo is cleared only on this path; a save whose final RES is not
                            ' positive leaves it unchanged.
                            Undo = ""
                        End If
                    Catch ex As Exception
                        ' The rollback runs only while the transaction is still open. The exception
                        ' is shown to the user but not rethrown, so the caller cannot tell that the
                        ' save failed.
                        If TrSave.Connection IsNot Nothing Then TrSave.Rollback()
                        ' Only the message text is shown. Because the rollback also covers the
                        ' delete, a failure before the commit leaves the previously stored invoice
                        ' in place.
                        MsgBox(ex.Message)
                    End Try
                End With
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Runs LoadDispayInvoices and then RecordCount, in that order; SaveRecord calls it after an
    ''' update, once LisNo shows the saved number.
    ''' </summary>
    Public Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()
    End Sub
End Class
