' Saves one stock issue document for the form as a header row in AllInvoices plus one detail row
' per grid line, all inside one SQL Server transaction, and then runs the journal posting and the
' logging steps. SaveRecord is the single entry point. It calls stored procedures through one
' SqlCommand whose parameter list is rebuilt for each procedure, and reads its values from the
' form's controls and from shared values such as BranchID, FinancialID, UserLoginID and X. The
' form value 4 is passed as a literal to every call that selects or posts this kind of document.
' The transaction is committed before any of the after-save work runs.
Imports System.Data.SqlClient
Imports Classes.ClsMain
Imports BasicData.clsDtil
Imports BasicData
Partial Public Class FrmSalemanIncomingStocks
    Inherits Form

    ''' <summary>
    ''' Builds and runs the whole save in a fixed order: optional delete of the existing header,
    ''' choose codes, insert the header, insert the detail rows, commit, then post, log and refresh
    ''' the form. When X is True the rows for the current TxtID are deleted and inserted again under
    ''' the same code; when X is False new codes are fetched first. Any exception before the commit
    ''' rolls everything back, so no header is left without its details.
    ''' </summary>
    Sub SaveRecord()
        ' The total is computed once, before the connection opens, and the same figure goes to
        ' @TotalInv, @NetInv and the posting call, so all three always agree.
        Dim TotalInv As Double = SUMTotalSave()
        Dim IntNo As Integer
        Using sqlcon = New SqlClient.SqlConnection(SqlConstring)
            sqlcon.Open()
            ' Every command below takes this transaction, so the delete, the header insert and all
            ' detail inserts succeed or fail together.
            Dim sqltrans As SqlClient.SqlTransaction = sqlcon.BeginTransaction()
            Using cmd = New SqlClient.SqlCommand()
                Try
                    With cmd

                        .Connection = sqlcon
                        .Transaction = sqltrans
                        ' Each procedure's parameters are added by position and then set by index,
                        ' so the index used in each .Parameters(n) must match the order of the Add
                        ' calls. Adding or removing a parameter shifts every later index.
                        .CommandType = CommandType.StoredProcedure
                        ' The delete only runs when X is True and uses the number already in
                        ' TxtID, so the insert that follows rewrites that same document in place.
                        ' Its row count goes into IntNo but is overwritten by the header insert.
                        If X = True Then
                            .CommandText = "Delete_AllInvioces" 'procedure used to perform the update 
                            .Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(0).Value = CInt(TxtID.Text)
                            IntNo = cmd.ExecuteNonQuery

                        End If
                        If X = False Then
' Target of the retry jump further down, reached again when the header insert affects no rows: it
' fetches fresh codes and rebuilds all the header parameters.
Do_Loop:
                            ' MaxRecord2 and MaxRecord8 are not given sqlcon or sqltrans, so the
                            ' codes they return are read outside this transaction.
                            TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
                            If TxtInvoiceNo.ReadOnly = True Then
                                ' The invoice number is filled in automatically only while the box
                                ' is read-only, scoped by form value 4, BranchID and FinancialID.
                                ' When the box is editable, the number the user typed is kept.
                                TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 4, "BranchID", BranchID, "FinancialID", FinancialID)
                            End If
                        End If


                        ' Clear removes the delete procedure's single parameter, which would
                        ' otherwise sit at index 0 and shift every header index by one.
                        .Parameters.Clear()
                        .CommandText = "Insert_AllInvoices"
                        .Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' TxtID.Text and TxtInvoiceNo.Text are passed as strings into Int
                        ' parameters and are converted when the command runs. Text that is not
                        ' numeric raises an exception there, and the Catch rolls the save back.
                        .Parameters(0).Value = TxtID.Text
                        .Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(1).Value = TxtInvoiceNo.Text
                        .Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(2).Value = 0
                        .Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(3).Value = BranchID
                        .Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' The customer fields are filled only when GetPayType returns 2. Val reads
                        ' the leading number of the text, so "15abc" gives 15 and an empty box
                        ' gives 0.
                        If GetPayType() = 2 Then
                            .Parameters(4).Value = Val(TxtPrCuId.Text)
                        Else
                            .Parameters(4).Value = 0
                        End If
                        .Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' A new document (X False) is always stamped with the logged-in user. When
                        ' X is True, UserOldNo is used only when ChangeUserNo holds the exact
                        ' string "True"; otherwise the logged-in user is used.
                        If X = False Then
                            .Parameters(5).Value = UserLoginID
                        Else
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
                        .Parameters(8).Value = 0
                        .Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(9).Value = ""
                        .Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        ' The date text from the picker is stored as it is shown. It is also
                        ' copied to @SupplyInDate and converted for @DateHi.
                        .Parameters(10).Value = DTInvoice.Text

                        .Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        ' When CalnderID is 0 the second date is produced by ConvertDateCalendarH;
                        ' any other value uses ConvertDateCalendarG. CDate depends on the picker
                        ' text being parseable in the current culture.
                        If CalnderID = 0 Then
                            .Parameters(11).Value = ConvertDateCalendarH(CDate(DTInvoice.Text))
                        Else
                            .Parameters(11).Value = ConvertDateCalendarG(CDate(DTInvoice.Text))
                        End If

                        ' @DiscountInv is fixed at 0, so @NetInv equals @TotalInv. For example, a
                        ' SUMTotalSave of 350 stores 350, 0 and 350.
                        .Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(12).Value = TotalInv
                        .Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(13).Value = 0
                        .Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(14).Value = TotalInv
                        .Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                        .Parameters(15).Value = TxtNote.Text
                        .Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                        .Parameters(16).Value = False
                        .Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(17).Value = 0
                        .Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(18).Value = GetPayType()
                        .Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(19).Value = 0
                        .Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' Form value 4 must match the 4 used by MaxRecord8, GetPostDoc,
                        ' ValdationPostDoc, GetEnter10 and FILLCOMBOBOXUSER8 below; otherwise the
                        ' saved row would not be numbered, listed or posted as this document type.
                        .Parameters(20).Value = 4

                        .Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                        If GetPayType() = 2 Then
                            .Parameters(21).Value = TxtCustomerName.Text
                        Else
                            .Parameters(21).Value = ""
                        End If
                        .Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' The price level is the combo's position, not its value. With nothing
                        ' selected the WinForms SelectedIndex is -1, and that is what gets stored.
                        .Parameters(22).Value = CmbPrice.SelectedIndex
                        .Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(23).Value = 0

                        'Ret Invoice
                        .Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(24).Value = 0
                        'Ret Invoice
                        .Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(25).Value = TxtDtTo.Text
                        .Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' The salesman code and the account are mutually exclusive. With
                        ' IsSalesmanOutStock True, @SalesManCode takes the salesman combo's value
                        ' and @AccID is 0. Otherwise @SalesManCode is 0 and @AccID comes from the
                        ' account combo.
                        If Me.IsSalesmanOutStock = True Then
                            .Parameters(26).Value = CmbNameSalesman.SelectedValue
                        Else
                            .Parameters(26).Value = 0
                        End If

                        .Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(27).Value = False
                        .Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(28).Value = 0
                        .Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(29).Value = 0
                        .Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(30).Value = 0

                        .Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(31).Value = TxtTime.Text

                        .Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' SelectedValue is passed as it is, so the cost center combo's value type
                        ' must convert to Int when the command executes.
                        .Parameters(32).Value = CmbCostCenter.SelectedValue

                        .Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        If Me.IsSalesmanOutStock = True Then
                            .Parameters(33).Value = 0
                        Else
                            .Parameters(33).Value = CmbAccountName.SelectedValue
                        End If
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
                        ' Val turns an empty or non-numeric TxtType into 0 instead of failing.
                        .Parameters(42).Value = Val(TxtType.Text)

                        .Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(43).Value = ""
                        .Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(44).Value = ""
                        .Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(45).Value = 0

                        'Textax
                        .Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(46).Value = 0
                        .Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                        .Parameters(47).Value = 0
                        .Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(48).Value = ""
                        'Textax

                        .Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters(49).Value = 0

                        .Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' The preparation number follows the same pay-type 2 rule as the customer
                        ' fields above: any other pay type stores 0.
                        If GetPayType() = 2 Then
                            .Parameters(50).Value = Val(TxtPreparationNo.Text)
                        Else
                            .Parameters(50).Value = 0
                        End If
                        .Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(51).Value = ""
                        .Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                        .Parameters(52).Value = DBNull.Value
                        .Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        ' This reads back the value already set on @DateGr, so the supply date
                        ' always equals the document date text.
                        .Parameters(53).Value = (.Parameters(10).Value)
                        'Textax
                        .Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(54).Value = ""
                        .Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(55).Value = ""
                        'Textax
                        .Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' DBNull is sent where the column is to be left empty. Nothing would
                        ' instead leave the parameter without a value.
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
                        '  End Payment Policy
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
                        ' IntNo holds the header insert's row count, which the check below uses to
                        ' decide whether to retry.
                        IntNo = .ExecuteNonQuery
                        ' When the header insert affects no rows and X is False, there are two
                        ' outcomes. With an auto-numbered invoice box, control jumps back to
                        ' Do_Loop to take new codes and try again. With a user-typed number, the
                        ' method leaves at once, without committing and without showing any
                        ' message. When X is True, a zero count is not checked and the details are
                        ' still written.
                        If IntNo <= 0 Then
                            If X = False Then
                                If TxtInvoiceNo.ReadOnly = True Then
                                    GoTo Do_Loop
                                Else
                                    Exit Sub
                                End If
                            End If
                        End If
                        ' The detail procedure's parameters are created once. Only their values
                        ' are overwritten for each grid row inside the loop, so the indexes below
                        ' follow this Add order, 0 to 33.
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
                        ' Supplier Invoice Field Insert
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
                        ' Ret Invoice Field
                        .Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                        ''End Supplier Invoice Field Insert
                        'Exp Field
                        .Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        'Exp Field
                        .Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input 'Ret Invoice
                        ' The grid's blank new-entry row is skipped, so a grid with three filled
                        ' lines sends exactly three detail inserts.
                        For Each DGV As DataGridViewRow In DGVINVOICE.Rows
                            If Not DGV.IsNewRow Then
                                .Parameters(0).Value = TxtID.Text
                                ' Calling ToString on a cell whose Value is Nothing throws. That
                                ' exception reaches the Catch and rolls back the header as well,
                                ' so each of these text columns needs a value on every saved row.
                                .Parameters(1).Value = DGV.Cells("ItemID").Value.ToString
                                .Parameters(2).Value = DGV.Cells("UnitID").Value.ToString
                                .Parameters(3).Value = DGV.Cells("WarehouseID").Value.ToString
                                ' Val returns 0 for empty or non-numeric quantities, prices and
                                ' totals instead of failing. For example, "2.5 kg" gives 2.5.
                                .Parameters(4).Value = Val(DGV.Cells("Quantity").Value)
                                .Parameters(5).Value = Val(DGV.Cells("QuantityBouns").Value)
                                .Parameters(6).Value = Val(DGV.Cells("QuantityFull").Value)
                                .Parameters(7).Value = Val(DGV.Cells("Price").Value.ToString)
                                .Parameters(8).Value = Val(DGV.Cells("TotalDetails").Value.ToString)
                                .Parameters(9).Value = Val(DGV.Cells("DiscountDetails").Value.ToString)
                                .Parameters(10).Value = Val(DGV.Cells("NetDetails").Value.ToString)
                                .Parameters(11).Value = Val(DGV.Cells("CostPrice").Value.ToString)
                                .Parameters(12).Value = 0
                                .Parameters(13).Value = DGV.Cells("OfferItem").Value.ToString
                                .Parameters(14).Value = DGV.Cells("ProductItem").Value.ToString
                                .Parameters(15).Value = DGV.Cells("SerialNo").Value.ToString
                                .Parameters(16).Value = DGV.Cells("NotesItem").Value.ToString
                                'Tax in stock
                                .Parameters(17).Value = 0
                                .Parameters(18).Value = 0
                                ' Supplier Invoice Field Insert
                                .Parameters(19).Value = ""
                                .Parameters(20).Value = 0
                                .Parameters(21).Value = 0
                                .Parameters(22).Value = 0
                                .Parameters(23).Value = 0
                                .Parameters(24).Value = DGV.Cells("BatchNo").Value.ToString
                                .Parameters(25).Value = 0
                                .Parameters(26).Value = 0
                                .Parameters(27).Value = 0
                                .Parameters(28).Value = ""
                                '  Ret Invoice Field
                                .Parameters(29).Value = 0
                                .Parameters(30).Value = 0
                                .Parameters(31).Value = ""

                                ''End Supplier Invoice Field Insert

                                'Exp Field
                                .Parameters(32).Value = ""
                                'Exp Field
                                .Parameters(33).Value = DGV.Index + 1
                                ' @InvoiceItemID is the grid position plus one, so the first row
                                ' saves as 1 and the third as 3. IntNo keeps only the last row's
                                ' count; with no detail rows it keeps the header's count.
                                IntNo = .ExecuteNonQuery
                            End If
                        Next
                        ' Once committed, the insert is final even if the posting or logging below
                        ' throws. In that case the Catch only shows the message, because after a
                        ' commit the transaction no longer has a connection.
                        sqltrans.Commit()
                        ' The follow-up work runs only when the last executed insert reported rows
                        ' affected.
                        If IntNo > 0 Then
                            ' When GetPostDoc("4") is True, the document is always sent to
                            ' ValdationPostDoc with its code and total. Otherwise it is sent only
                            ' if GetEnter10 finds a movement entry for this invoice number,
                            ' branch, financial ID and type 4, so entries that were already posted
                            ' are kept in step.
                            If GetPostDoc("4") = True Then
                                ClsPoAcc.ValdationPostDoc(4, TxtID.Text, CStr(TotalInv), BranchID)
                            Else
                                If GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 4).ToString <> "" Then
                                    ClsPoAcc.ValdationPostDoc(4, TxtID.Text, CStr(TotalInv), BranchID)
                                End If
                            End If
                            ' Locking the invoice box means the next save that reaches the Do_Loop
                            ' numbering step gets a generated invoice number, unless the box is
                            ' unlocked again.
                            TxtInvoiceNo.ReadOnly = True
                            BTNENABLEDTRUE()
                            ' A new document is logged with SaveAllTransfer, the numbers list is
                            ' refilled and the form moves to the last record. When X is True,
                            ' SaveAllTransferDoc logs the before and after amounts, record, row
                            ' count and dates instead.
                            If X = False Then
                                SaveAllTransfer("إضافة أمر صرف مخزني", 31, 0, TxtInvoiceNo.Text, BranchID)
                                FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "4", LisNo, TxtInvoiceNo.Text, PermissionString)
                                BTNLASTRECORD()
                            Else
                                ' AmountBefer, RecordBefer and DateBefer are passed as they stand,
                                ' so they must already hold the values loaded before the user made
                                ' changes.
                                SaveAllTransferDoc("تعديل أمر صرف مخزني", 31, 1, TxtInvoiceNo.Text, BranchID, GetDisNo(AmountBefer), GetDisNo(TxtTotal.Text), RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                            End If
                            Beep()
                            ' PostGaid is called with the logged-in user after every successful
                            ' save, whether or not the posting branch above ran.
                            PostGaid(UserLoginID)

                            BtnNew.Focus()
                        End If
                    End With
                Catch ex As Exception
                    ' Any exception in the Try ends here. The transaction is rolled back if it was
                    ' not yet committed, and the error is shown but not rethrown.
                    If sqltrans.Connection IsNot Nothing Then sqltrans.Rollback()
                    ' The message title comes from GetMsg("HeaderRepN"), and the method then
                    ' returns normally, so callers cannot tell from a return value that the save
                    ' failed.
                    MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using

    End Sub


End Class
