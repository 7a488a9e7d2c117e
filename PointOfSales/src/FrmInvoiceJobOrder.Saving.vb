' Saves a job-order invoice and its payment to SQL Server inside one transaction, then runs
' posting, logging and notification steps. SaveRecord optionally opens a payment dialog first,
' which feeds the shared ObIn array and the Undo flag. The stored procedures then run in a fixed
' order on one command object: delete the old rows (when X is True), insert the header, insert the
' detail rows from both grids, insert the payment. Every parameter is addressed by its position in
' the collection, so the order of the Add calls is part of the contract with the procedures. Work
' after the commit runs only when the last insert reports affected rows.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class FrmInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds every value from the form's controls and from module-level state (X, Undo, ObIn,
    ''' BranchID, FinancialID, UserLoginID). It returns nothing. Success shows up as the form
    ''' switching to its saved state, and failure as a message box after rollback. The header must
    ''' be inserted before the details because each detail row carries TxtID.Text as its
    ''' InvoiceCode.
    ''' </summary>
    Sub SaveRecord()
        ' Holds the affected-row count of the most recent ExecuteNonQuery. After the loops it
        ' reflects only the payment insert, and that count alone decides whether the post-commit
        ' steps run.
        Dim RowB As Integer

        ' Index 0 of the invoice type goes through the payment dialog before anything touches the
        ' database. Index 1 skips it and later clears ObIn instead.
        If CmbTypeInvoice.SelectedIndex = 0 Then
            Dim InvSup As New FrmPaymentInvoiceBooking()
            ' The dialog receives the gross amount: totals plus tax plus the TxtLoan amount,
            ' rounded to two places. For example, 100 + 15 + 5 gives 120.00. Val reads only a
            ' leading number, so text that does not start with a number counts as 0.
            InvSup.NetInvP = Math.Round(Val(Clsmain.GetDisNo(TxtTotals.Text)) + Val(Clsmain.GetDisNo(TxtTaxTotal.Text)) + Val(Clsmain.GetDisNo(TxtLoan.Text)), 2)
            InvSup.AccFIDP = CmbFund.SelectedValue
            ' For a record not yet saved, the dialog gets an empty invoice number. For an existing
            ' one, it gets the current TxtID.
            If X = False Then
                InvSup.InvoiceNoP = ""
            Else
                InvSup.InvoiceNoP = TxtID.Text
            End If
            InvSup.ShowDialog()
            ' If Undo is "1" once the dialog closes, the save is abandoned before any connection
            ' opens. The flag is reset first so the next attempt starts clean.
            If Undo = "1" Then
                Undo = ""
                Exit Sub
            End If

            ' TxtPayment takes ObIn(8) as it stands after the dialog, rounded to two places. The
            ' header's DiscountInv parameter and the post-commit posting call read this value
            ' later.
            TxtPayment.Text = Math.Round(Val(ObIn(8)), 2)
        End If

        ' The Using block disposes the connection on every exit, including the early Exit Sub and
        ' the GoTo retry path, which stays inside the block.
        Using conn As New SqlConnection(SqlConstring)
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If

            ' One transaction covers the delete, the header, all detail rows and the payment row,
            ' so a failure in any of them undoes the rest.
            Dim MyTrans As SqlTransaction
            ' The same command object is reused for each procedure. Only CommandText and the
            ' parameter collection change between steps, so each step must clear and rebuild
            ' parameters before setting values by index.
            Dim cmd As New SqlCommand()
            cmd.Connection = conn
            MyTrans = conn.BeginTransaction
            cmd.Transaction = MyTrans
            cmd.CommandType = CommandType.StoredProcedure
            Try
                ' When X is True, the existing invoice is deleted by its code and then re-inserted
                ' from the form's current contents under the same TxtID. No separate update
                ' procedure is used.
                If X = True Then
                    cmd.CommandText = "Delete_AllInvioces"
                    cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(0).Value = CInt(TxtID.Text)
                    RowB = cmd.ExecuteNonQuery
                Else
                    ' When X is False, a new code and possibly a new invoice number are fetched.
                    ' The label Up lets a failed header insert jump back here and fetch fresh
                    ' values.
                    If X = False Then
Up:

                        ' TxtID gets the value MaxRecord2 returns for AllInvoices.InvoiceCode.
                        ' Every later step reads the code back from this text box.
                        TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
                        ' The visible invoice number is regenerated only while the box is
                        ' read-only. A number the user typed in an editable box is kept as
                        ' entered.
                        If TxtInvoiceNo.ReadOnly = True Then
                            ' The number is scoped by the fixed form value 30, the branch and the
                            ' financial period, matching the FrmValue of 30 sent with the header
                            ' below.
                            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 30, "BranchID", BranchID, "FinancialID", FinancialID)

                        End If
                    End If
                End If
                ' Clears the delete's parameter on the edit path and the previous insert's
                ' parameters on a retry. Without it, the indexes used below would point at stale
                ' entries.
                cmd.Parameters.Clear()
                cmd.CommandText = "Insert_AllInvoices"
                cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                ' The text is assigned to an Int parameter. It must be numeric or ExecuteNonQuery
                ' throws, and the catch rolls back the whole save.
                cmd.Parameters(0).Value = TxtID.Text
                cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(1).Value = TxtInvoiceNo.Text

                cmd.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' The fund combo supplies the cashier only for type 0. Type 1 sends 0.
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    cmd.Parameters(2).Value = CmbFund.SelectedValue
                Else
                    cmd.Parameters(2).Value = 0
                End If
                cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(3).Value = BranchID
                cmd.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' A blank customer name or an unmatched selection sends 0 as the customer. The
                ' typed name is still sent separately as @CustomerName.
                If CmbNameCustomers.Text = "" Or CmbNameCustomers.SelectedValue Is Nothing Then
                    cmd.Parameters(4).Value = 0
                Else
                    cmd.Parameters(4).Value = CmbNameCustomers.SelectedValue
                End If
                cmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' New records take the current login. Edits keep UserOldNo only when ChangeUserNo
                ' is the string "True"; otherwise they also take the current login.
                If X = False Then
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
                cmd.Parameters(8).Value = TxtSalesmanNo.Text

                cmd.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' The salesman date is sent only when a salesman is selected. SelectedValue 0
                ' sends an empty string.
                If CmbNameSalesman.SelectedValue = 0 Then
                    cmd.Parameters(9).Value = ""
                Else
                    cmd.Parameters(9).Value = DTSalesman.Text
                End If

                cmd.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(10).Value = DTInvoice.Text
                cmd.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' CalnderID 0 stores ConvertDateCalendarH of the invoice date, and any other value
                ' stores ConvertDateCalendarG. CDate throws if DTInvoice.Text cannot be parsed as
                ' a date.
                If CalnderID = 0 Then
                    cmd.Parameters(11).Value = Clsmain.ConvertDateCalendarH(CDate(DTInvoice.Text))
                Else
                    cmd.Parameters(11).Value = Clsmain.ConvertDateCalendarG(CDate(DTInvoice.Text))
                End If
                cmd.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                ' Totals, payment and remainder go to TotalInv, DiscountInv and NetInv. TxtPayment
                ' here already holds the dialog result for type 0.
                cmd.Parameters(12).Value = Clsmain.GetDisNo(TxtTotals.Text)
                cmd.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters(13).Value = Clsmain.GetDisNo(TxtPayment.Text)

                cmd.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters(14).Value = Clsmain.GetDisNo(TxtRemain.Text)

                cmd.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                cmd.Parameters(15).Value = TxtNote.Text

                cmd.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                cmd.Parameters(16).Value = False


                cmd.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                ' Several parameters carry fixed values (3 here, 30 for FrmValue below, and zeros,
                ' empty strings or DBNull for fields this form does not capture). All positions
                ' must still be filled because values are assigned by index.
                cmd.Parameters(17).Value = 3
                cmd.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(18).Value = CmbTypeInvoice.SelectedIndex

                cmd.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(19).Value = 0

                cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(20).Value = 30
                cmd.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                cmd.Parameters(21).Value = CmbNameCustomers.Text

                cmd.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(22).Value = 0
                cmd.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(23).Value = 0
                cmd.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(24).Value = 0
                cmd.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(25).Value = ""
                cmd.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                ' SelectedValue is passed as is. If nothing is selected, the value is Nothing
                ' rather than 0.
                cmd.Parameters(26).Value = CmbNameSalesman.SelectedValue
                cmd.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(27).Value = 0
                cmd.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters(28).Value = 0
                cmd.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                ' The TxtLoan amount travels as @BonusPercent, the same amount added into the
                ' dialog's NetInvP above.
                cmd.Parameters(29).Value = Clsmain.GetDisNo(TxtLoan.Text)
                cmd.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(30).Value = 0
                cmd.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(31).Value = TxtTime.Text
                cmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(32).Value = CmbCostCenter.SelectedValue
                cmd.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(33).Value = 0
                cmd.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(34).Value = CmbCarName.SelectedValue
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
                cmd.Parameters(43).Value = DTBook.Text
                cmd.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(44).Value = TIBook.Text
                cmd.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(45).Value = 0
                cmd.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters(46).Value = Clsmain.GetDisNo(TxtTaxTotal.Text)
                cmd.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                cmd.Parameters(47).Value = 0
                cmd.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(48).Value = TxtTaxNo.Text
                cmd.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters(49).Value = 0
                cmd.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(50).Value = 0
                cmd.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(51).Value = ""
                cmd.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                cmd.Parameters(52).Value = DBNull.Value
                cmd.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' Copies the value already placed in position 10 (DateGr), so the supply date
                ' always equals the invoice date text. This only works because position 10 is
                ' filled earlier.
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
                cmd.Parameters(59).Value = TxtMobielNo.Text
                cmd.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                cmd.Parameters(60).Value = TxtAddress.Text
                cmd.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(61).Value = TxtIdNo.Text
                cmd.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(62).Value = TxtCardNo.Text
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
                cmd.Parameters(68).Value = TxtContractNo.Text
                cmd.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters(69).Value = ""
                cmd.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' CmbPolicy, CmbCarName and CmbCostCenter are read through SelectedValue with no
                ' fallback, unlike the customer combo.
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
                cmd.Parameters(76).Value = 0
                cmd.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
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
                cmd.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' Country and city IDs of 0, or text Val cannot read, are stored as NULL rather
                ' than 0. For example, "12" sends 12 and "" sends DBNull.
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
                cmd.Parameters(91).Value = Val(TxtTypeIdnitityNo.Text)
                RowB = cmd.ExecuteNonQuery
                ' A header insert that affects no rows is treated as a collision only for new
                ' records. With a read-only number it retries from Up with freshly fetched values.
                ' With a user-typed number it leaves the method without inserting details. Edits
                ' continue regardless.
                If RowB <= 0 Then
                    If X = False Then
                        If TxtInvoiceNo.ReadOnly = True Then
                            GoTo Up
                        Else
                            Exit Sub
                        End If
                    End If
                End If
                cmd.Parameters.Clear()
                ' The detail parameters are added once, in a fixed order, and then only their
                ' values change per row. Index 0 is InvoiceCode and index 33 is InvoiceItemID;
                ' adding a parameter in between shifts every later index in both loops.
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

                ' Every non-placeholder row of the main grid becomes one detail record. Each cell
                ' read with .Value.ToString() must hold a value, because a Nothing cell throws and
                ' the catch rolls back the entire save.
                For Each row As DataGridViewRow In DGVINVOICE.Rows
                    If (Not row.IsNewRow) Then
                        cmd.Parameters(0).Value = TxtID.Text
                        cmd.Parameters(1).Value = row.Cells("ItemID").Value.ToString()
                        cmd.Parameters(2).Value = row.Cells("UnitID").Value.ToString()
                        cmd.Parameters(3).Value = row.Cells("WarehouseID").Value.ToString()
                        ' Quantities and money columns go through Val, so empty or non-numeric
                        ' cells become 0 instead of failing.
                        cmd.Parameters(4).Value = Val(row.Cells("Quantity").Value)
                        cmd.Parameters(5).Value = Val(row.Cells("QuantityBouns").Value)
                        cmd.Parameters(6).Value = Val(row.Cells("QuantityFull").Value)
                        cmd.Parameters(7).Value = Val(row.Cells("Price").Value.ToString)
                        cmd.Parameters(8).Value = Val(row.Cells("TotalDetails").Value.ToString)
                        cmd.Parameters(9).Value = Val(row.Cells("DiscountDetails").Value.ToString)
                        cmd.Parameters(10).Value = Val(row.Cells("NetDetails").Value.ToString)
                        cmd.Parameters(11).Value = Val(row.Cells("CostPrice").Value.ToString)
                        cmd.Parameters(12).Value = Val(row.Cells("OtherPrice").Value.ToString)
                        cmd.Parameters(13).Value = row.Cells("OfferItem").Value.ToString()
                        cmd.Parameters(14).Value = row.Cells("ProductItem").Value.ToString()
                        cmd.Parameters(15).Value = row.Cells("SerialNo").Value.ToString()
                        cmd.Parameters(16).Value = row.Cells("NotesItem").Value.ToString()
                        cmd.Parameters(17).Value = Val(row.Cells("TaxDetails").Value.ToString)
                        cmd.Parameters(18).Value = Val(row.Cells("TaxPerItem").Value.ToString)
                        cmd.Parameters(19).Value = row.Cells("ItemSpID").Value.ToString()
                        cmd.Parameters(20).Value = row.Cells("UnitSpID").Value.ToString()
                        ' QuantitySpFull, ComisEmp, SpecialNo, SpeciaPrice, ItemReInvoiceID and
                        ' BranchReInvoiceID are always sent as fixed zeros or empty for main-grid
                        ' rows. SpeciaQty is the only special field taken from the grid.
                        cmd.Parameters(21).Value = 0
                        cmd.Parameters(22).Value = row.Cells("EmployeeID").Value.ToString()

                        cmd.Parameters(23).Value = 0
                        cmd.Parameters(24).Value = row.Cells("BatchNo").Value.ToString()
                        cmd.Parameters(25).Value = 0
                        cmd.Parameters(26).Value = Val(row.Cells("SpeciaQty").Value.ToString)
                        cmd.Parameters(27).Value = 0
                        cmd.Parameters(28).Value = ""
                        cmd.Parameters(29).Value = 0
                        cmd.Parameters(30).Value = 0
                        ' Tax code selection, traced: TaxPerItem 15 gives "S". TaxPerItem 0 with
                        ' BranchProTax "0" gives "O". BranchProTax non-zero and ProTax 0 gives
                        ' "Z". Both non-zero gives the row's own TaxCode, except that a row code
                        ' of "S" is turned into "Z" because the row carries no tax.
                        If Val(row.Cells("TaxPerItem").Value.ToString) > 0 Then
                            cmd.Parameters(31).Value = "S"
                        Else

                            If Val(BranchProTax) = 0 Then
                                cmd.Parameters(31).Value = "O"
                            Else
                                If Val(ProTax) = 0 Then
                                    cmd.Parameters(31).Value = "Z"
                                Else
                                    If row.Cells("TaxCode").Value.ToString = "S" Then
                                        cmd.Parameters(31).Value = "Z"
                                    Else
                                        cmd.Parameters(31).Value = row.Cells("TaxCode").Value.ToString
                                    End If
                                End If
                            End If

                        End If
                        cmd.Parameters(32).Value = ""
                        ' Line numbers come from the grid position, so the third row (Index 2) is
                        ' stored as item 3.
                        cmd.Parameters(33).Value = row.Index + 1
                        RowB = cmd.ExecuteNonQuery
                    End If
                Next
                ' The second grid is written with the same detail procedure and parameter set.
                ' Rows with an empty or missing ItemIDR are skipped rather than failing.
                For Each row As DataGridViewRow In DGVINVOICER.Rows
                    If (Not row.IsNewRow) Then
                        If row.Cells("ItemIDR").Value IsNot Nothing AndAlso row.Cells("ItemIDR").Value.ToString <> "" Then
                            cmd.Parameters(0).Value = TxtID.Text
                            cmd.Parameters(1).Value = row.Cells("ItemIDR").Value.ToString()
                            cmd.Parameters(2).Value = row.Cells("UnitIDR").Value.ToString()
                            cmd.Parameters(3).Value = row.Cells("WarehouseIDR").Value.ToString()
                            cmd.Parameters(4).Value = Val(row.Cells("QuantityR").Value)
                            cmd.Parameters(5).Value = Val(row.Cells("QuantityBounsR").Value)
                            cmd.Parameters(6).Value = Val(row.Cells("QuantityFullR").Value)
                            ' These rows carry no price, total, discount, net, cost or tax. Only
                            ' OtherPriceR is taken from the grid, OfferItem is fixed to 1 and
                            ' ProductItem to 0, and the tax code is empty.
                            cmd.Parameters(7).Value = 0
                            cmd.Parameters(8).Value = 0
                            cmd.Parameters(9).Value = 0
                            cmd.Parameters(10).Value = 0
                            cmd.Parameters(11).Value = 0
                            cmd.Parameters(12).Value = Val(row.Cells("OtherPriceR").Value)
                            cmd.Parameters(13).Value = 1
                            cmd.Parameters(14).Value = 0
                            cmd.Parameters(15).Value = row.Cells("SerialNoRe").Value.ToString
                            cmd.Parameters(16).Value = row.Cells("NotesItemRe").Value.ToString
                            cmd.Parameters(17).Value = 0
                            cmd.Parameters(18).Value = 0
                            cmd.Parameters(19).Value = ""
                            cmd.Parameters(20).Value = 0
                            cmd.Parameters(21).Value = 0
                            cmd.Parameters(22).Value = 0
                            cmd.Parameters(23).Value = 0

                            cmd.Parameters(24).Value = row.Cells("BatchNoR").Value.ToString()
                            cmd.Parameters(25).Value = 0
                            cmd.Parameters(26).Value = 0
                            cmd.Parameters(27).Value = 0
                            cmd.Parameters(28).Value = ""
                            cmd.Parameters(29).Value = 0
                            cmd.Parameters(30).Value = 0

                            cmd.Parameters(31).Value = ""
                            cmd.Parameters(32).Value = ""

                            ' Numbering uses this grid's own row index, so it starts again at 1
                            ' and does not continue after the main grid's last line number.
                            cmd.Parameters(33).Value = row.Index + 1

                            RowB = cmd.ExecuteNonQuery
                        End If
                    End If
                Next

                cmd.Parameters.Clear()
                ' The payment row is the last write inside the transaction, and its affected-row
                ' count is the one tested after commit.
                cmd.CommandText = "Insert_AllInvoicesPayment"
                cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@NameSales", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@MobileSales", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@AccCashID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@AccCheckID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@PaymentInv", SqlDbType.Money).Direction = ParameterDirection.Input

                cmd.Parameters.Add("@RemainInv", SqlDbType.Money).Direction = ParameterDirection.Input

                cmd.Parameters.Add("@AmountCash", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@AmountVBank", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@AddressSales", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input

                cmd.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@PaymentAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@RemainAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@ChangeAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@AccChangeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@PointAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@ComissCard", SqlDbType.Float).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@AmountCashNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@AmountVBankNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@ChangeAmountNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@AmountPointNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@RetunChangeID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@RoundAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@BankCardTypeID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@BookingAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@BookNoID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@NetInvFc", SqlDbType.Float).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@ComissPerTax", SqlDbType.Float).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@ComissTax", SqlDbType.Money).Direction = ParameterDirection.Input
                ' For type 1 no dialog ran, so entries 0 through 22 of ObIn (23 in all) are
                ' zeroed. The payment row then records no cash, card or account amounts.
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    Dim rk As Integer = 0
                    While rk <= 22
                        ObIn(rk) = 0
                        rk += 1
                    End While
                End If
                cmd.Parameters(0).Value = BranchID
                cmd.Parameters(1).Value = FinancialID
                cmd.Parameters(2).Value = TxtID.Text
                cmd.Parameters(3).Value = TxtInvoiceNo.Text
                cmd.Parameters(4).Value = ""
                cmd.Parameters(5).Value = ""
                cmd.Parameters(6).Value = ""
                ' The cash account ObIn(2) is sent only when the cash amount ObIn(0) is non-zero.
                ' The card account ObIn(3) is sent only when ObIn(1) is positive. For example,
                ' ObIn(0)=50 and ObIn(1)=0 sends ObIn(2) and 0.
                If ObIn(0) <> 0 Then
                    cmd.Parameters(7).Value = ObIn(2)
                Else
                    cmd.Parameters(7).Value = 0
                End If
                If ObIn(1) > 0 Then
                    cmd.Parameters(8).Value = ObIn(3)
                Else
                    cmd.Parameters(8).Value = 0
                End If

                cmd.Parameters(9).Value = Val(ObIn(4))
                cmd.Parameters(10).Value = Val(ObIn(5))
                ' AmountCash is ObIn(0) and AmountVBank is ObIn(1), the same values that gated the
                ' two account fields above.
                cmd.Parameters(11).Value = Val(ObIn(0))
                cmd.Parameters(12).Value = Val(ObIn(1))
                ' The payment row uses FrmValue 4, not the 30 used for the header.
                cmd.Parameters(13).Value = 4
                cmd.Parameters(14).Value = ""
                cmd.Parameters(15).Value = ""
                cmd.Parameters(16).Value = ""
                cmd.Parameters(17).Value = ""
                cmd.Parameters(18).Value = ""
                cmd.Parameters(19).Value = Val(ObIn(8))
                ' PaymentAmount comes from ObIn(9) for type 0. Type 1 has just zeroed ObIn, so it
                ' uses the amount in TxtPayment instead.
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    cmd.Parameters(20).Value = Val(ObIn(9))
                Else
                    cmd.Parameters(20).Value = Clsmain.GetDisNo(TxtPayment.Text)
                End If
                cmd.Parameters(21).Value = Val(ObIn(6))
                cmd.Parameters(22).Value = Val(ObIn(7))
                cmd.Parameters(23).Value = Val(ObIn(11))
                cmd.Parameters(24).Value = Val(ObIn(10))
                ' Positions 25 to 31 pass ObIn entries without Val, so those entries go to the
                ' procedure as whatever values ObIn holds.
                cmd.Parameters(25).Value = ObIn(12)
                cmd.Parameters(26).Value = ObIn(13)
                cmd.Parameters(27).Value = ObIn(14)
                cmd.Parameters(28).Value = ObIn(15)
                cmd.Parameters(29).Value = ObIn(16)
                cmd.Parameters(30).Value = ObIn(17)
                cmd.Parameters(31).Value = ObIn(18)
                cmd.Parameters(32).Value = Val(ObIn(19))
                cmd.Parameters(33).Value = Val(ObIn(20))
                cmd.Parameters(34).Value = 0
                cmd.Parameters(35).Value = 0
                cmd.Parameters(36).Value = DBNull.Value
                cmd.Parameters(37).Value = Val(ObIn(21))
                cmd.Parameters(38).Value = Val(ObIn(22))
                RowB = cmd.ExecuteNonQuery
                ' Commit happens before the affected-row check, so the saved data stays even if
                ' the steps below do nothing or throw.
                MyTrans.Commit()
                If RowB > 0 Then
                    ' When posting is enabled for document type 30, the invoice is validated and
                    ' posted with the payment amount. Otherwise it is posted only if a movement
                    ' entry already exists for this invoice number, branch, period and type 30.
                    If Clsmain.GetPostDoc("30") = True Then
                        ClsPoAcc.ValdationPostDoc(30, TxtID.Text, Clsmain.GetDisNo(TxtPayment.Text), BranchID)
                    Else
                        If Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 30).ToString <> "" Then
                            ClsPoAcc.ValdationPostDoc(30, TxtID.Text, Clsmain.GetDisNo(TxtPayment.Text), BranchID)
                        End If
                    End If
                    ' Locking the number box after a successful save means a later new-record save
                    ' regenerates the number instead of reusing a typed one.
                    TxtInvoiceNo.ReadOnly = True
                    BTNENABLEDTRUE()
                    ' New records log the fixed add text with code 204 and flag 0, refill the
                    ' number list, jump to the last record and beep.
                    If X = False Then
                        Clsmain.SaveAllTransfer("إضافة أمر عمل", 204, 0, TxtInvoiceNo.Text, BranchID)
                        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "30", LisNo, TxtInvoiceNo.Text, PermissionString)
                        BTNLASTRECORD()
                        Beep()
                    Else
                        ' Edits log the fixed edit text with code 204 and flag 1, together with
                        ' the before values (AmountBefer, RecordBefer, DateBefer) and the new
                        ' gross total, computed as totals plus tax plus loan as for the dialog.
                        ' The list then moves to this invoice.
                        Clsmain.SaveAllTransferDoc("تعديل أمر عمل", 204, 1, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(AmountBefer), Val(Clsmain.GetDisNo(TxtTotals.Text)) + Val(Clsmain.GetDisNo(TxtTaxTotal.Text)) + Val(Clsmain.GetDisNo(TxtLoan.Text)), RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                        LisNo.Text = TxtInvoiceNo.Text
                        ListNoShow()
                    End If
                    ' Mobile and email notifications run with the fixed code "55" after each
                    ' successful save, whether new or edited.
                    SendMobile("55")
                    SendEmails("55")
                    BtnNew.Focus()
                    Undo = ""
                End If

            Catch ex As Exception
                ' After Commit, the transaction's Connection becomes Nothing. An exception from
                ' the posting or notification steps therefore skips Rollback and only shows its
                ' message, while a failure before commit undoes every write.
                If MyTrans.Connection IsNot Nothing Then
                    MyTrans.Rollback()
                End If
                MsgBox(ex.Message)
            End Try
            cmd.Dispose()
        End Using


    End Sub

End Class
