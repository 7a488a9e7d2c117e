' Saves the form's invoice to SQL Server inside one transaction: with X True it first deletes the
' stored invoice, then inserts the header through Insert_AllInvoices and calls
' Insert_AllInvoicesDetails once for each grid row. One SqlCommand is reused for every step, and
' its parameter list is cleared and rebuilt between procedures. Values are set by position, so
' each index must match the order of the Add calls. X decides whether the delete runs, whether new
' codes are drawn, which user is recorded and which audit call follows. After commit the method
' may post the document, refreshes buttons and lists, writes an audit entry and sends mobile and
' email notices; an exception before commit rolls everything back and shows the message.
Imports System.Data.SqlClient

Partial Public Class FrmReturnInvoiceJobOrder
    Inherits Form

    ''' <summary>
    ''' Reads every value straight from the form's controls and grid, so they must already be
    ''' filled; nothing is returned, and any failure shows up only as a message box from the Catch
    ''' block.
    ''' </summary>
    Public Sub SaveRecord()
        Using Connection As New SqlConnection(SqlConstring)
            ' A newly created connection is closed, so this always opens it before the transaction
            ' begins.
            If Connection.State = ConnectionState.Closed Then Connection.Open()
            Dim Transaction As SqlTransaction
            Dim Command As New SqlCommand
            Command.Connection = Connection
            ' The transaction is begun outside the Try so the Catch can roll it back; the delete,
            ' header insert and detail inserts all run inside it and succeed or fail together.
            Transaction = Connection.BeginTransaction
            Command.Transaction = Transaction
            Command.CommandType = CommandType.StoredProcedure
            ' Holds the affected-row count of the latest ExecuteNonQuery; both the retry decision
            ' after the header insert and the post-commit block read it.
            Dim n As Integer
            Try




                ' When X is True the stored record with the current InvoiceCode is deleted first,
                ' and the header is re-inserted below under the same code and number; CInt throws
                ' on non-numeric TxtID text, which ends in the Catch and a rollback.
                If X = True Then
                    Command.CommandText = "Delete_AllInvioces"
                    Command.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    Command.Parameters(0).Value = CInt(TxtID.Text)
                    n = Command.ExecuteNonQuery()
                Else

                End If
                ' With X True the code skips drawing new numbers and reuses the code and number
                ' already in the text boxes.
                If X = True Then GoTo lll
' Re-entry point for the retry path: when a header insert with X False affects no rows and the
' number box is read-only, control jumps back here to draw new codes and try again, repeating for
' as long as zero rows are affected.
RRR:
                ' TxtID takes whatever MaxRecord2 returns for AllInvoices.InvoiceCode; the invoice
                ' number is replaced only when the user cannot edit it, scoped by form value 31,
                ' branch and financial period, so a typed number is kept.
                TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
                If TxtInvoiceNo.ReadOnly = True Then
                    TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 31, "BranchID", BranchID, "FinancialID", FinancialID)

                End If
lll:
                ' Clearing is required because the delete may have left @InvoiceCode in the
                ' collection, which would shift every positional index below by one.
                Command.Parameters.Clear()
                Command.CommandText = "Insert_AllInvoices"

                ' Parameters(k) is the k-th Add since the Clear; adding or removing an Add
                ' anywhere means renumbering every later index, or values land in the wrong
                ' parameter.
                Command.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(0).Value = TxtID.Text
                Command.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(1).Value = TxtInvoiceNo.Text
                Command.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' The fund combo is used as the cashier only when the first payment type is
                ' selected, and any other index stores 0; the same SelectedIndex is stored again
                ' as @PayType.
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    Command.Parameters(2).Value = CmbFund.SelectedValue
                Else
                    Command.Parameters(2).Value = 0
                End If
                Command.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(3).Value = BranchID
                Command.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input


                ' Or evaluates both sides; a name that is typed but not matched in the list has no
                ' SelectedValue, so 0 is stored as the ID while the typed text still goes to
                ' @CustomerName.
                If CmbNameCustomers.Text = "" Or CmbNameCustomers.SelectedValue Is Nothing Then
                    Command.Parameters(4).Value = 0
                Else
                    Command.Parameters(4).Value = CmbNameCustomers.SelectedValue
                End If
                Command.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' New saves store the logged-in user; with X True, UserOldNo is stored only when
                ' ChangeUserNo equals the exact string "True", and any other value stores the
                ' current login.
                If X = False Then
                    Command.Parameters(5).Value = UserLoginID
                Else
                    If ChangeUserNo = "True" Then
                        Command.Parameters(5).Value = UserOldNo
                    Else
                        Command.Parameters(5).Value = UserLoginID
                    End If
                End If

                Command.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(6).Value = FinancialID

                Command.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                Command.Parameters(7).Value = ""
                Command.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(8).Value = ""
                Command.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(9).Value = ""
                Command.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' @DateGr gets the picker text unchanged, and @SupplyInDate later copies this same
                ' value from index 10.
                Command.Parameters(10).Value = DTInvoice.Text
                Command.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' The second date comes from ConvertDateCalendarH when CalnderID is 0 and from
                ' ConvertDateCalendarG for any other value; both convert the same picker text.
                If CalnderID = 0 Then
                    Command.Parameters(11).Value = ConvertDateCalendarH(DTInvoice.Text)
                Else
                    Command.Parameters(11).Value = ConvertDateCalendarG(DTInvoice.Text)
                End If
                Command.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                ' GetDisNo turns the displayed amounts into numbers; the payment box is stored as
                ' the invoice discount and is also the amount later passed to document posting.
                Command.Parameters(12).Value = GetDisNo(Me.TxtTotals.Text)
                Command.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                Command.Parameters(13).Value = GetDisNo(Me.TxtPayment.Text)
                Command.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                Command.Parameters(14).Value = GetDisNo(Me.TxtNet.Text)
                Command.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters(15).Value = TxtNote.Text
                Command.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                Command.Parameters(16).Value = False
                Command.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(17).Value = 0
                Command.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(18).Value = CmbTypeInvoice.SelectedIndex
                Command.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(19).Value = 0
                Command.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                ' Form value 31 matches the value used when drawing the number, in the posting
                ' check and in the movement lookup, so changing it here alone would separate this
                ' record from those steps.
                Command.Parameters(20).Value = 31
                Command.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                Command.Parameters(21).Value = CmbNameCustomers.Text
                Command.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(22).Value = 0
                Command.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(23).Value = 0

                Command.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' Val reads only the leading number of the text, so an empty or non-numeric box
                ' stores 0 and "125abc" stores 125.
                Command.Parameters(24).Value = Val(TxtInvoiceSalesNo.Text)
                Command.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(25).Value = ""


                Command.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(26).Value = CmbNameSalesman.SelectedValue
                Command.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(27).Value = False
                Command.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                Command.Parameters(28).Value = 0
                Command.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                ' @BonusPercent is filled from the TxtLoan box through GetDisNo.
                Command.Parameters(29).Value = GetDisNo(TxtLoan.Text)
                Command.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(30).Value = 0
                Command.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(31).Value = TxtTime.Text
                Command.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(32).Value = CmbCostCenter.SelectedValue
                Command.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(33).Value = 0
                Command.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(34).Value = 0
                Command.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(35).Value = 0
                Command.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(36).Value = 0
                Command.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(37).Value = 0
                Command.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(38).Value = 0
                Command.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(39).Value = 0
                Command.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(40).Value = 0
                Command.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(41).Value = 0
                Command.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(42).Value = 0
                Command.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(43).Value = ""
                Command.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(44).Value = ""
                Command.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(45).Value = 0

                Command.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                Command.Parameters(46).Value = GetDisNo(Me.TxtTaxTotal.Text)

                Command.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                Command.Parameters(47).Value = 0

                Command.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(48).Value = TxtTaxNo.Text
                Command.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                Command.Parameters(49).Value = 0
                Command.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(50).Value = 0
                Command.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(51).Value = ""
                Command.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                Command.Parameters(52).Value = DBNull.Value
                Command.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' Copies whatever was stored at index 10 (@DateGr), so moving the @DateGr Add
                ' changes what this copy picks up.
                Command.Parameters(53).Value = Command.Parameters(10).Value

                Command.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(54).Value = ""

                Command.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(55).Value = ""

                Command.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(56).Value = DBNull.Value

                Command.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                Command.Parameters(57).Value = 0


                Command.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(58).Value = 0


                Command.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(59).Value = TxtMobielNo.Text

                Command.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                Command.Parameters(60).Value = TxtAddress.Text

                Command.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(61).Value = TxtIdNo.Text

                Command.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(62).Value = TxtCardNo.Text


                Command.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(63).Value = ""

                Command.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(64).Value = 0

                Command.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(65).Value = 0


                Command.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(66).Value = 0

                Command.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(67).Value = ""
                Command.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(68).Value = ""

                Command.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(69).Value = ""

                Command.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(70).Value = 0

                Command.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                Command.Parameters(71).Value = DBNull.Value

                Command.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters(72).Value = ""

                Command.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                Command.Parameters(73).Value = False


                Command.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(74).Value = 0

                Command.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(75).Value = Me.TxtEmailCus.Text


                Command.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' If either tax setting reads 0 through Val, which includes empty or non-numeric
                ' text, category 3 is stored; only when both are non-zero is 2 stored. Example:
                ' ProTax "15" with BranchProTax "0" gives 3.
                If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                    Command.Parameters(76).Value = 3
                Else
                    Command.Parameters(76).Value = 2
                End If

                Command.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
                Command.Parameters(77).Value = True

                Command.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters(78).Value = 0

                Command.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                Command.Parameters(79).Value = ""

                Command.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters(80).Value = ""

                Command.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters(81).Value = ""


                Command.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                Command.Parameters(82).Value = False

                Command.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters(83).Value = ""

                Command.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                Command.Parameters(84).Value = False


                Command.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' A zero, empty or non-numeric box sends DBNull instead of 0, while "12" sends 12;
                ' the city ID below follows the same rule.
                If Val(TxtCountryID.Text) = 0 Then
                    Command.Parameters(85).Value = DBNull.Value
                Else
                    Command.Parameters(85).Value = Val(TxtCountryID.Text)
                End If

                Command.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                If Val(TxtCityID.Text) = 0 Then
                    Command.Parameters(86).Value = DBNull.Value
                Else
                    Command.Parameters(86).Value = Val(TxtCityID.Text)
                End If

                Command.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                Command.Parameters(87).Value = TxtDist.Text

                Command.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(88).Value = TxtBulidNo.Text

                Command.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(89).Value = TxtSubNo.Text

                Command.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters(90).Value = TxtZip.Text

                Command.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                ' Passed through Val, so an empty box stores 0.
                Command.Parameters(91).Value = Val(TxtTypeIdnitityNo.Text)

                n = Command.ExecuteNonQuery()
                ' A positive row count goes straight to the detail rows; with zero rows and X True
                ' control also falls through to the details, while with X False it either retries
                ' with new codes or, for a user-typed number, leaves the method.
                If n > 0 Then GoTo SS
                If X = False Then
                    If TxtInvoiceNo.ReadOnly = True Then
                        GoTo RRR
                    Else
                        ' Leaves without Commit; the Using block still disposes the connection on
                        ' the way out.
                        Exit Sub
                    End If
                End If

SS:
                ' The detail parameters are declared once without values, and only their values
                ' are overwritten for each grid row inside the loop.
                Command.Parameters.Clear()
                Command.CommandText = "Insert_AllInvoicesDetails"
                Command.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input

                Command.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
                Command.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
                Command.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input


                Command.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
                Command.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                Command.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                Command.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input

                Command.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                Command.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input

                Command.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input


                Command.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                Command.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
                Command.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input

                Command.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
                Command.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
                Command.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                Command.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                Command.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input

                Command.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input

                Command.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                Command.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input


                ' The grid's placeholder new row is skipped; every other row becomes one detail
                ' record under the header's InvoiceCode taken from TxtID.
                For Each row As DataGridViewRow In DGVINVOICE.Rows
                    If Not row.IsNewRow Then

                        Command.Parameters(0).Value = TxtID.Text
                        ' Calling ToString on a cell whose Value is Nothing throws, so each of
                        ' these columns needs a value; the exception reaches the Catch and rolls
                        ' back the header too.
                        Command.Parameters(1).Value = row.Cells("ItemID").Value.ToString()
                        Command.Parameters(2).Value = row.Cells("UnitID").Value.ToString
                        Command.Parameters(3).Value = row.Cells("WarehouseID").Value.ToString()

                        ' The quantities go through Val directly on the cell value, so non-numeric
                        ' content becomes 0 instead of raising an error.
                        Command.Parameters(4).Value = Val(row.Cells("Quantity").Value)
                        Command.Parameters(5).Value = Val(row.Cells("QuantityBouns").Value)
                        Command.Parameters(6).Value = Val(row.Cells("QuantityFull").Value)

                        Command.Parameters(7).Value = Val(row.Cells("Price").Value.ToString)
                        Command.Parameters(8).Value = Val(row.Cells("TotalDetails").Value.ToString)
                        Command.Parameters(9).Value = Val(row.Cells("DiscountDetails").Value.ToString)
                        Command.Parameters(10).Value = Val(row.Cells("NetDetails").Value.ToString)

                        Command.Parameters(11).Value = Val(row.Cells("CostPrice").Value.ToString)
                        Command.Parameters(12).Value = Val(row.Cells("OtherPrice").Value.ToString)

                        Command.Parameters(13).Value = row.Cells("OfferItem").Value.ToString()
                        Command.Parameters(14).Value = row.Cells("ProductItem").Value.ToString()

                        Command.Parameters(15).Value = row.Cells("SerialNo").Value.ToString()
                        Command.Parameters(16).Value = row.Cells("NotesItem").Value.ToString()

                        Command.Parameters(17).Value = Val(row.Cells("TaxDetails").Value.ToString())
                        Command.Parameters(18).Value = Val(row.Cells("TaxPerItem").Value.ToString)
                        Command.Parameters(19).Value = row.Cells("ItemSpID").Value.ToString()
                        Command.Parameters(20).Value = row.Cells("UnitSpID").Value.ToString()

                        ' Fixed 0 or empty values fill the parameters the grid does not supply;
                        ' @SpeciaQty alone is filled from the QuantityS column.
                        Command.Parameters(21).Value = 0
                        Command.Parameters(22).Value = row.Cells("EmployeeID").Value.ToString()
                        Command.Parameters(23).Value = 0
                        Command.Parameters(24).Value = row.Cells("BatchNo").Value.ToString()

                        Command.Parameters(25).Value = 0
                        Command.Parameters(26).Value = Val(row.Cells("QuantityS").Value.ToString)
                        Command.Parameters(27).Value = 0
                        Command.Parameters(28).Value = ""

                        Command.Parameters(29).Value = 0
                        Command.Parameters(30).Value = 0

                        ' Tax code cascade, where the first match wins: a positive TaxPerItem
                        ' gives "S"; otherwise a branch setting of 0 gives "O"; otherwise a ProTax
                        ' of 0 gives "Z"; otherwise the row's own code is kept, except that "S" on
                        ' an untaxed row becomes "Z". Example: TaxPerItem 0, BranchProTax "1",
                        ' ProTax "1" and row code "S" store "Z".
                        If Val(row.Cells("TaxPerItem").Value.ToString()) > 0 Then
                            Command.Parameters(31).Value = "S"
                        Else
                            If Val(BranchProTax) = 0 Then
                                Command.Parameters(31).Value = "O"
                            Else
                                If Val(ProTax) = 0 Then
                                    Command.Parameters(31).Value = "Z"
                                Else
                                    If row.Cells("TaxCode").Value.ToString() = "S" Then
                                        Command.Parameters(31).Value = "Z"
                                    Else
                                        Command.Parameters(31).Value = row.Cells("TaxCode").Value.ToString()
                                    End If
                                End If
                            End If
                        End If


                        Command.Parameters(32).Value = ""
                        ' The row's position in the grid plus one, so the first row is item 1 and
                        ' the third is item 3; re-sorting the grid before saving changes these
                        ' numbers.
                        Command.Parameters(33).Value = row.Index + 1

                        ' After the loop n holds the count of the last detail insert; with no
                        ' detail rows it keeps the count left by the header step.
                        n = Command.ExecuteNonQuery()
                    End If
                Next row
                ' Commit comes before posting, audit and notifications, so a failure in those
                ' steps cannot undo the saved invoice.
                Transaction.Commit()
                ' The follow-up steps depend on the last insert having affected at least one row.
                If n > 0 Then

                    '*******************************Start posting the doc**********************************

                    If GetPostDoc("31") = True Then
                        ' When posting is enabled for form value 31, the document is posted with
                        ' its code, the payment amount and the branch; otherwise it is posted only
                        ' if GetEnter10 returns a non-empty MoveID from ViewMovementsEntry for
                        ' this number, branch, period and type 31.
                        ClsPoAcc.ValdationPostDoc("31", TxtID.Text, GetDisNo(Me.TxtPayment.Text), BranchID)
                    Else
                        If GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", "31").ToString <> "" Then
                            ClsPoAcc.ValdationPostDoc("31", TxtID.Text, GetDisNo(Me.TxtPayment.Text), BranchID)
                        End If
                    End If

                    '*******************************End posting the doc***********************************

                    BtnNew.Focus()
                    ' Locking the number box means a later save draws a generated number and can
                    ' take the retry path at RRR.
                    TxtInvoiceNo.ReadOnly = True
                    Call BTNENABLEDTRUE()
                    ' With X False an audit entry is written with 207 and 0, the number list is
                    ' refilled through FILLCOMBOBOXUSER8 and the form moves to the last record;
                    ' with X True SaveAllTransferDoc records the previous amount, record and date
                    ' beside the new net, row count and date.
                    If X = False Then
                        SaveAllTransfer("إضافة مردود أمر عمل", 207, 0, TxtInvoiceNo.Text, BranchID)
                        FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "31", LisNo, TxtInvoiceNo.Text, PermissionString)
                        BTNLASTRECORD()
                        Beep()
                    Else
                        SaveAllTransferDoc("تعديل مردود أمر عمل", 207, 1, TxtInvoiceNo.Text,
                        BranchID, GetDisNo(AmountBefer), GetDisNo(TxtNet.Text), RecordBefer,
                            DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                        ' Re-selecting the saved number in LisNo before ListNoShow redisplays the
                        ' record that was just edited.
                        LisNo.Text = TxtInvoiceNo.Text
                        ListNoShow()
                    End If
                    ' Both notification calls use "64", not 31, and run after either audit branch.
                    SendMobile("64")
                    SendEmails("64")
                    BtnNew.Focus()
                End If
            Catch ex As Exception
                ' After Commit the transaction's Connection is Nothing, so Rollback runs only for
                ' errors raised before the commit; later errors, such as those from posting or
                ' notifications, only show their message.
                If Transaction.Connection IsNot Nothing Then
                    Transaction.Rollback()
                End If
                MsgBox(ex.Message)
            End Try
            ' The command is disposed after the Try block, and the Using block closes and disposes
            ' the connection.
            Command.Dispose()
        End Using
    End Sub

End Class
