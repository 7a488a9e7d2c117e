' Saves an item-assembly order (form value 25) to SQL Server inside one transaction, then
' refreshes the form. SaveRecord reads the form's text boxes and two item grids. In edit mode it
' first deletes the stored invoice. It then inserts the header through Insert_AllInvoices and one
' detail row per grid line through Insert_AllInvoicesDetails. For a new order it draws fresh code
' and number values before the header insert and retries when the insert affects no rows. After
' commit it writes an audit entry and reloads the record list, and ListNoShow performs that reload
' for the edit path.
Imports System.Data.SqlClient
Partial Public Class FrmComplexOrder
    Inherits Form

    ''' <summary>
    ''' Runs every database step on one connection and one transaction, so the delete, header insert
    ''' and detail inserts commit or roll back together. UI updates happen only after the commit and
    ''' only when the last executed statement reported affected rows.
    ''' </summary>
    Sub SaveRecord()
        ' A new connection is created on each call and closed at the end of the method, or on the
        ' early exit after a failed numbering insert.
        Dim Conn = New SqlConnection With {.ConnectionString = SqlConstring}

        ' The connection must be open before BeginTransaction. A freshly created SqlConnection
        ' starts Closed, so this always opens it here.
        If Conn.State = ConnectionState.Closed Then Conn.Open()
        Dim Cmd As SqlCommand = New SqlCommand With {
            .Connection = Conn
        }
        Dim MyTransaction As SqlTransaction
        ' The transaction is started outside the Try, so a failure to open or begin is not caught
        ' by the Catch below and propagates to the caller.
        MyTransaction = Conn.BeginTransaction
        ' SqlClient refuses to run a command on a connection with a pending local transaction
        ' unless the command's Transaction is set. Every later ExecuteNonQuery relies on this
        ' assignment.
        Cmd.Transaction = MyTransaction
        Cmd.CommandType = CommandType.StoredProcedure

        ' Any exception from here on reaches the Catch, which rolls back whatever delete or
        ' inserts already ran.
        Try
            Dim RES As Integer
            ' Editing is done as delete-then-reinsert under the same InvoiceCode. The old header
            ' and details disappear only if the whole transaction commits.
            If EditMode Then
                Cmd.CommandText = "Delete_AllInvioces"
                Cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                ' CInt throws on empty or non-numeric text, which lands in the Catch and rolls
                ' back before anything is written.
                Cmd.Parameters(0).Value = CInt(TxtID.Text)
                RES = Cmd.ExecuteNonQuery
            End If

            ' Only new orders get numbers assigned here. Edited orders keep the code and number
            ' already shown in TxtID and TxtInvoiceNo.
            If Not EditMode Then
' Jump target for the numbering retry below. Control comes back here on the same open transaction,
' and the header parameters are rebuilt from scratch at the Clear that follows.
GETNO:
                ' The value from MaxRecord2 over AllInvoices.InvoiceCode becomes the order's code
                ' and is reused as @InvoiceCode for the header and for every detail row.
                TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
                ' A read-only number box means automatic numbering, so the number comes from
                ' MaxRecord8, filtered by FrmValue 25, the current BranchID and FinancialID. An
                ' editable box keeps whatever the user typed.
                If TxtInvoiceNo.ReadOnly = True Then TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 25, "BranchID", BranchID, "FinancialID", FinancialID)
            End If

            ' Clearing removes the delete's parameter, and on a retry the previous header set, so
            ' the positional counter below can start again at index 0.
            Cmd.Parameters.Clear()
            ' The item counter tracks the index of the parameter just added. Every Add must be
            ' followed by exactly one Value assignment and one increment, or all later values land
            ' on the wrong parameter.
            Cmd.CommandText = "Insert_AllInvoices" : Dim item As Integer = 0

            Cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            ' The code is passed as text into an Int parameter. SqlClient converts it when the
            ' command runs, and text that does not convert raises an exception that rolls the save
            ' back.
            Cmd.Parameters(item).Value = TxtID.Text : item += 1
            Cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = TxtInvoiceNo.Text : item += 1
            Cmd.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = BranchID : item += 1
            Cmd.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
            If EditMode Then
                ' ChangeUserNo is compared with the string "True". When it matches, an edited
                ' order keeps UserOldNo as its user; otherwise the current UserLoginID is
                ' recorded.
                If ChangeUserNo = "True" Then Cmd.Parameters(item).Value = UserOldNo Else Cmd.Parameters(item).Value = UserLoginID
            Else
                Cmd.Parameters(item).Value = UserLoginID
            End If
            ' The increment sits outside the branches so each of the three user paths advances the
            ' counter exactly once.
            item += 1
            Cmd.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = FinancialID : item += 1
            Cmd.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' @DateGr takes the date control's text as shown. Its index, 10, is read back for
            ' @SupplyInDate further down.
            Cmd.Parameters(item).Value = DTInvoice.Text : item += 1
            Cmd.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' CalnderID selects the converter for @DateHi: 0 uses ConvertDateCalendarH, any other
            ' value uses ConvertDateCalendarG. Both branches increment the counter, so the next
            ' parameter still lands at index 12.
            If CalnderID = 0 Then
                Cmd.Parameters(item).Value = ConvertDateCalendarH(DTInvoice.Text) : item += 1
            Else
                Cmd.Parameters(item).Value = ConvertDateCalendarG(DTInvoice.Text) : item += 1
            End If
            Cmd.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
            ' Header totals, discount and net are written as zero. The detail rows below also
            ' carry zero prices, so no amounts are saved with this order type.
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = TxtNote.Text : item += 1
            Cmd.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = False : item += 1
            Cmd.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
            ' The selected index of the invoice-type combo box is stored directly, so the order of
            ' its entries is what the database receives. An empty selection sends -1.
            Cmd.Parameters(item).Value = CmbTypeInvoice.SelectedIndex : item += 1
            Cmd.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Form value 25 marks these rows as this order type. The same value filters numbering
            ' in MaxRecord8 and the list refresh in FILLCOMBOBOXUSER8, so all three must stay
            ' equal.
            Cmd.Parameters(item).Value = 25 : item += 1
            Cmd.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = False : item += 1
            Cmd.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = TxtTime.Text : item += 1
            Cmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
            ' The image parameter is sent as database NULL rather than an empty array.
            Cmd.Parameters(item).Value = DBNull.Value : item += 1
            Cmd.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' Copies the value already placed at index 10 (@DateGr), so the supply date equals the
            ' invoice date text. For example, with the control showing a given date, both
            ' parameters carry that same string. Moving any earlier Add would change what index 10
            ' refers to.
            Cmd.Parameters(item).Value = Cmd.Parameters(10).Value : item += 1
            Cmd.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Currency is sent as NULL instead of 0.
            Cmd.Parameters(item).Value = DBNull.Value : item += 1
            Cmd.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
            ' The UUID is sent as NULL, so this save does not generate an identifier.
            Cmd.Parameters(item).Value = DBNull.Value : item += 1
            Cmd.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = False : item += 1
            Cmd.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
            ' This is the only header flag sent as True. The other bit parameters are False.
            Cmd.Parameters(item).Value = True : item += 1
            Cmd.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = 0 : item += 1
            Cmd.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = False : item += 1
            Cmd.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = "" : item += 1
            Cmd.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
            Cmd.Parameters(item).Value = False : item += 1
            ' RES receives the affected-row count reported by the stored procedure. The check
            ' below treats 0 and the -1 that ExecuteNonQuery returns when no count is reported the
            ' same way.
            RES = Cmd.ExecuteNonQuery

            ' Zero rows affected on a new order counts as a numbering conflict. With auto
            ' numbering the code jumps back, takes fresh numbers and rebuilds the parameters. With
            ' a user-typed number there is no retry: the transaction is rolled back and the method
            ' leaves.
            If RES <= 0 AndAlso Not EditMode Then
                ' The retry loops until the insert reports rows. Each pass calls MaxRecord2 and
                ' MaxRecord8 again before re-adding all header parameters.
                If TxtInvoiceNo.ReadOnly = True Then GoTo GETNO
                ' Only the failed header insert has run at this point for a new order, so the
                ' rollback leaves the database unchanged and the form is not updated.
                MyTransaction.Rollback()
                Cmd.Dispose()
                Conn.Close()
                Exit Sub
            End If

            ' Detail parameters are created once and reused for every row, with only their values
            ' replaced. The row loops below address them by fixed positions 0 to 33, matching the
            ' order of these Add calls.
            Cmd.Parameters.Clear()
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
            ' The parameter names here, as in @EmployeeID below, are passed to the procedure
            ' exactly as written.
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
            ' Position 33, set per row to a 1-based line number.
            Cmd.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input

            ' Each committed row of the main grid becomes one detail record. The grid's new-row
            ' placeholder is skipped because its cells are empty.
            For Each RowItem As DataGridViewRow In DGVINVOICE.Rows
                If Not RowItem.IsNewRow Then
                    Cmd.Parameters(0).Value = TxtID.Text
                    ' Calling ToString on a cell whose Value is Nothing throws, which aborts the
                    ' loop and rolls back the whole order, header included.
                    Cmd.Parameters(1).Value = RowItem.Cells("ItemID").Value.ToString
                    Cmd.Parameters(2).Value = RowItem.Cells("UnitID").Value.ToString
                    Cmd.Parameters(3).Value = RowItem.Cells("WarehouseID").Value.ToString
                    ' Val parses the leading numeric part of the cell text and yields 0 for empty
                    ' or non-numeric input. For example, "12.5" gives 12.5 and an empty cell gives
                    ' 0, so a blank quantity is saved as zero rather than failing.
                    Cmd.Parameters(4).Value = Val(RowItem.Cells("Quantity").Value)
                    Cmd.Parameters(5).Value = Val(RowItem.Cells("QuantityBouns").Value)
                    Cmd.Parameters(6).Value = Val(RowItem.Cells("QuantityFull").Value)
                    ' Price, totals, discount, net, cost and other price are all written as zero
                    ' for each line.
                    Cmd.Parameters(7).Value = 0
                    Cmd.Parameters(8).Value = 0
                    Cmd.Parameters(9).Value = 0
                    Cmd.Parameters(10).Value = 0
                    Cmd.Parameters(11).Value = 0
                    Cmd.Parameters(12).Value = 0
                    Cmd.Parameters(13).Value = RowItem.Cells("OfferItem").Value.ToString
                    Cmd.Parameters(14).Value = RowItem.Cells("ProductItem").Value.ToString
                    Cmd.Parameters(15).Value = RowItem.Cells("SerialNo").Value.ToString
                    Cmd.Parameters(16).Value = RowItem.Cells("NotesItem").Value.ToString
                    Cmd.Parameters(17).Value = 0
                    Cmd.Parameters(18).Value = 0
                    Cmd.Parameters(19).Value = ""
                    Cmd.Parameters(20).Value = 0
                    Cmd.Parameters(21).Value = 0
                    Cmd.Parameters(22).Value = 0
                    Cmd.Parameters(23).Value = 0
                    Cmd.Parameters(24).Value = RowItem.Cells("BatchNo").Value.ToString
                    Cmd.Parameters(25).Value = 0
                    Cmd.Parameters(26).Value = 0
                    Cmd.Parameters(27).Value = 0
                    Cmd.Parameters(28).Value = ""
                    Cmd.Parameters(29).Value = 0
                    Cmd.Parameters(30).Value = 0
                    Cmd.Parameters(31).Value = ""
                    Cmd.Parameters(32).Value = ""
                    ' The line number is the grid row index plus one, so the first row is 1. The
                    ' second grid below also starts from 1, so InvoiceItemID values repeat between
                    ' the two grids under the same InvoiceCode.
                    Cmd.Parameters(33).Value = RowItem.Index + 1
                    RES = Cmd.ExecuteNonQuery
                End If
            Next

            ' The second grid is stored under the same InvoiceCode with the same parameter set.
            ' Rows whose item cell is empty are skipped, and its lines carry no bonus quantity,
            ' serial numbers or notes.
            For Each RowItemR As DataGridViewRow In DGVINVOICER.Rows
                If Not RowItemR.IsNewRow Then
                    ' The emptiness test runs after ToString, so a cell whose Value is Nothing
                    ' still throws here and the whole save rolls back.
                    If RowItemR.Cells("ItemIDR").Value.ToString <> "" Then
                        Cmd.Parameters(0).Value = TxtID.Text
                        Cmd.Parameters(1).Value = RowItemR.Cells("ItemIDR").Value.ToString
                        Cmd.Parameters(2).Value = RowItemR.Cells("UnitIDR").Value.ToString
                        Cmd.Parameters(3).Value = RowItemR.Cells("WarehouseIDR").Value.ToString
                        Cmd.Parameters(4).Value = Val(RowItemR.Cells("QuantityR").Value)
                        Cmd.Parameters(5).Value = 0
                        Cmd.Parameters(6).Value = Val(RowItemR.Cells("QuantityFullR").Value)
                        Cmd.Parameters(7).Value = 0
                        Cmd.Parameters(8).Value = 0
                        Cmd.Parameters(9).Value = 0
                        Cmd.Parameters(10).Value = 0
                        Cmd.Parameters(11).Value = 0
                        Cmd.Parameters(12).Value = 0
                        Cmd.Parameters(13).Value = RowItemR.Cells("OfferItemR").Value.ToString
                        Cmd.Parameters(14).Value = RowItemR.Cells("ProductItemR").Value.ToString
                        Cmd.Parameters(15).Value = ""
                        Cmd.Parameters(16).Value = ""
                        Cmd.Parameters(17).Value = 0
                        Cmd.Parameters(18).Value = 0
                        Cmd.Parameters(19).Value = ""
                        Cmd.Parameters(20).Value = 0
                        Cmd.Parameters(21).Value = 0
                        Cmd.Parameters(22).Value = 0
                        Cmd.Parameters(23).Value = 0
                        Cmd.Parameters(24).Value = RowItemR.Cells("BatchNoR").Value.ToString
                        Cmd.Parameters(25).Value = 0
                        Cmd.Parameters(26).Value = 0
                        Cmd.Parameters(27).Value = 0
                        Cmd.Parameters(28).Value = ""
                        Cmd.Parameters(29).Value = 0
                        Cmd.Parameters(30).Value = 0
                        Cmd.Parameters(31).Value = ""
                        Cmd.Parameters(32).Value = ""
                        Cmd.Parameters(33).Value = RowItemR.Index + 1
                        RES = Cmd.ExecuteNonQuery
                    End If
                End If
            Next

            ' The commit happens before RES is checked. RES now holds the count from the last
            ' statement run: the final detail insert, or the header insert when both grids had no
            ' usable rows.
            MyTransaction.Commit()
            If RES > 0 Then
                ' Locking the number box means later new saves from this form take automatic
                ' numbering and the retry path at GETNO.
                TxtInvoiceNo.ReadOnly = True
                BTNENABLEDTRUE()
                If EditMode = False Then
                    ' A new order gets an audit entry through SaveAllTransfer with an Arabic
                    ' description, 97, 0, the order number and the branch. The record list is then
                    ' reloaded for this branch and form value 25 under PermissionString, and the
                    ' form moves to the last record.
                    Call SaveAllTransfer("إضافة أمر تجميع اصناف", 97, 0, TxtInvoiceNo.Text, BranchID)
                    FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "25", LisNo, TxtInvoiceNo.Text, PermissionString)
                    BTNLASTRECORD()
                    Beep()
                Else
                    ' An edit is logged through SaveAllTransferDoc with the earlier values held in
                    ' RecordBefer and DateBefer alongside the current grid row count and date. The
                    ' saved number is then selected in LisNo before the list is reloaded.
                    Call SaveAllTransferDoc("تعديل أمر تجميع اصناف", 97, 1, TxtInvoiceNo.Text, BranchID, 0, 0, RecordBefer, DGVINVOICE.Rows.Count(), DateBefer, DTInvoice.Text)
                    LisNo.Text = TxtInvoiceNo.Text
                    ListNoShow()
                End If
                BtnNew.Focus()
                ' Clearing Undo marks that the saved state now matches the form.
                Undo = ""
            End If

        Catch ex As Exception
            ' SqlTransaction.Connection becomes Nothing once the transaction is committed or
            ' rolled back. This test therefore skips the rollback for errors raised after the
            ' commit, such as during the UI refresh, where Rollback would itself throw.
            If MyTransaction.Connection IsNot Nothing Then MyTransaction.Rollback()
            ' After the message the method continues to the disposal below, so the form keeps the
            ' user's entries and a save can be attempted again.
            MsgBox(ex.Message)
        End Try
        ' Reached after success and after a caught error. Only the early exit on a failed
        ' numbering insert disposes and closes on its own.
        Cmd.Dispose()
        Conn.Close()
    End Sub
    ''' <summary>
    ''' Reloads the displayed invoices and then recounts records. SaveRecord calls it after setting
    ''' LisNo to the edited order's number, so the reload runs against that selection.
    ''' </summary>
    Public Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()
    End Sub


End Class
