' Saves a production plan order as one AllInvoices header row plus its detail rows, all inside a
' single SQL transaction on a new connection. When X is True, the rows stored under TxtID are
' first removed through Delete_AllInvioces and then written again under the same code. When X is
' False, codes come from MaxRecord2 and, if the number box is read-only, from MaxRecord8; a header
' insert that affects no rows sends control back to fetch fresh numbers. Detail rows come from
' DGVINVOICE and then DGVINVOICER, sharing one parameter set whose values are overwritten for each
' row. After the commit, the buttons, audit trail and record list on the form are refreshed,
' partly through ListNoShow.
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class FrmOrderProductionPlan
    Inherits Form

    ''' <summary>
    ''' Writes the header through Insert_AllInvoices, then one Insert_AllInvoicesDetails call per
    ''' grid row, and commits only after every call has run. Any exception in the Try block rolls
    ''' the whole set back, so a failed detail row leaves neither the header nor the earlier rows
    ''' behind. The method returns nothing; the user sees the outcome through the form's state or a
    ''' message box.
    ''' </summary>
    Sub SaveRecord()
        ' Holds the affected-row count of the latest ExecuteNonQuery. After the loops it reflects
        ' the last row written, or the header insert if both grids are empty, and it decides
        ' whether the post-commit UI updates run.
        Dim n As Integer
        ' The connection is opened and the transaction begun before the Try, so a failure to open
        ' or begin propagates to the caller with no rollback or message box.
        Dim CN As New SqlConnection
        CN.ConnectionString = SqlConstring
        If CN.State = ConnectionState.Closed Then CN.Open()
        Dim TR As SqlTransaction
        Dim CMD As New SqlCommand
        CMD.Connection = CN
        ' Every command below is enlisted in this one transaction, which lets the delete, header
        ' insert and detail inserts commit or roll back together.
        TR = CN.BeginTransaction()
        CMD.Transaction = TR
        CMD.CommandType = CommandType.StoredProcedure
        Try
            If X = True Then
                CMD.CommandText = ("Delete_AllInvioces")
                ' CInt throws on non-numeric text in TxtID; the Catch then rolls back before
                ' anything is written.
                CMD.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(0).Value = CInt(TxtID.Text)
                n = CMD.ExecuteNonQuery()
            End If
            If X = False Then
Start:                'عمل حلقة تكرارية للسماح بترقيم الفواتير تلقائيا اذا كانت الفواتير مترابطة
                TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
                If TxtInvoiceNo.ReadOnly = True Then TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 27, "BranchID", BranchID, "FinancialID", FinancialID)
EndLoop:
            End If

            ' The clear is needed both after the delete, which left @InvoiceCode at index 0, and
            ' after a GoTo Start retry, which would otherwise add a second copy of every
            ' parameter.
            CMD.Parameters.Clear()
            CMD.CommandText = ("Insert_AllInvoices")
            CMD.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            ' The text is converted to Int when the command executes, so a non-numeric code fails
            ' there and is handled by the Catch.
            CMD.Parameters(0).Value = TxtID.Text
            CMD.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(1).Value = TxtInvoiceNo.Text
            CMD.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(2).Value = 0
            CMD.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(3).Value = BranchID
            CMD.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(4).Value = 0
            CMD.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' With X False the current login is recorded. With X True, UserOldNo is kept only when
            ' ChangeUserNo holds the exact string "True"; any other value, such as "true" or "",
            ' falls back to UserLoginID.
            If X = False Then
                CMD.Parameters(5).Value = UserLoginID
            Else
                If ChangeUserNo = "True" Then CMD.Parameters(5).Value = UserOldNo Else CMD.Parameters(5).Value = UserLoginID
            End If
            CMD.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(6).Value = FinancialID
            CMD.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            CMD.Parameters(7).Value = DTStart.Text
            CMD.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(8).Value = ""
            CMD.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(9).Value = DTStart.Text
            CMD.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(10).Value = DTStart.Text
            CMD.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' CalnderID 0 sends the start date through ConvertDateCalendarH; every other value
            ' uses ConvertDateCalendarG. DateGr, by contrast, always receives the raw control
            ' text.
            If CalnderID = 0 Then CMD.Parameters(11).Value = ConvertDateCalendarH(DTStart.Text) Else CMD.Parameters(11).Value = ConvertDateCalendarG(DTStart.Text)
            CMD.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters(12).Value = 0
            CMD.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters(13).Value = 0
            CMD.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters(14).Value = 0
            CMD.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
            CMD.Parameters(15).Value = TxtNote.Text
            CMD.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMD.Parameters(16).Value = False
            CMD.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
            ' The selected value of the status combo is what is stored in the UpdatePrice column
            ' of this record type.
            CMD.Parameters(17).Value = CmbStats.SelectedValue
            CMD.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(18).Value = 0
            CMD.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(19).Value = 0
            CMD.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(20).Value = 27
            CMD.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMD.Parameters(21).Value = ""
            CMD.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(22).Value = 0
            CMD.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(23).Value = 0
            CMD.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(24).Value = 0
            CMD.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(25).Value = DtEnd.Text
            CMD.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(26).Value = 0
            CMD.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(27).Value = False
            CMD.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters(28).Value = 0
            CMD.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters(29).Value = 0
            CMD.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(30).Value = 0
            CMD.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' Stores the current clock time in 24-hour form; a save at 2:05 PM gives "14:05".
            CMD.Parameters(31).Value = Format(Now, "HH:mm")
            CMD.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(32).Value = 0
            CMD.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(33).Value = 0
            CMD.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(34).Value = 0
            CMD.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(35).Value = 0
            CMD.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(36).Value = 0
            CMD.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(37).Value = 0
            CMD.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(38).Value = 0
            CMD.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(39).Value = 0
            CMD.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(40).Value = 0
            CMD.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(41).Value = 0
            CMD.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(42).Value = 0
            CMD.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(43).Value = ""
            CMD.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(44).Value = ""
            CMD.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(45).Value = 0
            CMD.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters(46).Value = 0
            CMD.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
            CMD.Parameters(47).Value = 0
            CMD.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(48).Value = ""
            CMD.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters(49).Value = 0
            CMD.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(50).Value = 0
            CMD.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(51).Value = ""
            CMD.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
            CMD.Parameters(52).Value = DBNull.Value
            CMD.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(53).Value = CMD.Parameters(10).Value
            CMD.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(54).Value = ""
            CMD.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(55).Value = ""
            CMD.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(56).Value = DBNull.Value
            CMD.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
            CMD.Parameters(57).Value = 0
            CMD.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(58).Value = 0
            CMD.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(59).Value = ""
            CMD.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
            CMD.Parameters(60).Value = ""
            CMD.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(61).Value = ""
            CMD.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(62).Value = ""
            CMD.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(63).Value = ""
            CMD.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(64).Value = 0
            CMD.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(65).Value = 0
            CMD.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(66).Value = 0
            CMD.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(67).Value = ""
            CMD.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(68).Value = ""
            CMD.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(69).Value = ""
            CMD.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(70).Value = 0
            CMD.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
            CMD.Parameters(71).Value = DBNull.Value
            CMD.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
            CMD.Parameters(72).Value = ""
            CMD.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMD.Parameters(73).Value = False
            CMD.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(74).Value = 0
            CMD.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters(75).Value = ""
            CMD.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(76).Value = 0
            CMD.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMD.Parameters(77).Value = True
            CMD.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(78).Value = 0
            CMD.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
            CMD.Parameters(79).Value = ""
            CMD.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
            CMD.Parameters(80).Value = ""
            CMD.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
            CMD.Parameters(81).Value = ""
            CMD.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMD.Parameters(82).Value = False
            CMD.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
            CMD.Parameters(83).Value = ""
            CMD.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMD.Parameters(84).Value = False
            n = CMD.ExecuteNonQuery()

            ' Only the new-number path reacts to zero affected rows. When X is True the method
            ' carries on to the detail rows even if the header insert reports nothing.
            If Not n > 0 Then
                If X = False Then
                    ' With a read-only number, control jumps back to Start, still inside the open
                    ' transaction, to take new numbers and retry. With a user-typed number, the
                    ' transaction is rolled back and the command and connection are released here,
                    ' because Exit Sub skips the cleanup at the end of the method.
                    If TxtInvoiceNo.ReadOnly = True Then GoTo Start Else TR.Rollback() : CMD.Dispose() : CN.Close() : Exit Sub
                End If
            End If
            ' The header parameters are dropped so the detail procedure gets its own set. That set
            ' is built once below and reused for every row in both grids.
            CMD.Parameters.Clear()

            CMD.CommandText = ("Insert_AllInvoicesDetails")
            ' These 34 parameters occupy indexes 0 to 33. Both loops assign them by index, so this
            ' order is the contract the loops depend on.
            CMD.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input

            ' Rows are written in grid order. The placeholder new row is skipped, and every other
            ' row is sent, whatever its contents.
            For Each DGV As DataGridViewRow In DGVINVOICE.Rows
                If DGV.IsNewRow = False Then
                    CMD.Parameters(0).Value = TxtID.Text
                    ' ToString on a cell whose Value is Nothing raises an exception. That
                    ' exception reaches the Catch, and all rows written so far are rolled back.
                    CMD.Parameters(1).Value = DGV.Cells("ItemID").Value.ToString()
                    CMD.Parameters(2).Value = DGV.Cells("UnitID").Value.ToString()
                    CMD.Parameters(3).Value = DGV.Cells("WarehouseID").Value.ToString()
                    ' Val turns blank or non-numeric cell values into 0 and reads leading digits
                    ' otherwise; "3.5kg" gives 3.5.
                    CMD.Parameters(4).Value = Val(DGV.Cells("Quantity").Value)
                    CMD.Parameters(5).Value = Val(DGV.Cells("QuantityBouns").Value)
                    CMD.Parameters(6).Value = Val(DGV.Cells("QuantityFull").Value)
                    CMD.Parameters(7).Value = 0
                    CMD.Parameters(8).Value = 0
                    CMD.Parameters(9).Value = 0
                    CMD.Parameters(10).Value = 0
                    CMD.Parameters(11).Value = 0
                    CMD.Parameters(12).Value = 0
                    CMD.Parameters(13).Value = DGV.Cells("OfferItem").Value.ToString()
                    CMD.Parameters(14).Value = DGV.Cells("ProductItem").Value.ToString()
                    CMD.Parameters(15).Value = ""
                    CMD.Parameters(16).Value = DGV.Cells("NotesItem").Value.ToString()
                    CMD.Parameters(17).Value = 0
                    CMD.Parameters(18).Value = 0
                    CMD.Parameters(19).Value = ""
                    CMD.Parameters(20).Value = 0
                    CMD.Parameters(21).Value = 0
                    CMD.Parameters(22).Value = 0
                    CMD.Parameters(23).Value = 0
                    CMD.Parameters(24).Value = DGV.Cells("BatchNo").Value.ToString()
                    CMD.Parameters(25).Value = 0
                    CMD.Parameters(26).Value = 0
                    CMD.Parameters(27).Value = 0
                    CMD.Parameters(28).Value = ""
                    CMD.Parameters(29).Value = 0
                    CMD.Parameters(30).Value = 0
                    CMD.Parameters(31).Value = ""
                    CMD.Parameters(32).Value = ""
                    ' The row position within the grid, counted from 1; the third row, index 2,
                    ' gets 3.
                    CMD.Parameters(33).Value = DGV.Index + 1
                    n = CMD.ExecuteNonQuery()
                End If
            Next

            ' The second grid is written under the same invoice code. It takes its warehouse from
            ' CmbWarehouseFrom rather than from each row, and it always sends zero bonus quantity
            ' and empty notes.
            For Each DGV As DataGridViewRow In DGVINVOICER.Rows
                If DGV.IsNewRow = False Then
                    ' Rows whose ItemIDR is empty are skipped here, on top of the new-row check,
                    ' so placeholder lines in this grid are not stored.
                    If DGV.Cells("ItemIDR").Value.ToString() <> "" Then
                        CMD.Parameters(0).Value = TxtID.Text
                        CMD.Parameters(1).Value = DGV.Cells("ItemIDR").Value.ToString()
                        CMD.Parameters(2).Value = DGV.Cells("UnitIDR").Value.ToString()
                        CMD.Parameters(3).Value = CmbWarehouseFrom.SelectedValue
                        CMD.Parameters(4).Value = Val(DGV.Cells("QuantityR").Value)
                        CMD.Parameters(5).Value = 0
                        CMD.Parameters(6).Value = Val(DGV.Cells("QuantityFullR").Value)
                        CMD.Parameters(7).Value = 0
                        CMD.Parameters(8).Value = 0
                        CMD.Parameters(9).Value = 0
                        CMD.Parameters(10).Value = 0
                        CMD.Parameters(11).Value = 0
                        CMD.Parameters(12).Value = 0
                        CMD.Parameters(13).Value = DGV.Cells("OfferItemR").Value.ToString()
                        CMD.Parameters(14).Value = DGV.Cells("ProductItemR").Value.ToString()
                        CMD.Parameters(15).Value = ""
                        CMD.Parameters(16).Value = ""
                        CMD.Parameters(17).Value = 0
                        CMD.Parameters(18).Value = 0
                        CMD.Parameters(19).Value = ""
                        CMD.Parameters(20).Value = 0
                        CMD.Parameters(21).Value = 0
                        CMD.Parameters(22).Value = 0
                        CMD.Parameters(23).Value = 0
                        CMD.Parameters(24).Value = DGV.Cells("BatchNoR").Value.ToString()
                        CMD.Parameters(25).Value = 0
                        CMD.Parameters(26).Value = 0
                        CMD.Parameters(27).Value = 0
                        CMD.Parameters(28).Value = ""
                        CMD.Parameters(29).Value = 0
                        CMD.Parameters(30).Value = 0
                        CMD.Parameters(31).Value = ""
                        CMD.Parameters(32).Value = ""
                        ' Numbering restarts at 1 for this grid, so its rows share InvoiceItemID
                        ' values with the first grid's rows; the first row of each grid gets 1.
                        CMD.Parameters(33).Value = DGV.Index + 1    'عداد لعدد السطور
                        n = CMD.ExecuteNonQuery()
                    End If
                End If
            Next
            ' The commit happens regardless of n. The check below only gates the UI refresh, so
            ' rows are kept even when the last insert reports zero affected rows.
            TR.Commit()
            If n > 0 Then
                TxtInvoiceNo.ReadOnly = True
                BTNENABLEDTRUE()
                If X = False Then
                    ' For the new-number path, an audit entry is recorded under the fixed Arabic
                    ' label with code 99, then the number list is refilled with the same branch
                    ' and FrmValue filter and the form moves to the last record.
                    SaveAllTransfer("إضافة أمر خطة إنتاج", 99, 0, TxtInvoiceNo.Text, BranchID)
                    FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "27", LisNo, TxtInvoiceNo.Text, PermissionString)
                    BTNLASTRECORD()
                    Beep()
                Else
                    ' For the X True path, the detail-level audit entry receives the prior values
                    ' RecordBefer and DateBefer alongside the current row count and start date, so
                    ' those fields must still hold their pre-edit values at this point.
                    SaveAllTransferDoc("تعديل أمر خطة إنتاج", 99, 1, TxtInvoiceNo.Text, BranchID, 0, 0, RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTStart.Text)
                    ' Selecting the saved number in LisNo before ListNoShow makes the reload show
                    ' this record.
                    LisNo.Text = TxtInvoiceNo.Text
                    ListNoShow()
                End If
                BtnNew.Focus()
                ' Clearing Undo leaves no pending edit once the save has completed.
                Undo = ""
            End If
        Catch ex As Exception
            ' The exception is not rethrown; its message is shown to the user. The dispose and
            ' close below still run.
            If TR.Connection IsNot Nothing Then TR.Rollback()
            MsgBox(ex.Message)
        End Try
        CMD.Dispose()
        CN.Close()
    End Sub

    ''' <summary>
    ''' Reloads the displayed invoice first and then recounts records, so the count reflects the
    ''' data just loaded.
    ''' </summary>
    Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()
    End Sub

End Class
