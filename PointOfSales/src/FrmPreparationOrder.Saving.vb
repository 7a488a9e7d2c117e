' Saves the form's invoice header and its grid lines to the database in one SqlTransaction, as
' stored-procedure calls on a single command object. In edit mode Delete_AllInvioces first runs
' for the existing InvoiceCode, and header and lines are then inserted again under the same codes.
' A new record instead takes its codes from Clsmain helpers before the insert. Insert_AllInvoices
' runs once, and Insert_AllInvoicesDetails runs once per filled grid row. Only after Commit does
' the form refresh its buttons and record list and write an entry through Clsmain.SaveAllTransfer
' or SaveAllTransferDoc.
Imports System.ComponentModel
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Partial Public Class FrmPreparationOrder

    ''' <summary>
    ''' Reads its inputs straight from the form's controls and from class members (Edit, BranchID,
    ''' FinancialID, UserLoginID, ProTax, BranchProTax and others), so these must be set before the
    ''' call; Edit chooses between rewriting the record whose code is in TxtID and adding a new one.
    ''' </summary>
    Sub SaveRecord()
        Dim CN As New SqlConnection(SqlConstring)
        ' The connection belongs to this call only; the Using block closes and disposes it on
        ' every exit, including the early Exit Sub after a header insert that affected no rows.
        Using CN
            If CN.State = ConnectionState.Closed Then CN.Open()
            Dim MyTrans As SqlTransaction
            Dim CMD As New SqlCommand
            CMD.Connection = CN
            ' Every command below runs inside this one transaction, so the delete, the header
            ' insert and all detail inserts become visible together at Commit or not at all.
            MyTrans = CN.BeginTransaction
            CMD.Transaction = MyTrans
            CMD.CommandType = CommandType.StoredProcedure
            Dim CountSave As Integer
            Try
                ' In edit mode the jump to Line1 skips fetching new codes, so the record is
                ' written again with the same TxtID and TxtInvoiceNo; CInt throws on a non-numeric
                ' TxtID, which ends in the Catch before anything is written.
                If Edit Then
                    CMD.CommandText = "Delete_AllInvioces"
                    CMD.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    CMD.Parameters(0).Value = CInt(TxtID.Text)
                    CountSave = CMD.ExecuteNonQuery()
                    GoTo Line1
                ElseIf Edit = False Then
                Else : GoTo Line1
                End If
2:              TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
                ' MaxRecord8 gets the same filter values (FrmValue 38, BranchID, FinancialID) that
                ' the header insert writes below, so a change to 38 here must also be made there
                ' and in the FILLCOMBOBOXUSER8 call after the save.
                If TxtInvoiceNo.ReadOnly = True Then TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 38, "BranchID", BranchID, "FinancialID", FinancialID)

Line1:
                ' Clearing gives the header command an empty parameter list whether or not the
                ' delete ran; every parameter below is then addressed by position, so
                ' Parameters(n) must match the order of the Add calls, and inserting or removing
                ' an Add shifts all later indexes.
                CMD.Parameters.Clear()

                ' Insert_AllInvoices receives 92 parameters at indexes 0 to 91; many are fixed
                ' zeros, empty strings or DBNull for fields this form does not fill.
                CMD.CommandText = "Insert_AllInvoices"

                CMD.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(0).Value = TxtID.Text

                CMD.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(1).Value = TxtInvoiceNo.Text

                CMD.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' A cashier fund is only recorded when payment type index 0 is chosen; any other
                ' type sends 0, and the same SelectedIndex is stored as @PayType further down.
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    CMD.Parameters(2).Value = CmbFund.SelectedValue
                Else : CMD.Parameters(2).Value = 0
                End If

                CMD.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(3).Value = BranchID

                CMD.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' An empty customer text or no selected value sends customer 0, while
                ' @CustomerName still receives whatever text is in the box, so a typed name with
                ' no list match is saved with ID 0.
                If CmbNameCustomers.Text = "" Or CmbNameCustomers.SelectedValue Is Nothing Then
                    CMD.Parameters(4).Value = 0
                Else : CMD.Parameters(4).Value = CmbNameCustomers.SelectedValue
                End If

                CMD.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' A new record takes the logged-in user; on edit, ChangeUserNo is compared with
                ' the string "True", and only then is UserOldNo kept, otherwise the editing user
                ' replaces it.
                If Edit = False Then
                    CMD.Parameters(5).Value = UserLoginID
                Else
                    If ChangeUserNo = "True" Then
                        CMD.Parameters(5).Value = UserOldNo
                    Else : CMD.Parameters(5).Value = UserLoginID
                    End If
                End If

                CMD.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(6).Value = FinancialID
                CMD.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                CMD.Parameters(7).Value = ""

                CMD.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(8).Value = TxtSalesmanNo.Text
                CMD.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' The salesman date is sent only when a salesman is chosen; SelectedValue 0 leaves
                ' @ProvInvDate empty, while TxtSalesmanNo is sent either way.
                If CmbNameSalesman.SelectedValue = 0 Then
                    CMD.Parameters(9).Value = ""
                Else : CMD.Parameters(9).Value = DTSalesman.Text
                End If

                CMD.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(10).Value = DTInvoice.Text
                CMD.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' Both date parameters come from the same DTInvoice text: @DateGr gets it
                ' unchanged and @DateHi gets it converted, with CalnderID 0 selecting
                ' ConvertDateCalendarH and any other value ConvertDateCalendarG.
                If CalnderID = 0 Then
                    CMD.Parameters(11).Value = Clsmain.ConvertDateCalendarH(DTInvoice.Text)
                Else : CMD.Parameters(11).Value = Clsmain.ConvertDateCalendarG(DTInvoice.Text)
                End If

                CMD.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                ' Amounts go through Clsmain.GetDisNo on the display text; the same helper handles
                ' the discount, net and tax totals here and AmountBefer in the edit entry after
                ' the save.
                CMD.Parameters(12).Value = Clsmain.GetDisNo(TxtTotals.Text)

                CMD.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                CMD.Parameters(13).Value = Clsmain.GetDisNo(TxtDiscountAmount.Text)

                CMD.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                CMD.Parameters(14).Value = Clsmain.GetDisNo(TxtNet.Text)

                CMD.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                CMD.Parameters(15).Value = TxtNote.Text
                CMD.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                CMD.Parameters(16).Value = False
                CMD.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(17).Value = 0
                CMD.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(18).Value = CmbTypeInvoice.SelectedIndex
                CMD.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(19).Value = 0

                CMD.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                ' 38 is written as the form value of the row, and the same value filters
                ' MaxRecord8 above and FILLCOMBOBOXUSER8 after the save, so all three must stay
                ' equal for numbers and the list to come from this form's rows.
                CMD.Parameters(20).Value = 38

                CMD.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                CMD.Parameters(21).Value = CmbNameCustomers.Text

                CMD.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' PriceID stores the combo's SelectedIndex, a list position rather than a
                ' SelectedValue, so reordering CmbPrice items changes what a saved number refers
                ' to.
                CMD.Parameters(22).Value = CmbPrice.SelectedIndex

                CMD.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' Val turns a quotation number that is not numeric into 0 instead of throwing.
                CMD.Parameters(23).Value = Val(TxtQutNo.Text)

                CMD.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(24).Value = 0

                CMD.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(25).Value = ""

                CMD.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(26).Value = CmbNameSalesman.SelectedValue

                CMD.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(27).Value = False

                CMD.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                CMD.Parameters(28).Value = 0
                CMD.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                CMD.Parameters(29).Value = 0

                CMD.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(30).Value = 0

                CMD.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(31).Value = TxtTime.Text

                CMD.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(32).Value = CmbCostCenter.SelectedValue

                CMD.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(33).Value = 0

                CMD.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(34).Value = CmbCarName.SelectedValue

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
                CMD.Parameters(46).Value = Clsmain.GetDisNo(TxtTaxTotal.Text)

                CMD.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                CMD.Parameters(47).Value = 0

                CMD.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(48).Value = TxtTaxNo.Text

                CMD.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                CMD.Parameters(49).Value = 0

                CMD.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(50).Value = 0

                CMD.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(51).Value = ""

                CMD.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                CMD.Parameters(52).Value = DBNull.Value

                CMD.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' @SupplyInDate copies the value already placed in index 10 (@DateGr), so this
                ' line must stay after that assignment and follow it if index 10 moves.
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
                CMD.Parameters(58).Value = CmbBranchCustomer.SelectedValue
                CMD.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(59).Value = TxtMobielNo.Text
                CMD.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input

                CMD.Parameters(60).Value = TxtAddress.Text
                CMD.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                CMD.Parameters(61).Value = TxtIdNo.Text
                CMD.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                CMD.Parameters(62).Value = ""
                CMD.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(63).Value = ""

                CMD.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(64).Value = CmbCarrirGoods.SelectedValue
                CMD.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(65).Value = 0
                CMD.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input

                ' @ApprovalsID is 1 when PermissionString grants 824 at save time and 0 otherwise,
                ' so an edit by a user without it stores 0 even if the record held 1 before.
                If ClsPer.HasPermission(PermissionString, 824) = False Then CMD.Parameters(66).Value = 0 Else CMD.Parameters(66).Value = 1

                CMD.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                CMD.Parameters(67).Value = TxtRefNo.Text
                CMD.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                CMD.Parameters(68).Value = TxtContractNo.Text
                CMD.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                CMD.Parameters(69).Value = ""
                CMD.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(70).Value = CmbPolicy.SelectedValue

                CMD.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                CMD.Parameters(71).Value = DBNull.Value

                CMD.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                CMD.Parameters(72).Value = TxtContractDetail.Text

                CMD.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                CMD.Parameters(73).Value = False
                CMD.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(74).Value = 0
                CMD.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(75).Value = TxtEmailCus.Text

                CMD.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' CategoryVatID is 3 when either ProTax or BranchProTax reads as 0 through Val,
                ' and 2 only when both are non-zero; for example ProTax "15" with BranchProTax "0"
                ' gives 3.
                If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                    CMD.Parameters(76).Value = 3
                Else
                    CMD.Parameters(76).Value = 2
                End If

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

                CMD.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' A Val of 0, which includes non-numeric text, stores NULL for country and city
                ' instead of ID 0.
                If Val(TxtCountryID.Text) = 0 Then
                    CMD.Parameters(85).Value = DBNull.Value
                Else : CMD.Parameters(85).Value = Val(TxtCountryID.Text)
                End If

                CMD.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                If Val(TxtCityID.Text) = 0 Then
                    CMD.Parameters(86).Value = DBNull.Value
                Else : CMD.Parameters(86).Value = Val(TxtCityID.Text)
                End If

                CMD.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                CMD.Parameters(87).Value = TxtDist.Text
                CMD.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(88).Value = TxtBulidNo.Text
                CMD.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(89).Value = TxtSubNo.Text
                CMD.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                CMD.Parameters(90).Value = TxtZip.Text

                CMD.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                CMD.Parameters(91).Value = Val(TxtTypeIdnitityNo.Text)
                ' ExecuteNonQuery returns the affected-row count reported by the procedure, or -1
                ' when it reports none, and the branch below depends on this value.
                CountSave = CMD.ExecuteNonQuery()
                ' A positive count goes on to the lines. For a new record with no rows affected, a
                ' read-only invoice number jumps back to label 2 for fresh codes and another try
                ' inside the same transaction. An editable number leaves without Commit, so
                ' nothing from this call is kept. In edit mode a count that is not positive falls
                ' through, and the lines are still inserted.
                If CountSave > 0 Then
                ElseIf Edit = False Then
                    If TxtInvoiceNo.ReadOnly = True Then GoTo 2 Else Exit Sub
                End If

                ' The 34 detail parameters (indexes 0 to 33) are added once; only their values
                ' change per row, so each ExecuteNonQuery in the loop reuses this command and its
                ' positional order.
                CMD.Parameters.Clear()
                CMD.CommandText = "Insert_AllInvoicesDetails"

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

                ' The grid's new-row placeholder is skipped, and every other row is inserted under
                ' the header's TxtID. Cells are read with .ToString, so a cell whose Value is
                ' Nothing raises an exception. That exception lands in the Catch and rolls back
                ' the whole save, header included.
                For Each row As DataGridViewRow In DGVINVOICE.Rows
                    If Not row.IsNewRow Then
                        CMD.Parameters(0).Value = TxtID.Text
                        CMD.Parameters(1).Value = row.Cells("ItemID").Value.ToString
                        ' UnitID and WarehouseID are passed as strings into Int parameters and are
                        ' converted when the command executes, so a non-numeric cell fails there
                        ' and rolls back the transaction.
                        CMD.Parameters(2).Value = row.Cells("UnitID").Value.ToString
                        CMD.Parameters(3).Value = row.Cells("WarehouseID").Value.ToString
                        CMD.Parameters(4).Value = Val(row.Cells("Quantity").Value)
                        CMD.Parameters(5).Value = Val(row.Cells("QuantityBouns").Value)
                        CMD.Parameters(6).Value = Val(row.Cells("QuantityFull").Value)

                        CMD.Parameters(7).Value = Val(row.Cells("Price").Value.ToString)
                        CMD.Parameters(8).Value = Val(row.Cells("TotalDetails").Value.ToString)
                        CMD.Parameters(9).Value = Val(row.Cells("DiscountDetails").Value.ToString)
                        CMD.Parameters(10).Value = Val(row.Cells("NetDetails").Value.ToString)
                        CMD.Parameters(11).Value = Val(row.Cells("CostPrice").Value.ToString)
                        CMD.Parameters(12).Value = Val(row.Cells("OtherPrice").Value.ToString)

                        CMD.Parameters(13).Value = row.Cells("OfferItem").Value.ToString
                        CMD.Parameters(14).Value = row.Cells("ProductItem").Value.ToString
                        CMD.Parameters(15).Value = row.Cells("SerialNo").Value.ToString
                        CMD.Parameters(16).Value = row.Cells("NotesItem").Value.ToString
                        CMD.Parameters(17).Value = Val(row.Cells("TaxDetails").Value.ToString)
                        CMD.Parameters(18).Value = Val(row.Cells("TaxPerItem").Value.ToString)

                        CMD.Parameters(19).Value = row.Cells("ItemSpID").Value.ToString
                        CMD.Parameters(20).Value = row.Cells("UnitSpID").Value.ToString

                        ' Fixed values fill what the grid does not supply: QuantitySpFull,
                        ' ComisEmp, SpecialNo, the special price and state, and both re-invoice
                        ' IDs; SupplyItemDate is set empty further down.
                        CMD.Parameters(21).Value = 0
                        CMD.Parameters(22).Value = row.Cells("EmployeeID").Value.ToString

                        CMD.Parameters(23).Value = 0
                        CMD.Parameters(24).Value = row.Cells("BatchNo").Value.ToString
                        CMD.Parameters(25).Value = 0

                        CMD.Parameters(26).Value = Val(row.Cells("SpeciaQty").Value.ToString)
                        CMD.Parameters(27).Value = 0
                        CMD.Parameters(28).Value = ""
                        CMD.Parameters(29).Value = 0
                        CMD.Parameters(30).Value = 0
                        ' The tax code is chosen in this order. A positive TaxPerItem gives "S".
                        ' Otherwise BranchProTax 0 gives "O", then ProTax 0 gives "Z". Only when
                        ' both are non-zero is the row's TaxCode kept, with "S" turned into "Z"
                        ' because this path means TaxPerItem is not positive. Example: TaxPerItem
                        ' 0, both settings "1", cell "S" gives "Z", and TaxPerItem 15 gives "S".
                        If Val(row.Cells("TaxPerItem").Value.ToString) > 0 Then
                            CMD.Parameters(31).Value = "S"
                        Else
                            If Val(BranchProTax) = 0 Then
                                CMD.Parameters(31).Value = "O"
                            Else
                                If Val(ProTax) = 0 Then
                                    CMD.Parameters(31).Value = "Z"
                                Else
                                    If row.Cells("TaxCode").Value.ToString = "S" Then
                                        CMD.Parameters(31).Value = "Z"
                                    Else : CMD.Parameters(31).Value = row.Cells("TaxCode").Value.ToString
                                    End If
                                End If
                            End If
                        End If
                        CMD.Parameters(32).Value = ""
                        ' InvoiceItemID is the 1-based grid position, so the third row (Index 2)
                        ' is stored as 3, and lines keep their display order.
                        CMD.Parameters(33).Value = row.Index + 1
                        ' After the loop CountSave holds the count from the last detail insert, or
                        ' the header count if the grid has no filled rows, and that value decides
                        ' whether the form is refreshed below.
                        CountSave = CMD.ExecuteNonQuery()
                    End If
                Next
                ' Commit comes before any form updates, so an exception in the refresh calls below
                ' reaches the Catch with the data already saved.
                MyTrans.Commit()
                ' The refresh runs only when the last insert reported rows; otherwise the data
                ' stays committed, but the number box, buttons and list keep their previous state.
                If CountSave > 0 Then
                    ' Locking TxtInvoiceNo makes the next new record take its number from
                    ' MaxRecord8 at label 2 rather than from what the user types.
                    TxtInvoiceNo.ReadOnly = True
                    BTNENABLEDTRUE()
                    ' A new record writes an entry through SaveAllTransfer with 222 and flag 0 and
                    ' reloads LisNo for this branch, form value "38" and PermissionString, then
                    ' moves to the last record.
                    If Edit = False Then
                        Clsmain.SaveAllTransfer("إضافة أمر تحضير", 222, 0, TxtInvoiceNo.Text, BranchID)
                        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "38", LisNo, TxtInvoiceNo.Text, PermissionString)
                        BTNLASTRECORD()
                        Beep()
                    Else
                        ' An edit writes SaveAllTransferDoc with 222 and flag 1, pairing the
                        ' class's AmountBefer, RecordBefer and DateBefer with the new net total,
                        ' grid row count and DTInvoice date; LisNo then takes the saved number
                        ' before ListNoShow runs.
                        Clsmain.SaveAllTransferDoc("تعديل أمر تحضير", 222, 1, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(AmountBefer), Clsmain.GetDisNo(TxtNet.Text), RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                        LisNo.Text = TxtInvoiceNo.Text
                        ListNoShow()
                    End If
                    BtnNew.Focus()
                End If
            Catch ex As Exception
                ' Everything written in this call is undone unless it was already committed, the
                ' message is shown, and the exception goes no further.
                ' TxtID and TxtInvoiceNo may still hold values fetched at label 2 before the
                ' failure.
                If MyTrans.Connection IsNot Nothing Then MyTrans.Rollback()
                MsgBox(ex.Message)
            End Try
            ' The command is disposed here, and End Using then disposes the connection.
            CMD.Dispose()
        End Using
    End Sub
End Class
