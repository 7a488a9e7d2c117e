' Saves a production order (document type 23) as one invoice header plus its item lines, all
' inside a single SQL transaction, and then runs the bookkeeping that follows a save. On an edit
' the existing invoice is deleted by its code and written again; on a new order a code and number
' are generated first. One SqlCommand is reused for the delete, the header insert and every line
' insert, with its parameters cleared or overwritten between calls. After commit the method saves
' the express invoice, may post the accounting document, logs the add or edit, and refreshes the
' record navigation. ActionRecord must be set beforehand: True means edit and False means new.
Imports System.Data.SqlClient
Imports BasicData.ClsClasses
Imports Reports.ClsReports
Imports Accounting.clsJournals
Imports ECRLIB


Imports System.Drawing.Imaging

Partial Public Class FrmOrderProduction
    Inherits Form


    ''' <summary>
    ''' Writes the whole order in one transaction. On an edit, TxtID must already hold the existing
    ''' numeric invoice code. A failure in any header or line write rolls back everything, including
    ''' the delete done for an edit. The variable line keeps only the row count of the most recent
    ''' ExecuteNonQuery, and the steps after commit depend on that count.
    ''' </summary>
    Sub SaveRecord()

        ' A single command object serves all stored procedures in this method, so it also carries
        ' the one transaction to each of them.
        Dim cmd As New SqlCommand
        Dim line As Integer
        Dim con As SqlConnection
        con = New SqlConnection
        con.ConnectionString = SqlConstring
        If con.State = ConnectionState.Closed Then con.Open()
        Dim Tr As SqlTransaction
        cmd.Connection = con
        ' The transaction begins before the first command, so the delete, the header insert and
        ' the line inserts commit or roll back as a unit.
        Tr = con.BeginTransaction
        cmd.Transaction = Tr
        cmd.CommandType = CommandType.StoredProcedure

        Try
            ' On an edit the entire invoice is removed by code and then inserted again under the
            ' same code. Because of that, the line loops below do not need to update or remove old
            ' lines one by one.
            If ActionRecord = True Then
                cmd.CommandText = "Delete_AllInvioces"
                cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                ' CInt throws on a non-numeric TxtID, which sends control to the Catch block
                ' before anything is written.
                cmd.Parameters(0).Value = CInt(TxtID.Text)

                line = cmd.ExecuteNonQuery()
            Else
                If ActionRecord = False Then
' Retry target. When a new header insert affects no rows and the number is read-only, control
' jumps back here to fetch a fresh code and number and build the header again.
Again:
                    ' The new invoice code comes from MaxRecord2 over the AllInvoices InvoiceCode
                    ' column. The same code is then reused for every line below.
                    TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
                    If TxtInvoiceNo.ReadOnly = True Then
                        ' The visible invoice number is regenerated only when the user cannot type
                        ' it. MaxRecord8 receives the FrmValue 23, BranchID and FinancialID column
                        ' and value pairs.
                        TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 23, "BranchID", BranchID, "FinancialID", FinancialID)
                    End If
                End If
            End If

            ' Clearing the parameters removes the delete's parameter, so the header parameters can
            ' be addressed from index 0.
            cmd.Parameters.Clear()
            cmd.CommandText = "Insert_AllInvoices"
            ' Every header value is assigned by index right after its Add. The index must
            ' therefore match the order of the Add calls, and inserting a parameter in the middle
            ' would shift every later index.
            cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            ' The text of TxtID and TxtInvoiceNo goes into Int parameters and is converted when
            ' the command runs. Non-numeric text fails there and rolls back.
            cmd.Parameters(0).Value = TxtID.Text

            cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(1).Value = TxtInvoiceNo.Text

            cmd.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(2).Value = 0

            cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(3).Value = BranchID

            cmd.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' A customer id of 0 is stored when the combo is empty or has no selected item.
            ' Otherwise the selected value is passed through.
            If CmbNameCustomers.Text = "" Or CmbNameCustomers.SelectedValue Is Nothing Then
                cmd.Parameters(4).Value = 0
            Else
                cmd.Parameters(4).Value = CmbNameCustomers.SelectedValue
            End If
            cmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' On an edit, the user recorded on the invoice stays UserOldNo when ChangeUserNo is
            ' the string "True". Otherwise, and on every new order, the logged-in user is stored.
            If ActionRecord = True Then

                If ChangeUserNo = "True" Then
                    cmd.Parameters(5).Value = UserOldNo
                Else
                    cmd.Parameters(5).Value = UserLoginID
                End If
            Else

                cmd.Parameters(5).Value = UserLoginID

            End If
            cmd.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(6).Value = FinancialID


            ' Both DueDate and ProvInvDate take DTStart's display text, so the stored format is
            ' whatever the picker shows.
            cmd.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            cmd.Parameters(7).Value = DTStart.Text

            cmd.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' TxtPatch fills ProvInvNo here and also each main-grid line's SerialNo below.
            cmd.Parameters(8).Value = TxtPatch.Text

            cmd.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(9).Value = DTStart.Text

            cmd.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(10).Value = DTInvoice.Text


            cmd.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' DateHi holds DTInvoice converted to the other calendar. CalnderID 0 selects
            ' ConvertDateCalendarH, and any other value selects ConvertDateCalendarG.
            If CalnderID = 0 Then
                cmd.Parameters(11).Value = ConvertDateCalendarH(DTInvoice.Text)
            Else
                cmd.Parameters(11).Value = ConvertDateCalendarG(DTInvoice.Text)
            End If

            cmd.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
            ' Header totals are recomputed with SUMTotalN for the named column instead of being
            ' read from text boxes, then rounded to 4 places. For example, a sum of 15.62341 is
            ' stored as 15.6234.
            cmd.Parameters(12).Value = Math.Round(SUMTotalN("TotalDetails"), 4)

            cmd.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
            cmd.Parameters(13).Value = Math.Round(SUMTotalN("DiscountDetails"), 4)

            cmd.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
            cmd.Parameters(14).Value = Math.Round(SUMTotalN("NetDetails"), 4)

            cmd.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters(15).Value = TxtNote.Text

            cmd.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
            ' Done is always written as False from this form.
            cmd.Parameters(16).Value = False

            cmd.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(17).Value = CmbStats.SelectedValue

            cmd.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
            ' PayType stores the combo's position, not a value. Reordering the items in
            ' CmbTypeInvoice changes what gets saved, and no selection yields -1.
            cmd.Parameters(18).Value = CmbTypeInvoice.SelectedIndex


            cmd.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
            ' OrderPurchase holds the selected value of CmbBranchName.
            cmd.Parameters(19).Value = CmbBranchName.SelectedValue

            cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
            ' FrmValue 23 tags the row with this document type. The same 23 is used when
            ' numbering, posting and looking up movement entries.
            cmd.Parameters(20).Value = 23

            cmd.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters(21).Value = ""

            cmd.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(22).Value = 0

            cmd.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(23).Value = 0

            cmd.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(24).Value = 0

            cmd.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(25).Value = DtEnd.Text

            cmd.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(26).Value = 0

            cmd.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Bookmark is an Int parameter given False, which is sent as 0.
            cmd.Parameters(27).Value = False

            cmd.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
            cmd.Parameters(28).Value = 0


            cmd.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
            ' BonusPercent carries the production time from TxtTimeProd. Val reads the leading
            ' number and ignores the rest, so "2.5h" gives 2.5 and non-numeric text gives 0.
            cmd.Parameters(29).Value = Val(TxtTimeProd.Text)

            cmd.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(30).Value = 0

            cmd.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(31).Value = TxtTime.Text

            cmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' CostCenterID takes the combo's SelectedValue as it is, without the empty-selection
            ' fallback used for the customer.
            cmd.Parameters(32).Value = CmbCostCenter.SelectedValue

            cmd.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(33).Value = 0

            cmd.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(34).Value = 0

            cmd.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(35).Value = 0

            cmd.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(36).Value = 0

            cmd.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(37).Value = 0

            cmd.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(38).Value = 0

            cmd.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(39).Value = 0

            cmd.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(40).Value = 0

            cmd.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(41).Value = 0

            cmd.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(42).Value = 0

            cmd.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(43).Value = ""

            cmd.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(44).Value = ""

            cmd.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' BookingID also uses Val, so an empty TxtBooking stores 0.
            cmd.Parameters(45).Value = Val(TxtBooking.Text)


            cmd.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
            cmd.Parameters(46).Value = 0

            cmd.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters(47).Value = 0

            cmd.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(48).Value = ""

            cmd.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
            cmd.Parameters(49).Value = 0

            '''''' -- PreparationID
            cmd.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(50).Value = 0

            cmd.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(51).Value = ""

            cmd.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
            ' QrCode is sent as an explicit database null rather than an empty value.
            cmd.Parameters(52).Value = DBNull.Value


            cmd.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' SupplyInDate copies the DateGr value already set at index 10, so this assignment
            ' must stay after that one.
            cmd.Parameters(53).Value = cmd.Parameters(10).Value

            cmd.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(54).Value = ""

            cmd.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(55).Value = ""

            cmd.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' CurrencyID is stored as a database null, while most other unused fields here get 0
            ' or an empty string.
            cmd.Parameters(56).Value = DBNull.Value

            cmd.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters(57).Value = 0

            cmd.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(58).Value = 0

            cmd.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(59).Value = ""

            cmd.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
            cmd.Parameters(60).Value = ""

            cmd.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(61).Value = ""

            cmd.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(62).Value = ""

            cmd.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(63).Value = ""

            cmd.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(64).Value = 0

            cmd.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(65).Value = 0

            cmd.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(66).Value = 0

            cmd.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(67).Value = ""

            cmd.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(68).Value = ""

            cmd.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(69).Value = ""

            cmd.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(70).Value = 0

            cmd.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
            cmd.Parameters(71).Value = DBNull.Value

            cmd.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters(72).Value = ""

            cmd.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters(73).Value = False

            cmd.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(74).Value = 0

            cmd.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(75).Value = ""

            cmd.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(76).Value = 0

            cmd.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
            ' PaidTaxProvider is the only tax flag set to True. The electronic-invoice fields that
            ' follow are all written cleared or False.
            cmd.Parameters(77).Value = True

            cmd.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(78).Value = 0

            cmd.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
            cmd.Parameters(79).Value = ""

            cmd.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters(80).Value = ""

            cmd.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters(81).Value = ""

            cmd.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters(82).Value = False

            cmd.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters(83).Value = ""

            cmd.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters(84).Value = False

            ' The header insert's row count decides below whether the save continues, retries or
            ' is abandoned.
            line = cmd.ExecuteNonQuery()

            ' For a new order that inserted nothing: when the number is read-only, the code jumps
            ' back to regenerate it and tries again until a row is inserted. Otherwise the
            ' transaction is rolled back and the method returns without any message. On an edit, a
            ' zero count falls through and the lines are still written.
            If Not line > 0 Then
                If ActionRecord = False Then
                    If TxtInvoiceNo.ReadOnly = True Then
                        GoTo Again
                    End If
                    ' This early exit closes the connection itself, because it skips the cleanup
                    ' at the end of the method.
                    Tr.Rollback()
                    cmd.Dispose()
                    con.Close()
                    Exit Sub
                End If
            End If

            ' The line parameters are declared once, at indexes 0 to 33 in Add order. Each row
            ' then overwrites every value before it executes, so no value from an earlier row
            ' carries over.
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
            ' InvoiceItemID, at index 33, receives the row's position in its grid.
            cmd.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input

            ' Each committed row of the main grid becomes one line. The empty new-row placeholder
            ' is skipped.
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    ' Every line carries the header's code so it belongs to the invoice just
                    ' inserted.
                    cmd.Parameters(0).Value = TxtID.Text

                    ' Value.ToString throws when a cell holds Nothing. The exception reaches the
                    ' Catch block, and the header and all earlier lines are rolled back.
                    cmd.Parameters(1).Value = row.Cells("ItemID").Value.ToString

                    cmd.Parameters(2).Value = row.Cells("UnitID").Value.ToString

                    cmd.Parameters(3).Value = row.Cells("WarehouseID").Value.ToString

                    cmd.Parameters(4).Value = Val(row.Cells("Quantity").Value)

                    cmd.Parameters(5).Value = Val(row.Cells("QuantityBouns").Value)

                    cmd.Parameters(6).Value = Val(row.Cells("QuantityFull").Value)

                    cmd.Parameters(7).Value = Val(row.Cells("Price").Value.ToString)
                    ' Price, totals, discount, net and cost are stored as shown in the grid, not
                    ' recalculated. Val turns an empty cell into 0.
                    cmd.Parameters(8).Value = Val(row.Cells("TotalDetails").Value.ToString)
                    cmd.Parameters(9).Value = Val(row.Cells("DiscountDetails").Value.ToString)
                    cmd.Parameters(10).Value = Val(row.Cells("NetDetails").Value.ToString)
                    cmd.Parameters(11).Value = Val(row.Cells("CostPrice").Value.ToString)
                    cmd.Parameters(12).Value = Val(row.Cells("OtherPrice").Value.ToString)
                    cmd.Parameters(13).Value = row.Cells("OfferItem").Value.ToString
                    cmd.Parameters(14).Value = row.Cells("ProductItem").Value.ToString

                    ' SerialNo comes from the form's TxtPatch field, not from the row. The per-row
                    ' batch is stored separately in BatchNo.
                    cmd.Parameters(15).Value = TxtPatch.Text
                    cmd.Parameters(16).Value = row.Cells("NotesItem").Value.ToString

                    ' Fields not used by production orders are cleared here on every row, so
                    ' nothing is left over from the previous line.
                    cmd.Parameters(17).Value = 0
                    cmd.Parameters(18).Value = 0
                    cmd.Parameters(19).Value = ""

                    cmd.Parameters(20).Value = 0

                    cmd.Parameters(21).Value = 0
                    cmd.Parameters(22).Value = 0
                    cmd.Parameters(23).Value = 0

                    cmd.Parameters(24).Value = row.Cells("BatchNo").Value.ToString

                    cmd.Parameters(25).Value = 0
                    cmd.Parameters(26).Value = 0
                    cmd.Parameters(27).Value = 0
                    cmd.Parameters(28).Value = ""

                    cmd.Parameters(29).Value = 0
                    cmd.Parameters(30).Value = 0
                    cmd.Parameters(31).Value = ""
                    cmd.Parameters(32).Value = ""

                    ' The line number is the 1-based grid position, so the third row of DGVINVOICE
                    ' is stored as 3.
                    cmd.Parameters(33).Value = row.Index + 1
                    line = cmd.ExecuteNonQuery()

                End If
            Next

            '''''return Values
            For Each row As DataGridViewRow In DGVINVOICER.Rows
                ' The second grid is written under the same invoice code. Rows whose ItemIDR is
                ' empty are skipped, so partly filled rows there are ignored rather than causing
                ' an error.
                If Not row.IsNewRow Then
                    If Not row.Cells("ItemIDR").Value.ToString = "" Then
                        cmd.Parameters(0).Value = TxtID.Text
                        cmd.Parameters(1).Value = row.Cells("ItemIDR").Value.ToString

                        cmd.Parameters(2).Value = row.Cells("UnitIDR").Value.ToString
                        cmd.Parameters(3).Value = row.Cells("WarehouseIDR").Value.ToString
                        cmd.Parameters(4).Value = Val(row.Cells("QuantityR").Value)
                        ' Bonus quantity and cost price are always 0 for rows from this grid.
                        cmd.Parameters(5).Value = 0
                        cmd.Parameters(6).Value = Val(row.Cells("QuantityFullR").Value)
                        ' The unit price is derived from the line total, e.g. total 100 and
                        ' quantity 3 give 33.3333. A zero or empty quantity gives a price of 0.
                        cmd.Parameters(7).Value = If(Val(row.Cells("QuantityR").Value.ToString) = 0, 0, Math.Round(Val(row.Cells("TotalDetailsR").Value.ToString) / Val(row.Cells("QuantityR").Value.ToString), 4))
                        cmd.Parameters(8).Value = Val(row.Cells("TotalDetailsR").Value.ToString)
                        cmd.Parameters(9).Value = Val(row.Cells("DiscountDetailsR").Value.ToString)
                        ' Net is derived from the total and discount cells through Val and rounded
                        ' to 4 places, rather than read from a net column.
                        cmd.Parameters(10).Value = Math.Round(Val(row.Cells("TotalDetailsR").Value + row.Cells("DiscountDetailsR").Value), 4)
                        cmd.Parameters(11).Value = 0
                        cmd.Parameters(12).Value = Val(row.Cells("OtherPriceR").Value.ToString)
                        cmd.Parameters(13).Value = row.Cells("OfferItemR").Value.ToString
                        cmd.Parameters(14).Value = row.Cells("ProductItemR").Value.ToString
                        ' SerialNo and notes are left empty for rows from this grid.
                        cmd.Parameters(15).Value = ""
                        cmd.Parameters(16).Value = "" ''notes 
                        cmd.Parameters(17).Value = 0
                        cmd.Parameters(18).Value = 0
                        cmd.Parameters(19).Value = ""
                        cmd.Parameters(20).Value = 0
                        cmd.Parameters(21).Value = 0
                        cmd.Parameters(22).Value = 0
                        cmd.Parameters(23).Value = 0
                        cmd.Parameters(24).Value = row.Cells("BatchNoR").Value.ToString

                        cmd.Parameters(25).Value = 0
                        cmd.Parameters(26).Value = 0
                        cmd.Parameters(27).Value = 0
                        cmd.Parameters(28).Value = ""
                        cmd.Parameters(29).Value = 0
                        cmd.Parameters(30).Value = 0
                        cmd.Parameters(31).Value = ""
                        cmd.Parameters(32).Value = ""

                        ' Numbering restarts at 1 for this grid, so a row here can share an
                        ' InvoiceItemID with a row from DGVINVOICE.
                        cmd.Parameters(33).Value = row.Index + 1
                        line = cmd.ExecuteNonQuery()
                    End If
                End If
            Next
            ' After Commit, Tr.Connection becomes Nothing. That is what lets the Catch block skip
            ' Rollback if one of the follow-up steps below throws.
            Tr.Commit()
            ' The count checked here comes from the last executed insert: the last line written,
            ' or the header when both grids were empty. When it is 0, the data stays committed but
            ' none of the follow-up steps run.
            If line > 0 Then

                ' The express invoice is saved after the commit, outside the transaction, so its
                ' failure cannot undo the order.
                SaveRecordExpress() ''Save Express Invoice

                TxtInvoiceNo.ReadOnly = True
                BTNENABLEDTRUE()
                ' Posting happens whenever document 23 is set to post. Otherwise it happens only
                ' when ViewMovementsEntry already has a movement for this number, branch,
                ' financial year and type 23.
                If GetPostDoc("23") = True Then
                    ' The amount posted is the same rounded TotalDetails sum sent as @TotalInv.
                    ClsPoAcc.ValdationPostDoc(23, TxtID.Text, Math.Round(SUMTotalN("TotalDetails"), 4), BranchID)
                Else

                    If GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 23).ToString <> "" Then
                        ClsPoAcc.ValdationPostDoc(23, TxtID.Text, Math.Round(SUMTotalN("TotalDetails"), 4), BranchID)
                    End If

                End If

                ' New orders are logged as an addition, and the navigation list is refilled and
                ' moved to the last record. Edits are logged with their before and after values.
                If ActionRecord = False Then

                    SaveAllTransfer("إضافة أمر عمل", 92, 0, TxtInvoiceNo.Text, BranchID)

                    ' The number list is rebuilt for this branch and form value 23, filtered by
                    ' PermissionString, and then the form moves to the last record.
                    FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "23", LisNo, TxtInvoiceNo.Text, PermissionString)
                    BTNLASTRECORD()
                    Beep()
                Else

                    ' The edit log compares the amount, record, row count and date captured before
                    ' editing with the current net, grid row count and invoice date.
                    SaveAllTransferDoc("تعديل أمر عمل", 92, 1, TxtInvoiceNo.Text, BranchID, GetDisNo(AmountBefer), GetDisNo(TxtNet.Text), RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)

                    ' Putting the saved number into LisNo before ListNoShow makes the form
                    ' redisplay the order just saved.
                    LisNo.Text = TxtInvoiceNo.Text
                    ListNoShow()
                End If

                BtnNew.Focus()
                ' Undo is cleared only after a successful save.
                Undo = ""
            End If

        Catch ex As Exception
            ' Any exception before Commit undoes the delete, the header and every line together,
            ' so an edit never leaves the order half replaced. The exception is not rethrown; its
            ' message is shown.
            If Tr.Connection IsNot Nothing Then Tr.Rollback()
            MessageBox.Show(ex.Message)
        End Try
        ' These cleanup lines run after both success and a handled exception. The early return
        ' above does its own cleanup.
        cmd.Dispose()
        con.Close()

    End Sub


End Class
