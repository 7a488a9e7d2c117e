' Saves a document of form type 24 by reusing one stored-procedure command inside a single SQL
' transaction. On edit it first deletes the stored document by its code; on a new document it
' draws fresh codes. It then inserts the header, built from text boxes, combos and many fixed
' defaults, followed by one detail row per grid line taken from DGVINVOICE cells. Posting,
' logging, list refresh and optional price updates run only after the commit, so a failure there
' leaves the saved rows in place. The form's Edit flag decides the delete-or-number step, the user
' ID stored and which log call is made.
#Disable Warning IDE1006 ' Naming Styles
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports PointOfSales.BasicStores
Imports PointOfSales.Classes
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Imaging
Imports PointOfSales.ECRLIB
Imports PointOfSales.SpanapiWrapper
Imports PointOfSales.Accounting

Partial Public Class FrmReceiptProduction
    Inherits Form

    ''' <summary>
    ''' Saves the receipt header and its item lines in one transaction. After the commit it posts
    ''' the accounting entry, logs the change and refreshes the list. An exception before the
    ''' commit rolls back the header and lines together; any exception shows its message and is
    ''' not rethrown.
    ''' </summary>
    Sub SaveRecord()
        Dim cmd As SqlCommand
        Dim num As Integer
        ' A new connection is created for each save, so it is always Closed here and Open always
        ' runs. The open and BeginTransaction sit outside the Try, so a failure there reaches the
        ' caller instead of the message box.
        Dim MySqlCon As New SqlConnection
        MySqlCon.ConnectionString = SqlConstring
        If MySqlCon.State = ConnectionState.Closed Then
            MySqlCon.Open()
        End If
        Dim sqlTran As SqlTransaction
        cmd = New SqlCommand
        cmd.Connection = MySqlCon
        ' SqlClient refuses to execute a command on a connection with a pending transaction unless
        ' the command is enlisted in it. Because of that, every statement below, the delete
        ' included, commits or rolls back together.
        sqlTran = MySqlCon.BeginTransaction
        cmd.Transaction = sqlTran
        cmd.CommandType = CommandType.StoredProcedure
        Try
            ' On edit the stored document is deleted by its InvoiceCode and reinserted below under
            ' the same code, so an edit is a full replace. Since the delete runs inside the
            ' transaction, a later failure undoes it. CInt throws on non-numeric ID text, which
            ' lands in the Catch.
            If Edit Then
                cmd.CommandText = "Delete_AllInvioces"
                cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(0).Value = CInt(TxtID.Text)
                num = cmd.ExecuteNonQuery
            Else
                If Not Edit Then
TheCode:
                    ' The body runs once because of While False. It is re-entered only through
                    ' GoTo TheCode when a new auto-numbered document's header insert reports no
                    ' rows; both codes are then recomputed before the header is rebuilt.
                    Do
                        ' TxtID receives the value MaxRecord2 returns for AllInvoices.InvoiceCode.
                        ' That value then serves as the code for the header and for every detail
                        ' line.
                        TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
                        ' A read-only number field means the program assigns the number, filtered
                        ' by form value 24, branch and financial period. A number the user typed
                        ' is kept as entered.
                        If TxtInvoiceNo.ReadOnly Then
                            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 24, "BranchID", BranchID, "FinancialID", FinancialID)
                        End If
                    Loop While False
                End If
            End If
            ' The command is reused, so the delete parameter, or after a GoTo retry the previous
            ' header set, must be cleared. Otherwise the Add calls would append and the positional
            ' indexes below would address stale parameters.
            cmd.Parameters.Clear()
            cmd.CommandText = "Insert_AllInvoices"
            ' Values are set by position, so each Add must stay paired with the assignment to its
            ' index; inserting a parameter in the middle shifts every later index. Text assigned
            ' to Int parameters is converted at execution, and non-numeric text fails there and
            ' rolls back.
            cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(0).Value = TxtID.Text
            cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(1).Value = TxtInvoiceNo.Text
            cmd.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(2).Value = 0
            cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(3).Value = BranchID
            cmd.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' With no customer text or no selected value, the customer is stored as 0 rather than
            ' left null.
            If CmbNameCustomers.Text = "" Or CmbNameCustomers.SelectedValue Is Nothing Then
                cmd.Parameters(4).Value = 0
            Else
                cmd.Parameters(4).Value = CmbNameCustomers.SelectedValue
            End If
            cmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' A new document records the logged-in user. An edit keeps the previous user only when
            ' ChangeUserNo is the string "True"; otherwise the editor's ID replaces it.
            If Not Edit Then
                cmd.Parameters(5).Value = UserLoginID
            Else
                If ChangeUserNo = "True" Then
                    cmd.Parameters(5).Value = UserOldNo
                Else
                    cmd.Parameters(5).Value = UserLoginID
                End If
            End If
            cmd.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(6).Value = FinancialID
            cmd.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            cmd.Parameters(7).Value = ""
            cmd.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(8).Value = TxtPatch.Text
            cmd.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(9).Value = ""
            cmd.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' DateGr stores the picker's displayed text, so its format follows the control's
            ' format settings. SupplyInDate below copies this same value.
            cmd.Parameters(10).Value = DTInvoice.Text
            cmd.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' CalnderID picks the converter that fills DateHi: 0 uses ConvertDateCalendarH and any
            ' other value uses ConvertDateCalendarG. Both are fed the same picker text.
            If CalnderID = 0 Then
                cmd.Parameters(11).Value = Clsmain.ConvertDateCalendarH(DTInvoice.Text)
            Else
                cmd.Parameters(11).Value = Clsmain.ConvertDateCalendarG(DTInvoice.Text)
            End If
            cmd.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
            ' Header totals are sums of grid columns rounded to four places; for example, a column
            ' sum of 10.123456 is stored as 10.1235. The same rounded net sum is passed again to
            ' the accounting post after the commit.
            cmd.Parameters(12).Value = Math.Round(SUMTotalN("TotalDetails"), 4)
            cmd.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
            cmd.Parameters(13).Value = Math.Round(SUMTotalN("DiscountDetails"), 4)
            cmd.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
            cmd.Parameters(14).Value = Math.Round(SUMTotalN("NetDetails"), 4)
            cmd.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters(15).Value = TxtNote.Text
            cmd.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters(16).Value = False
            cmd.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
            ' SelectedIndex is -1 when nothing is selected, and that value is stored as is.
            cmd.Parameters(17).Value = CmbUpdatePrice.SelectedIndex
            cmd.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(18).Value = CmbTypeInvoice.SelectedIndex
            cmd.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(19).Value = 0
            ' Form value 24 marks this document type. It has to match the 24 used for numbering,
            ' for the number list, and for the posting and lookup calls after the commit.
            cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(20).Value = 24
            cmd.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters(21).Value = ""
            cmd.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(22).Value = CmbStats.SelectedValue
            cmd.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(23).Value = 0
            cmd.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Val reads the leading number of the text, so "" gives 0 and "15 x" gives 15.
            cmd.Parameters(24).Value = Val(TxtInvoiceSalesNo.Text)
            cmd.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(25).Value = ""
            cmd.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(26).Value = 0
            cmd.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Boolean False is sent to an Int parameter and reaches the procedure as 0.
            cmd.Parameters(27).Value = False
            cmd.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
            cmd.Parameters(28).Value = 0
            cmd.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
            ' The BonusPercent parameter carries the value of TxtTimeProd, parsed by Val.
            cmd.Parameters(29).Value = Val(TxtTimeProd.Text)
            cmd.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(30).Value = 0
            cmd.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(31).Value = TxtTime.Text
            cmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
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
            cmd.Parameters(45).Value = 0
            cmd.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
            cmd.Parameters(46).Value = 0
            cmd.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters(47).Value = 0
            cmd.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(48).Value = ""
            cmd.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
            cmd.Parameters(49).Value = 0
            cmd.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters(50).Value = 0
            cmd.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters(51).Value = ""
            cmd.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
            ' DBNull.Value sends SQL NULL explicitly for QrCode, CurrencyID and UUID, whereas the
            ' other unused fields get 0, "" or False.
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
            ' PaidTaxProvider is set True, unlike the other bit flags in this header, which are
            ' all False.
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

            ' ExecuteNonQuery returns the row count the procedure reports, or -1 when it reports
            ' none. The check below treats -1 the same as 0.
            num = cmd.ExecuteNonQuery
            ' When the header insert affects no rows on an edit, saving goes on to the lines
            ' anyway. For a new document with a typed number, the transaction is rolled back and
            ' the method exits.
            If Not (num > 0) Then
                If Not Edit Then
                    If TxtInvoiceNo.ReadOnly Then
                        ' For a new auto-numbered document, control jumps back to TheCode to draw
                        ' fresh codes. It then rebuilds the whole header command and tries the
                        ' insert again within the same transaction.
                        GoTo TheCode
                    End If
                    ' This early exit skips the cleanup at the end of the method, so the rollback,
                    ' dispose and close have to be done here.
                    sqlTran.Rollback()
                    cmd.Dispose()
                    MySqlCon.Close()
                    Exit Sub
                End If
            End If
            ' The 34 detail parameters are created once, and only their values change per row.
            ' Each index assigned in the loop must follow this Add order, so a new parameter has
            ' to be added in both places at matching positions.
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
            For Each dr1 As DataGridViewRow In DGVINVOICE.Rows
                ' The grid's blank entry row is skipped and every other row is inserted. A cell
                ' read with ToString whose Value is Nothing makes ToString throw, and the Catch
                ' then rolls back the whole save.
                If Not dr1.IsNewRow Then
                    ' Each line carries the header's InvoiceCode from TxtID, which is what ties
                    ' the lines to the header inserted above.
                    cmd.Parameters(0).Value = TxtID.Text
                    cmd.Parameters(1).Value = dr1.Cells("ItemID").Value.ToString
                    cmd.Parameters(2).Value = dr1.Cells("UnitID").Value.ToString
                    cmd.Parameters(3).Value = dr1.Cells("WarehouseID").Value.ToString
                    cmd.Parameters(4).Value = Val(dr1.Cells("Quantity").Value)
                    cmd.Parameters(5).Value = Val(dr1.Cells("QuantityBouns").Value)
                    cmd.Parameters(6).Value = Val(dr1.Cells("QuantityFull").Value)
                    ' Val recognizes only a period as the decimal separator, whatever the culture:
                    ' "12.50" gives 12.5 while "12,50" gives 12.
                    cmd.Parameters(7).Value = Val(dr1.Cells("Price").Value.ToString)
                    cmd.Parameters(8).Value = Val(dr1.Cells("TotalDetails").Value.ToString)
                    cmd.Parameters(9).Value = Val(dr1.Cells("DiscountDetails").Value.ToString)
                    cmd.Parameters(10).Value = Val(dr1.Cells("NetDetails").Value.ToString)
                    cmd.Parameters(11).Value = Val(dr1.Cells("CostPrice").Value.ToString)
                    cmd.Parameters(12).Value = Val(dr1.Cells("OtherPrice").Value.ToString)
                    cmd.Parameters(13).Value = dr1.Cells("OfferItem").Value.ToString
                    cmd.Parameters(14).Value = dr1.Cells("ProductItem").Value.ToString
                    ' SerialNo takes the header text TxtPatch for every line, the same value
                    ' stored in the header's ProvInvNo.
                    cmd.Parameters(15).Value = TxtPatch.Text
                    cmd.Parameters(16).Value = dr1.Cells("NotesItem").Value.ToString
                    cmd.Parameters(17).Value = 0
                    cmd.Parameters(18).Value = 0
                    cmd.Parameters(19).Value = ""
                    cmd.Parameters(20).Value = 0
                    cmd.Parameters(21).Value = 0
                    cmd.Parameters(22).Value = 0
                    cmd.Parameters(23).Value = 0
                    cmd.Parameters(24).Value = dr1.Cells("BatchNo").Value.ToString
                    cmd.Parameters(25).Value = 0
                    cmd.Parameters(26).Value = 0
                    cmd.Parameters(27).Value = 0
                    cmd.Parameters(28).Value = ""
                    cmd.Parameters(29).Value = 0
                    cmd.Parameters(30).Value = 0
                    cmd.Parameters(31).Value = ""
                    cmd.Parameters(32).Value = ""
                    ' InvoiceItemID is the 1-based grid position; for example, the row at Index 2
                    ' is stored as 3. Because the entry row comes last, saved lines are numbered
                    ' consecutively from 1.
                    cmd.Parameters(33).Value = dr1.Index + 1
                    ' num is overwritten on each line, so after the loop it holds the count from
                    ' the last line. When the grid has no saved lines, it still holds the header's
                    ' count.
                    num = cmd.ExecuteNonQuery
                End If
            Next dr1
            ' Commit happens before posting, logging and price updates. From this point the Catch
            ' no longer rolls back, so an exception in those steps still leaves the document
            ' saved.
            sqlTran.Commit()
            ' The post-save steps depend only on the last insert's count. When that count is not
            ' positive, the data stays committed but none of the form refresh below runs.
            If num > 0 Then
                BtnNew.Focus()
                TxtInvoiceNo.ReadOnly = True
                Call BTNENABLEDTRUE()

                ' When GetPostDoc(24) is true, the entry is posted with the rounded net sum.
                ' Otherwise it is posted only if ViewMovementsEntry already returns a MoveID for
                ' this document number, branch, financial period and type 24.
                If Clsmain.GetPostDoc(24) Then
                    Call ClsPoAcc.ValdationPostDoc(24, TxtID.Text, Math.Round(SUMTotalN("NetDetails"), 4), BranchID)
                Else
                    If Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 24).ToString() <> "" Then
                        Call ClsPoAcc.ValdationPostDoc(24, TxtID.Text, Math.Round(SUMTotalN("NetDetails"), 4), BranchID)
                    End If
                End If
                ' New and edited documents log differently. A new one passes 0 as the third
                ' argument, refills the LisNo number list and moves to the last record. An edit
                ' passes 1 plus the before values AmountBefer, RecordBefer and DateBefer against
                ' the current net, row count and date.
                If Not Edit Then
                    Call Clsmain.SaveAllTransfer("إضافة أستلام أمر عمل - أنتاج", 93, 0, TxtInvoiceNo.Text, BranchID)
                    Call Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "24", LisNo, TxtInvoiceNo.Text, PermissionString)
                    Call Me.BTNLASTRECORD()
                    Beep()
                Else
                    ' DGVINVOICE.Rows.Count includes the grid's entry row when the grid shows one,
                    ' so it can exceed the number of lines the loop saved.
                    Call Clsmain.SaveAllTransferDoc("تعديل أستلام أمر عمل - أنتاج", 93, 1, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(AmountBefer), Clsmain.GetDisNo(TxtNet.Text), RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                    LisNo.Text = TxtInvoiceNo.Text
                    ListNoShow()
                End If
                ' UpdatePr is compared as the string "True". The price update runs after the
                ' commit, outside the transaction.
                If UpdatePr = "True" Then
                    UpdatePriceItems()
                End If
                BtnNew.Focus()
            End If
        Catch ex As Exception
            ' After Commit or Rollback, a SqlTransaction's Connection becomes Nothing. This check
            ' therefore rolls back only a transaction that is still open, and avoids a second
            ' exception inside the Catch when a post-commit step fails.
            If sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        ' This cleanup runs after both a normal finish and a handled exception; only the early
        ' exit above does its own.
        cmd.Dispose()
        MySqlCon.Close()
    End Sub
End Class
