' Saves the order on this form as one header row plus its item lines, using stored procedures that
' all run inside one SQL transaction. SaveRecord first prepares the key: in edit mode it deletes
' the current record so it can be written again, and otherwise it generates a new code and, when
' the number box is read-only, a new number. It then inserts the header from form controls and
' fixed values, and inserts one line for each filled row of DGVINVOICE and for each qualifying row
' of DGVINVOICER, all under the header's code, before committing. Posting, audit logging, list
' refresh and the optional price update run only after the commit, so they sit outside the
' transaction. The method reads and changes shared form state such as EditMode, TxtID,
' TxtInvoiceNo, LisNo and Undo.
Imports System.Data.SqlClient
Partial Public Class FrmOrderProductionSort
    Inherits Form

    ''' <summary>
    ''' Either every database write for the order lands or none does. A failure before the commit
    ''' rolls back the delete, the header and all lines together. Work done after the commit cannot
    ''' be undone by that rollback.
    ''' </summary>
    Sub SaveRecord()
        Dim Rslt As Integer
        Dim SqlConn As New SqlClient.SqlConnection
        SqlConn.ConnectionString = SqlConstring
        ' The connection must be open before BeginTransaction can be called on it.
        If SqlConn.State = ConnectionState.Closed Then SqlConn.Open()
        Dim SqlTrans As SqlTransaction
        Dim SqlComm As New SqlCommand
        SqlComm.Connection = SqlConn
        ' The command must be enlisted in this transaction. ADO.NET refuses to run a command on a
        ' connection with a pending local transaction unless the command's Transaction is set.
        SqlTrans = SqlConn.BeginTransaction
        SqlComm.Transaction = SqlTrans
        SqlComm.CommandType = CommandType.StoredProcedure
        Try
            ' In edit mode the record is rewritten rather than updated. Delete_AllInvioces runs
            ' with the current code, and the same code is inserted again below, all in the same
            ' transaction.
            If EditMode = True Then
                SqlComm.CommandText = "Delete_AllInvioces"
                SqlComm.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                ' CInt throws on a non-numeric code. That exception is caught below and rolls the
                ' transaction back.
                SqlComm.Parameters(0).Value = CInt(TxtID.Text)
                Rslt = SqlComm.ExecuteNonQuery
            Else
                If EditMode = False Then
' Jump target for the retry further down. Each pass asks MaxRecord2 for a code again and, when the
' number is generated, asks MaxRecord8 for a number again.
Start:
                    TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")

                    ' A number is generated only while the box is read-only. A number the user
                    ' typed is kept as entered and sent unchanged.
                    If TxtInvoiceNo.ReadOnly = True Then
                        ' The number lookup is filtered by form value 28, the current branch and
                        ' the financial ID, the same values this method writes into the header.
                        TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 28, "BranchID", ModPointOfSales.BranchID, "FinancialID", FinancialID)
                    End If
                End If
            End If
            ' The edit path has already put @InvoiceCode at index 0, and a retry through Start
            ' leaves the full header set in place. Clearing them keeps every index below in step
            ' with the order of the Add calls.
            SqlComm.Parameters.Clear()
            SqlComm.CommandText = "Insert_AllInvoices"
            SqlComm.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Parameters are addressed by position, so each index has to match the order of its
            ' Add call. Inserting a new parameter in the middle shifts every index after it.
            SqlComm.Parameters(0).Value = TxtID.Text
            SqlComm.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(1).Value = TxtInvoiceNo.Text
            SqlComm.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(2).Value = 0 ' CashierID  
            SqlComm.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(3).Value = ModPointOfSales.BranchID
            SqlComm.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' With no text or no selected value the provider is stored as 0. Otherwise the combo's
            ' SelectedValue is passed through as it is.
            If CmbNameProvider.Text = "" Or CmbNameProvider.SelectedValue Is Nothing Then
                SqlComm.Parameters(4).Value = 0 '  PrCuID
            Else
                SqlComm.Parameters(4).Value = CmbNameProvider.SelectedValue '  PrCuID
            End If

            SqlComm.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' A new order always records the logged-in user. An edit keeps UserOldNo only when
            ' ChangeUserNo is the string "True", and otherwise also records the logged-in user.
            If EditMode = False Then
                SqlComm.Parameters(5).Value = UserLoginID '  UserID
            Else
                If ChangeUserNo = "True" Then
                    SqlComm.Parameters(5).Value = UserOldNo '  UserID
                Else
                    SqlComm.Parameters(5).Value = UserLoginID '  UserID
                End If
            End If

            SqlComm.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(6).Value = FinancialID '  FinancialID

            SqlComm.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            SqlComm.Parameters(7).Value = "" '  DueDate

            SqlComm.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(8).Value = ""    '  ProvInvNo

            SqlComm.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(9).Value = ""    '  ProvInvDate
            SqlComm.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' The date text from DTInvoice is stored as entered. The same value is reused for
            ' SupplyInDate at index 53.
            SqlComm.Parameters(10).Value = DTInvoice.Text   '  DateGr

            SqlComm.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' CalnderID selects the conversion. With 0 the text goes through ConvertDateCalendarH,
            ' and any other value sends it through ConvertDateCalendarG. Either way the input is
            ' the same DTInvoice text.
            If CalnderID = 0 Then
                SqlComm.Parameters(11).Value = ConvertDateCalendarH(DTInvoice.Text)
            Else
                SqlComm.Parameters(11).Value = ConvertDateCalendarG(DTInvoice.Text)
            End If
            SqlComm.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
            ' The header totals are column sums from SUMTotalP, rounded to four places. For
            ' example, a sum of 125.678912 is stored as 125.6789.
            SqlComm.Parameters(12).Value = Math.Round(SUMTotalP("TotalDetails"), 4) '  TotalInv
            SqlComm.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters(13).Value = Math.Round(SUMTotalP("DiscountDetails"), 4) '  DiscountInv 
            SqlComm.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters(14).Value = Math.Round(SUMTotalP("NetDetails"), 4) '  NetInv
            SqlComm.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
            SqlComm.Parameters(15).Value = TxtNote.Text '  Note
            SqlComm.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
            SqlComm.Parameters(16).Value = False '  Done 
            SqlComm.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
            ' SelectedIndex is -1 when nothing is picked in CmbUpdatePrice, and that -1 is stored
            ' as is.
            SqlComm.Parameters(17).Value = CmbUpdatePrice.SelectedIndex '  UpdatePrice
            SqlComm.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(18).Value = 0 '  PayType
            SqlComm.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(19).Value = 0 '  OrderPurchase
            SqlComm.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Form value 28 ties this header to the number lookup, the GetPostDoc check, the
            ' posting call, the entry lookup and the list refresh further down. All of them use
            ' 28.
            SqlComm.Parameters(20).Value = 28 '  FrmValue
            SqlComm.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            SqlComm.Parameters(21).Value = CmbNameProvider.Text '  CustomerName
            SqlComm.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(22).Value = 0 '  PriceID
            SqlComm.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(23).Value = 0 '  QutationID
            SqlComm.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(24).Value = 0 '  ReturnInvoiceID

            SqlComm.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(25).Value = "" '  DateEnd

            SqlComm.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(26).Value = 0 '  SalesManCode

            SqlComm.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(27).Value = False '  Bookmark
            SqlComm.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters(28).Value = 0 '  PofitInvoice
            SqlComm.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
            ' Val reads the leading numeric part of the text and gives 0 when there is none. For
            ' example, "2.5 h" becomes 2.5 and "abc" becomes 0.
            SqlComm.Parameters(29).Value = Val(TxtTimeProd.Text)    '  BonusPercent
            SqlComm.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(30).Value = 0 '  CopyNo
            SqlComm.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(31).Value = TxtTime.Text '  TimeIN
            SqlComm.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' SelectedValue of the cost-center combo is passed without conversion.
            SqlComm.Parameters(32).Value = CmbCostCenter.SelectedValue '  CostCenterID
            SqlComm.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(33).Value = 0
            SqlComm.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(34).Value = 0
            SqlComm.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(35).Value = 0 '  EmployeeID
            SqlComm.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(36).Value = 0
            SqlComm.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(37).Value = 0 '  DeliveryID
            SqlComm.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(38).Value = 0
            SqlComm.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(39).Value = 0
            SqlComm.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(40).Value = 0
            SqlComm.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(41).Value = 0
            SqlComm.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(42).Value = 0 '  TypeReturn

            SqlComm.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(43).Value = "" '  DateDelivery
            SqlComm.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(44).Value = "" '  TimeDelivery
            SqlComm.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(45).Value = 0    '  BookingID

            SqlComm.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters(46).Value = 0    '  TaxAmount

            SqlComm.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
            SqlComm.Parameters(47).Value = 0    '  PerTaxAmount

            SqlComm.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(48).Value = "" '  PCTaxNo
            SqlComm.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters(49).Value = 0 '  CustPoint 

            SqlComm.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(50).Value = 0    '  PreparationID

            SqlComm.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(51).Value = "" '  WaybillNo

            SqlComm.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
            SqlComm.Parameters(52).Value = DBNull.Value '  QrCode
            SqlComm.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' SupplyInDate is copied from parameter 10, so it always equals DateGr. This line must
            ' stay after index 10 has been set.
            SqlComm.Parameters(53).Value = SqlComm.Parameters(10).Value '  تاريخ توريد الفاتورة "SupplyInDate"
            SqlComm.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(54).Value = "" '  CheckNo
            SqlComm.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(55).Value = "" '  CheckDate
            SqlComm.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(56).Value = DBNull.Value '  CurrencyID
            SqlComm.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
            SqlComm.Parameters(57).Value = 0 '  Transfer

            SqlComm.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(58).Value = 0 '  CustomerBranchID

            SqlComm.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(59).Value = "" '  MobileCustomer
            SqlComm.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
            SqlComm.Parameters(60).Value = "" '  AddressCustomer
            SqlComm.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(61).Value = "" '  IdentNoCustomer
            SqlComm.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(62).Value = "" '  CardNoCustomer
            SqlComm.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(63).Value = "" '  CouponNo 
            SqlComm.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(64).Value = 0 '  CarrierGoodID

            SqlComm.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(65).Value = 0 '  TaxExempReasonID
            SqlComm.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(66).Value = 0 '  ApprovalsID

            SqlComm.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(67).Value = "" '  ReferenceNo 

            SqlComm.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(68).Value = "" '  ContractNo 

            SqlComm.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(69).Value = "" '  InvoiceTypeTax

            SqlComm.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(70).Value = 0 '  PaymentPolicyID

            SqlComm.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
            SqlComm.Parameters(71).Value = DBNull.Value '  UUID

            SqlComm.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
            SqlComm.Parameters(72).Value = "" '  ContractDetails

            SqlComm.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
            SqlComm.Parameters(73).Value = False '  TaxBounsQty
            SqlComm.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(74).Value = 0 '  InvoiceOptionReturnID 
            SqlComm.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters(75).Value = "" '  EmailCustomer


            SqlComm.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(76).Value = 0 '  CategoryVatID

            SqlComm.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
            SqlComm.Parameters(77).Value = True

            SqlComm.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters(78).Value = 0  '   InvCountType
            SqlComm.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
            SqlComm.Parameters(79).Value = "" '  InvHashXml
            SqlComm.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
            SqlComm.Parameters(80).Value = "" '  Invoicexml

            SqlComm.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
            SqlComm.Parameters(81).Value = "" '  InvQrCode

            SqlComm.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
            SqlComm.Parameters(82).Value = False '  UploadGAZT
            SqlComm.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
            SqlComm.Parameters(83).Value = "" '  NotesGAZT

            SqlComm.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
            SqlComm.Parameters(84).Value = False '  ClearanceStatus

            ' Runs the header insert. Rslt receives the affected-row count that the procedure
            ' reports. ADO.NET returns -1 when the procedure suppresses row counts.
            Rslt = SqlComm.ExecuteNonQuery
            ' The Then branch is empty, so a positive count goes straight on to writing the lines.
            If Rslt > 0 Then
            Else
                ' A new order with a generated number goes back to Start for a fresh code and
                ' number. A new order with a typed number is rolled back and stops here, before
                ' any lines are written. In edit mode the save carries on.
                If EditMode = False Then
                    If TxtInvoiceNo.ReadOnly = True Then
                        ' The retry stays on the same connection and transaction. It goes back
                        ' through the parameter clear and rebuilds the whole header.
                        GoTo Start
                    Else
                        ' This exit bypasses the cleanup at the end of the method, so it disposes
                        ' the command and closes the connection itself.
                        SqlTrans.Rollback()
                        SqlComm.Dispose()
                        SqlConn.Close()
                        Exit Sub
                    End If
                End If
            End If
            ' The detail parameter set is built once and reused for every row of both grids. Only
            ' the values change per row, so the 34 positions 0 to 33 must keep the order of the
            ' Add calls below.
            SqlComm.Parameters.Clear()
            SqlComm.CommandText = "Insert_AllInvoicesDetails"
            SqlComm.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input

            SqlComm.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            SqlComm.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

            ' @InvoiceItemID is added last, at index 33, and receives the row's 1-based position
            ' in its grid.
            SqlComm.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Every real row of DGVINVOICE is written, with no check on item or quantity. This
            ' differs from the filtered second grid below.
            For Each RowItem As DataGridViewRow In DGVINVOICE.Rows
                ' IsNewRow skips the grid's empty input row, which is not part of the order.
                If Not RowItem.IsNewRow Then
                    SqlComm.Parameters(0).Value = TxtID.Text
                    ' Cells read with .ToString throw when their Value is Nothing. The catch then
                    ' rolls back the header and any lines already written.
                    SqlComm.Parameters(1).Value = RowItem.Cells("ItemID").Value.ToString
                    SqlComm.Parameters(2).Value = RowItem.Cells("UnitID").Value.ToString
                    SqlComm.Parameters(3).Value = RowItem.Cells("WarehouseID").Value.ToString
                    ' Quantities and money values go through Val, so text without a leading number
                    ' is stored as 0.
                    SqlComm.Parameters(4).Value = Val(RowItem.Cells("Quantity").Value)
                    SqlComm.Parameters(5).Value = Val(RowItem.Cells("QuantityBouns").Value)
                    SqlComm.Parameters(6).Value = Val(RowItem.Cells("QuantityFull").Value)
                    SqlComm.Parameters(7).Value = Val(RowItem.Cells("Price").Value.ToString)
                    SqlComm.Parameters(8).Value = Val(RowItem.Cells("TotalDetails").Value.ToString)
                    SqlComm.Parameters(9).Value = Val(RowItem.Cells("DiscountDetails").Value.ToString)
                    SqlComm.Parameters(10).Value = Val(RowItem.Cells("NetDetails").Value.ToString)
                    SqlComm.Parameters(11).Value = Val(RowItem.Cells("CostPrice").Value.ToString)
                    SqlComm.Parameters(12).Value = Val(RowItem.Cells("OtherPrice").Value.ToString)
                    SqlComm.Parameters(13).Value = RowItem.Cells("OfferItem").Value.ToString
                    SqlComm.Parameters(14).Value = RowItem.Cells("ProductItem").Value.ToString
                    SqlComm.Parameters(15).Value = "" '  SerialNo
                    SqlComm.Parameters(16).Value = RowItem.Cells("NotesItem").Value.ToString
                    SqlComm.Parameters(17).Value = 0 '  TaxDetails
                    SqlComm.Parameters(18).Value = 0 '  TaxPerItem

                    SqlComm.Parameters(19).Value = ""
                    SqlComm.Parameters(20).Value = 0
                    SqlComm.Parameters(21).Value = 0
                    SqlComm.Parameters(22).Value = 0
                    SqlComm.Parameters(23).Value = 0 ' 'ComisEmp
                    SqlComm.Parameters(24).Value = RowItem.Cells("BatchNo").Value.ToString

                    SqlComm.Parameters(25).Value = 0
                    SqlComm.Parameters(26).Value = 0
                    SqlComm.Parameters(27).Value = 0
                    SqlComm.Parameters(28).Value = ""
                    SqlComm.Parameters(29).Value = 0
                    SqlComm.Parameters(30).Value = 0
                    SqlComm.Parameters(31).Value = ""
                    SqlComm.Parameters(32).Value = ""
                    ' The line number comes from the grid index plus one. For example, the third
                    ' row has index 2 and is stored as 3.
                    SqlComm.Parameters(33).Value = RowItem.Index + 1
                    ' Rslt is overwritten on each line, so after the loops it holds the count from
                    ' the last statement executed.
                    Rslt = SqlComm.ExecuteNonQuery
                End If
            Next
            ' The second grid's rows go into the same detail procedure under the same invoice
            ' code.
            For Each RowItem As DataGridViewRow In DGVINVOICER.Rows
                If Not RowItem.IsNewRow Then
                    ' A row here is written only when ItemIDR is not empty and QuantityR is above
                    ' zero. For example, a row with item "A1" and quantity 0 is skipped.
                    If Not RowItem.Cells("ItemIDR").Value.ToString = "" Then
                        If Val(RowItem.Cells("QuantityR").Value.ToString) > 0 Then
                            SqlComm.Parameters(0).Value = TxtID.Text
                            SqlComm.Parameters(1).Value = RowItem.Cells("ItemIDR").Value.ToString
                            SqlComm.Parameters(2).Value = RowItem.Cells("UnitIDR").Value.ToString
                            SqlComm.Parameters(3).Value = RowItem.Cells("WarehouseIDR").Value.ToString
                            SqlComm.Parameters(4).Value = Val(RowItem.Cells("QuantityR").Value)
                            SqlComm.Parameters(5).Value = Val(RowItem.Cells("QuantityBounsR").Value)
                            SqlComm.Parameters(6).Value = Val(RowItem.Cells("QuantityFullR").Value)
                            ' Price and amounts in this grid are rounded to four places before
                            ' they are stored, unlike the first grid.
                            SqlComm.Parameters(7).Value = Math.Round(Val(RowItem.Cells("PriceR").Value.ToString), 4)
                            SqlComm.Parameters(8).Value = Math.Round(Val(RowItem.Cells("TotalDetailsR").Value.ToString), 4)
                            SqlComm.Parameters(9).Value = Math.Round(Val(RowItem.Cells("DiscountDetailsR").Value.ToString), 4)
                            SqlComm.Parameters(10).Value = Math.Round(Val(RowItem.Cells("NetDetailsR").Value), 4)
                            ' Rows from this grid always carry a cost price of 0.
                            SqlComm.Parameters(11).Value = 0 '  CostPrice
                            SqlComm.Parameters(12).Value = Val(RowItem.Cells("OtherPriceR").Value.ToString) '  OtherPrice
                            SqlComm.Parameters(13).Value = RowItem.Cells("OfferItemR").Value.ToString
                            SqlComm.Parameters(14).Value = RowItem.Cells("ProductItemR").Value.ToString
                            SqlComm.Parameters(15).Value = "" '  SerialNo
                            SqlComm.Parameters(16).Value = RowItem.Cells("NotesItemR").Value.ToString
                            SqlComm.Parameters(17).Value = 0 '  TaxDetails
                            SqlComm.Parameters(18).Value = 0 '  TaxPerItem
                            SqlComm.Parameters(19).Value = ""
                            SqlComm.Parameters(20).Value = 0
                            SqlComm.Parameters(21).Value = 0
                            SqlComm.Parameters(22).Value = 0
                            SqlComm.Parameters(23).Value = 0 ' 'ComisEmp
                            SqlComm.Parameters(24).Value = RowItem.Cells("BatchNoR").Value.ToString

                            SqlComm.Parameters(25).Value = 0
                            SqlComm.Parameters(26).Value = 0
                            SqlComm.Parameters(27).Value = 0
                            SqlComm.Parameters(28).Value = ""
                            SqlComm.Parameters(29).Value = 0
                            SqlComm.Parameters(30).Value = 0
                            SqlComm.Parameters(31).Value = ""
                            SqlComm.Parameters(32).Value = ""
                            ' The line numbers restart at 1 for this grid, because the index is
                            ' this grid's own. For example, its first row is stored as 1 even when
                            ' the first grid also has a row 1.
                            SqlComm.Parameters(33).Value = RowItem.Index + 1
                            Rslt = SqlComm.ExecuteNonQuery
                        End If
                    End If
                End If
            Next
            ' The commit makes the delete, the header and all lines permanent at once. Everything
            ' after this point runs outside the transaction.
            SqlTrans.Commit()
            ' This tests the last statement's count: the last line inserted, or the header when no
            ' line was written. When that count is not positive, all the follow-up steps below are
            ' skipped even though the data is committed.
            If Rslt > 0 Then
                SaveRecordExpress()
                ' After a successful save the number box is locked again, so the next new order
                ' gets a generated number.
                TxtInvoiceNo.ReadOnly = True
                BTNENABLEDTRUE()
                ' With posting enabled for document type "28", the order is always posted with its
                ' net total. Otherwise it is posted only when GetEnter10 finds an existing entry
                ' for this number, branch, financial ID and type 28.
                If Clsmain.GetPostDoc("28") = True Then
                    ' The net total is recalculated from the grid with the same rounding as the
                    ' header's NetInv.
                    ClsPoAcc.ValdationPostDoc(28, TxtID.Text, Math.Round(SUMTotalP("NetDetails"), 4), BranchID)
                Else
                    Dim EnterNo = GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", ModPointOfSales.BranchID, "FinancialID", FinancialID, "GaneralType", 28)

                    ' A non-empty lookup result is what triggers posting when automatic posting is
                    ' turned off.
                    If EnterNo.ToString <> "" Then
                        ClsPoAcc.ValdationPostDoc(28, TxtID.Text, Math.Round(SUMTotalP("NetDetails"), 4), BranchID)
                    End If
                End If

                If EditMode = False Then
                    ' Logs the addition with the order number and branch.
                    SaveAllTransfer("إضافة أمر فرز اصناف", 201, 0, TxtInvoiceNo.Text, ModPointOfSales.BranchID)
                    ' Refreshes the number list for this branch and form value "28", after which
                    ' BTNLASTRECORD moves to the last record.
                    FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", ModPointOfSales.BranchID, "FrmValue", "28", LisNo, TxtInvoiceNo.Text, PermissionString)
                    BTNLASTRECORD()
                    Beep()
                Else
                    ' Logs the change using RecordBefer, the current grid row count, DateBefer and
                    ' the new date. Those earlier values have to be captured before the edit
                    ' starts.
                    SaveAllTransferDoc("تعديل أمر فرز أصناف", 201, 1, TxtInvoiceNo.Text, ModPointOfSales.BranchID, 0, 0, RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                    ' Points the list at the saved number, and ListNoShow then redisplays that
                    ' record.
                    LisNo.Text = TxtInvoiceNo.Text
                    ListNoShow()
                End If
                ' UpdatePr is compared as text, so only the exact string "True" runs
                ' UpdatePriceItems.
                If UpdatePr = "True" Then
                    UpdatePriceItems()
                End If
                BtnNew.Focus()
                ' Clearing Undo marks the form as having no pending changes after a successful
                ' save.
                Undo = ""
            End If
        Catch ex As Exception
            ' Any exception before the commit rolls back the header, the lines and, in edit mode,
            ' the delete; the message is shown either way.
            If SqlTrans.Connection IsNot Nothing Then SqlTrans.Rollback()
            ' SqlTransaction drops its Connection after a commit or rollback. An exception thrown
            ' after the commit, such as during posting or logging, therefore skips the rollback
            ' and only shows the message.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        ' Runs after both a normal finish and a caught exception. Only the typed-number early exit
        ' does its own cleanup.
        SqlComm.Dispose()
        SqlConn.Close()
    End Sub


End Class
