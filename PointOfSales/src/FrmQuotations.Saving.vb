' Saves the quotation on screen as one AllInvoices header row plus one detail row per grid line,
' all inside a single SQL transaction. SaveRecord branches on the form-level flag X. When X is
' True, the record under TxtID is deleted and then inserted again under the same code. When X is
' False, fresh codes are drawn first. Header and detail parameters are set by position, so each
' index must match the order of the Add calls before it. After the commit, the save is logged
' through SaveAllTransfer or SaveAllTransferDoc, and the navigation list and buttons are
' refreshed.
Imports ClassPointOfSales
Imports System.Data.SqlClient
Imports System.Math
Imports EInvoiceZatca
Imports System.Drawing.Printing
Imports Classes
Imports System.ComponentModel
Imports System.Data.Common

Partial Public Class FrmQuotations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads and writes form controls throughout, so it belongs on the UI thread. Besides the
    ''' controls it depends on form state: X, UserOldNo, ChangeUserNo, PermissionString, ProTax,
    ''' BranchProTax, and the AmountBefer, RecordBefer and DateBefer values used for the edit log.
    ''' </summary>
    Public Sub SaveRecord()
        ' The Using block closes the connection on every exit path, including the early Exit Sub
        ' after the header insert.
        Using cn As New SqlConnection(SqlConstring)
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim cmd As New SqlCommand
            cmd.Connection = cn
            Dim trans As SqlTransaction
            ' Holds the affected-row count of the latest ExecuteNonQuery; it drives both the retry
            ' check after the header insert and the success check after the commit.
            Dim i As Integer

            ' One transaction spans the delete, the header insert and every detail insert, so an
            ' edit never leaves the old record removed without its replacement. The same command
            ' object is reused for each stored procedure in turn.
            trans = cn.BeginTransaction
            cmd.Transaction = trans
            cmd.CommandType = CommandType.StoredProcedure
            Try
                ' X = True is an edit of a saved record. Rows under this InvoiceCode are removed
                ' through Delete_AllInvioces and then rebuilt below under the same code, so
                ' editing works as delete-and-reinsert rather than as an update.
                If X = True Then
                    cmd.CommandText = "Delete_AllInvioces"
                    cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' CInt fails on an empty or non-numeric TxtID, before anything is deleted.
                    cmd.Parameters(0).Value = CInt(TxtID.Text)
                    i = cmd.ExecuteNonQuery()

                Else
                    If X = False Then
' Jump target for the retry after the header insert. A new record draws its codes again here and
' then rebuilds every header parameter from index 0.
Invoic:
                        TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
                        ' Only an auto-numbered quotation (read-only number box) gets a generated
                        ' InvoiceID, filtered by FrmValue 8, the branch and the financial period.
                        ' A number the user typed is kept as it is.
                        If TxtInvoiceNo.ReadOnly = True Then
                            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 8, "BranchID", BranchID, "FinancialID", FinancialID)

                        End If
                    End If
                End If
                ' Needed after the delete's single parameter and on every retry pass, because each
                ' Add below is then addressed by position starting from 0.
                cmd.Parameters.Clear()

                cmd.CommandText = "Insert_AllInvoices"
                cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                ' Text goes into Int parameters here and the conversion happens when the command
                ' runs, so a non-numeric value fails at ExecuteNonQuery rather than at this
                ' assignment.
                cmd.Parameters(0).Value = TxtID.Text
                cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(1).Value = TxtInvoiceNo.Text

                cmd.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(2).Value = 0

                cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(3).Value = BranchID
                cmd.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' A customer name typed but not picked from the list still reaches @CustomerName
                ' at index 21, while the customer ID falls back to 0.
                If CmbNameCustomers.Text = "" Or CmbNameCustomers.SelectedValue Is Nothing Then
                    cmd.Parameters(4).Value = 0
                Else
                    cmd.Parameters(4).Value = CmbNameCustomers.SelectedValue
                End If
                cmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' A new record takes the logged-in user. On an edit, UserOldNo is kept when
                ' ChangeUserNo holds the string "True" (a case-sensitive text comparison); any
                ' other value stores the current login instead.
                If Not X = True Then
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
                ' The salesman number box feeds @ProvInvNo. The salesman date feeds @ProvInvDate
                ' only when CmbNameSalesman has a selected value other than 0; otherwise an empty
                ' string is stored.
                cmd.Parameters(8).Value = TxtSalesmanNo.Text
                cmd.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                If CmbNameSalesman.SelectedValue = 0 Then
                    cmd.Parameters(9).Value = ""
                Else
                    cmd.Parameters(9).Value = DTSalesman.Text
                End If
                cmd.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(10).Value = DTInvoice.Text
                cmd.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' CalnderID 0 converts the invoice date with ConvertDateCalendarH, and any other
                ' value uses ConvertDateCalendarG. The DTInvoice text itself goes unchanged into
                ' @DateGr at index 10.
                If CalnderID = 0 Then
                    cmd.Parameters(11).Value = ConvertDateCalendarH(DTInvoice.Text)
                Else
                    cmd.Parameters(11).Value = ConvertDateCalendarG(DTInvoice.Text)
                End If
                cmd.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                ' The header amounts come from the totals boxes as displayed, passed through
                ' GetDisNo. They are not re-summed from the grid lines, so they match whatever the
                ' form shows at save time.
                cmd.Parameters(12).Value = GetDisNo(TxtTotals.Text)
                cmd.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters(13).Value = GetDisNo(TxtDiscountAmount.Text)
                cmd.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters(14).Value = GetDisNo(TxtNet.Text)
                cmd.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                cmd.Parameters(15).Value = TxtNote.Text
                cmd.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                cmd.Parameters(16).Value = False
                cmd.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(17).Value = 0
                cmd.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                ' PayType stores a list position, not a value, as does PriceID at index 22.
                ' Reordering the items of CmbTypeInvoice or CmbPrice therefore changes what saved
                ' records mean, and -1 is stored when nothing is selected.
                cmd.Parameters(18).Value = CmbTypeInvoice.SelectedIndex
                cmd.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(19).Value = 0
                cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                ' 8 is the form value used for this record type. The same number filters
                ' MaxRecord8 when numbering and FILLCOMBOBOXUSER8 after saving, so all three must
                ' stay in step.
                cmd.Parameters(20).Value = 8
                cmd.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                cmd.Parameters(21).Value = CmbNameCustomers.Text
                cmd.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(22).Value = CmbPrice.SelectedIndex
                cmd.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(23).Value = 0
                cmd.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(24).Value = 0
                cmd.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(25).Value = DTEndDate.Text
                cmd.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(26).Value = CmbNameSalesman.SelectedValue

                cmd.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(27).Value = False
                cmd.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters(28).Value = 0
                cmd.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters(29).Value = 0

                cmd.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(30).Value = 0


                cmd.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(31).Value = TxtTime.Text

                cmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' CmbCostCenter, CmbBranchCustomer (index 58) and CmbPolicy (index 70) pass
                ' SelectedValue as it is, with no fallback like the one used for the customer ID.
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
                cmd.Parameters(43).Value = "" 'DateDelivery
                cmd.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(44).Value = "" 'TimeDelivery
                cmd.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(45).Value = 0

                ''=======================Tax===============
                cmd.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                ' The tax total, like the other amounts, is read from its display box through
                ' GetDisNo. PerTaxAmount next to it is stored as 0, not as a rate.
                cmd.Parameters(46).Value = GetDisNo(TxtTaxTotal.Text) 'TaxAmount
                cmd.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                cmd.Parameters(47).Value = 0
                cmd.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(48).Value = TxtTaxNo.Text

                cmd.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters(49).Value = 0
                cmd.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(50).Value = 0
                cmd.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(51).Value = "" 'WaybillNo
                cmd.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                cmd.Parameters(52).Value = DBNull.Value

                cmd.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' Copies whatever was assigned at index 10 (@DateGr), so the supply date equals
                ' the invoice date. Moving the @DateGr Add or any Add before it would silently
                ' change which value is copied here.
                cmd.Parameters(53).Value = cmd.Parameters(10).Value
                cmd.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(54).Value = "" 'CheckNo
                cmd.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(55).Value = "" 'CheckDate
                cmd.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(56).Value = DBNull.Value 'CurrencyID
                cmd.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                cmd.Parameters(57).Value = 0 'Transfer
                cmd.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(58).Value = CmbBranchCustomer.SelectedValue
                cmd.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(59).Value = TxtMobielNo.Text
                cmd.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                cmd.Parameters(60).Value = TxtAddress.Text
                cmd.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(61).Value = TxtIdNo.Text
                cmd.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(62).Value = TxtCardNo.Text
                cmd.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(63).Value = "" 'CouponNo
                cmd.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(64).Value = 0 'CarrierGoodID
                cmd.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(65).Value = 0 'TaxExempReasonID
                cmd.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' Permission 821 decides @ApprovalsID: users who hold it store 1, everyone else
                ' stores 0.
                If HasPermission(PermissionString, 821) = False Then
                    cmd.Parameters(66).Value = 0
                Else
                    cmd.Parameters(66).Value = 1
                End If

                cmd.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(67).Value = TxtRefNo.Text
                cmd.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(68).Value = TxtContractNo.Text
                cmd.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(69).Value = ""
                cmd.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(70).Value = CmbPolicy.SelectedValue
                cmd.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                cmd.Parameters(71).Value = DBNull.Value
                cmd.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                cmd.Parameters(72).Value = TxtContractDetail.Text
                cmd.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                cmd.Parameters(73).Value = False
                cmd.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(74).Value = 0
                cmd.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(75).Value = TxtEmailCus.Text
                cmd.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' VAT category 3 is stored when either ProTax or BranchProTax evaluates to 0
                ' through Val, and 2 otherwise. Val of empty or non-numeric text is 0. For
                ' example, ProTax "1" with BranchProTax "0" gives 3, and both "1" gives 2.
                If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                    cmd.Parameters(76).Value = 3
                Else
                    cmd.Parameters(76).Value = 2
                End If
                cmd.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
                cmd.Parameters(77).Value = True
                cmd.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(78).Value = 0
                cmd.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                ' The hash, XML, QR text, upload flag, notes and clearance flag are stored empty
                ' or False. None of the EInvoiceZatca processing is called in this method.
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

                cmd.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' Val turns empty or non-numeric text into 0, which is stored as NULL rather than
                ' as ID 0. For example, "12" stores 12 and "" stores NULL; the city ID below
                ' follows the same rule.
                If Val(TxtCountryID.Text) = 0 Then
                    cmd.Parameters(85).Value = DBNull.Value
                Else
                    cmd.Parameters(85).Value = Val(TxtCountryID.Text)
                End If

                cmd.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                If Val(TxtCityID.Text) = 0 Then
                    cmd.Parameters(86).Value = DBNull.Value
                Else
                    cmd.Parameters(86).Value = Val(TxtCityID.Text)
                End If
                cmd.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                cmd.Parameters(87).Value = TxtDist.Text
                cmd.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(88).Value = TxtBulidNo.Text
                cmd.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(89).Value = TxtSubNo.Text
                cmd.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(90).Value = TxtZip.Text
                cmd.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                ' Unlike the country and city IDs, an identity type of 0 is stored as 0, not as
                ' NULL.
                cmd.Parameters(91).Value = Val(TxtTypeIdnitityNo.Text)

                ' Header insert. Its affected-row count decides below whether a new record retries
                ' with fresh codes.
                i = cmd.ExecuteNonQuery()

                If i <= 0 AndAlso X = False Then
                    If TxtInvoiceNo.ReadOnly = True Then
                        GoTo Invoic
                    End If
                    Exit Sub
                End If

                ' Detail parameters are added once and only their values change per row, so the
                ' indexes 0 to 33 in the loop follow this Add order exactly.
                cmd.Parameters.Clear()
                '=================================Details======================================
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
                ' Rows are saved in grid order. The placeholder new row for user entry has no data
                ' and is skipped.
                For Each r As DataGridViewRow In DGVINVOICE.Rows
                    If Not r.IsNewRow Then
                        ' Every line points at TxtID, the code the header was just inserted under,
                        ' including a code drawn again on a retry.
                        cmd.Parameters(0).Value = TxtID.Text
                        ' ToString on a cell whose Value is Nothing throws, which abandons the
                        ' whole save. Numeric columns go through Val, so text that is not a number
                        ' is stored as 0 instead of failing.
                        cmd.Parameters(1).Value = r.Cells("ItemID").Value.ToString
                        cmd.Parameters(2).Value = r.Cells("UnitID").Value.ToString
                        cmd.Parameters(3).Value = r.Cells("WarehouseID").Value.ToString
                        cmd.Parameters(4).Value = Val(r.Cells("Quantity").Value)
                        cmd.Parameters(5).Value = Val(r.Cells("QuantityBouns").Value)
                        cmd.Parameters(6).Value = Val(r.Cells("QuantityFull").Value)
                        cmd.Parameters(7).Value = Val(r.Cells("Price").Value.ToString)
                        cmd.Parameters(8).Value = Val(r.Cells("TotalDetails").Value.ToString)
                        cmd.Parameters(9).Value = Val(r.Cells("DiscountDetails").Value.ToString)
                        cmd.Parameters(10).Value = Val(r.Cells("NetDetails").Value.ToString)
                        cmd.Parameters(11).Value = Val(r.Cells("CostPrice").Value.ToString)

                        cmd.Parameters(12).Value = Val(r.Cells("OtherPrice").Value.ToString)

                        cmd.Parameters(13).Value = r.Cells("OfferItem").Value.ToString
                        cmd.Parameters(14).Value = r.Cells("ProductItem").Value.ToString
                        cmd.Parameters(15).Value = r.Cells("SerialNo").Value.ToString
                        cmd.Parameters(16).Value = r.Cells("NotesItem").Value.ToString
                        cmd.Parameters(17).Value = Val(r.Cells("TaxDetails").Value.ToString)
                        cmd.Parameters(18).Value = Val(r.Cells("TaxPerItem").Value.ToString)
                        cmd.Parameters(19).Value = r.Cells("ItemSpID").Value.ToString
                        cmd.Parameters(20).Value = r.Cells("UnitSpID").Value.ToString
                        ' Several detail fields are written as fixed 0 or empty text rather than
                        ' read from the grid: QuantitySpFull, ComisEmp, SpecialNo, SpeciaPrice,
                        ' SpeciaState and the two re-invoice IDs.
                        cmd.Parameters(21).Value = 0

                        cmd.Parameters(22).Value = r.Cells("EmployeeID").Value.ToString
                        cmd.Parameters(23).Value = 0
                        cmd.Parameters(24).Value = r.Cells("BatchNo").Value.ToString
                        cmd.Parameters(25).Value = 0

                        cmd.Parameters(26).Value = Val(r.Cells("SpeciaQty").Value.ToString)
                        cmd.Parameters(27).Value = 0
                        cmd.Parameters(28).Value = ""
                        cmd.Parameters(29).Value = 0
                        cmd.Parameters(30).Value = 0
                        ' Tax code per line. A positive TaxPerItem always gives "S". Otherwise the
                        ' result is "O" when BranchProTax is 0, then "Z" when ProTax is 0, and
                        ' else the grid's own code with "S" replaced by "Z", so an untaxed line is
                        ' never stored as "S". For example, TaxPerItem 0 with BranchProTax 1,
                        ' ProTax 1 and cell "S" gives "Z"; a cell holding "E" stays "E".
                        If Val(r.Cells("TaxPerItem").Value.ToString) > 0 Then
                            cmd.Parameters(31).Value = "S"
                        Else
                            If Val(BranchProTax) = 0 Then
                                cmd.Parameters(31).Value = "O"
                            Else

                                If Val(ProTax) = 0 Then
                                    cmd.Parameters(31).Value = "Z"
                                Else
                                    If r.Cells("TaxCode").Value.ToString = "S" Then
                                        cmd.Parameters(31).Value = "Z"
                                    Else
                                        cmd.Parameters(31).Value = r.Cells("TaxCode").Value.ToString
                                    End If
                                End If
                            End If
                        End If
                        cmd.Parameters(32).Value = ""
                        ' A 1-based line number taken from the row's grid position, so the third
                        ' row gets 3. The skipped new row is always the last row of a
                        ' DataGridView, so the numbering has no gaps.
                        cmd.Parameters(33).Value = r.Index + 1

                        ' Each line's count overwrites i, so after the loop i holds the last
                        ' line's result. If the grid has no lines, i still holds the header
                        ' insert's result.
                        i = cmd.ExecuteNonQuery()
                    End If
                Next


                ' The commit comes before the i check. A save whose last line reports zero rows
                ' therefore stays committed but skips the form refresh and logging below.
                trans.Commit()
                If i > 0 Then

                    TxtInvoiceNo.ReadOnly = True
                    ''Save All Transfer

                    BTNENABLEDTRUE()
                    If X = False Then
                        ' A new record is logged as an add (the Arabic text reads "add price
                        ' quotation", code 40, mode 0). The number list is then refilled for this
                        ' branch's form value "8", and the form moves to the last record.
                        SaveAllTransfer("إضافة عرض سعر", 40, 0, TxtInvoiceNo.Text, BranchID)
                        FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "8", LisNo, TxtInvoiceNo.Text, PermissionString)
                        BTNLASTRECORD()
                        Beep()
                    Else

                        ' Update All Transfer
                        SaveAllTransferDoc("تعديل عرض سعر", 40, 1, TxtInvoiceNo.Text, BranchID, GetDisNo(AmountBefer), GetDisNo(TxtNet.Text), RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                        ' Selects the saved number in the list and redisplays the record through
                        ' ListNoShow, so the form shows what was actually stored.
                        LisNo.Text = TxtInvoiceNo.Text
                        ListNoShow()
                    End If

                    BtnNew.Focus()
                    ' Undo is emptied only on the success path; a failed or aborted save leaves it
                    ' as it was.
                    Undo = ""
                End If
            Catch ex As Exception
                ' Any exception, including a null cell or a non-numeric ID, undoes the delete, the
                ' header and all lines together. The message is shown, but the exception is not
                ' rethrown, so the caller returns normally.
                If trans.Connection IsNot Nothing Then trans.Rollback()
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
            ' Reached after the Try finishes, whether it succeeded or failed in the Catch. The
            ' early Exit Sub leaves through the Using block without reaching this line.
            cmd.Dispose()
        End Using
    End Sub

End Class
