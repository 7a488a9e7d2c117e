' Saves this form's document into the AllInvoices tables inside one SQL transaction, tagging it
' with form value 26 so that numbering and the record list only pick up this form's documents.
' SaveRecord works in one of two modes. With X True it deletes the stored document under its
' current code. With X False it draws a new code and, when the number field is locked, a new
' number. Either way it then inserts the header through Insert_AllInvoices and one detail row per
' filled line of both grids through Insert_AllInvoicesDetails. Prices, totals and tax are all
' written as zero, so the stored document carries items, units, warehouses, quantities and batches
' only. After the commit it writes an audit entry and refreshes the number list, and ListNoShow
' reloads the displayed document.
Imports Classes.Clsmain
Imports Classes.ClsReports
Imports BasicData.ClsEnums
Imports BasicData.ClsConstantsPointOfSales
Imports BasicData.ClsPublicVariables

Imports BasicData.ClsDataTransfer
Imports BasicData.ClsMessages

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports Classes


Imports SpanapiWrapper.ClsConstant
Imports SpanapiWrapper.Models
Imports SpanapiWrapper.Common
Imports SpanapiWrapper
Imports EInvoiceZatca.Zatca
Imports EInvoiceZatca

Imports BasicData

Partial Public Class FrmReturnOrderComplex

#Region "Methods"

#Region "CRUD Database"

    ''' <summary>
    ''' X picks the mode. When True, the document whose code is in TxtID is rewritten: it is deleted
    ''' and then reinserted under the same code and number. When False, a new document is added. The
    ''' delete, the header and every detail row go through one command object bound to one
    ''' transaction, so an exception at any step rolls back the delete as well as every insert made
    ''' before it.
    ''' </summary>
    Sub SaveRecord()

        ' Open connectionn to Database.
        Dim Connection1 As New SqlClient.SqlConnection() : Connection1.ConnectionString = SqlConstring
        ' The connection is created fresh on each call, so this check always finds it closed and
        ' opens it; it is closed again after the Try block.
        If Connection1.State = ConnectionState.Closed Then Connection1.Open()

        ' To declaring Command Database and assin Connection and Transaction.
        Dim Tr As SqlClient.SqlTransaction
        Dim Command1 As New SqlClient.SqlCommand : Command1.Connection = Connection1
        ' SqlClient refuses to execute a command on a connection that has a pending local
        ' transaction unless the command is enlisted in it, so the transaction must be attached
        ' here, before the first execute.
        Tr = Connection1.BeginTransaction() : Command1.Transaction = Tr
        ' Every CommandText set below names a stored procedure. Parameters are sent by name, so
        ' the order of the Add calls only matters for the numeric indexes used afterwards to set
        ' their values.
        Command1.CommandType = CommandType.StoredProcedure

        ' Run transaction.
        Dim Xiny As Integer
        Try

            '----------------------------------------------
            If X = True Then
                ' Edit mode removes the stored document under the code in TxtID, then jumps past
                ' the numbering step so that the insert below recreates the document with the code
                ' and number already on screen.
                Command1.CommandText = "Delete_AllInvioces"
                Command1.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                Command1.Parameters(0).Value = CInt(TxtID.Text)
                Xiny = Command1.ExecuteNonQuery()
                GoTo CReturn
            ElseIf X = False Then
' Retry target: when a new header insert affects no rows, control comes back here to draw fresh
' values and then rebuilds and reruns the insert.
AddNo:
                ' MaxRecord2 is given the AllInvoices table and its InvoiceCode column, and its
                ' result becomes the code that the header and every detail row are saved under.
                TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
                ' A number is only generated while the number field is locked; when the field is
                ' editable, the number the user typed is kept. MaxRecord8 is given FrmValue "26"
                ' with the current BranchID and FinancialID, the same form value written into the
                ' header below.
                If TxtInvoiceNo.ReadOnly Then
                    TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", "26", "BranchID", BranchID, "FinancialID", FinancialID)
                End If
            End If
CReturn:
            '----------------------------------------------
            Command1.Parameters.Clear()

            ' The parameter list must be empty at this point, because values are set by position
            ' from index 0 upward. Clearing it drops the delete's parameter in edit mode and the
            ' previous attempt's 85 parameters after a retry through AddNo.
            Command1.CommandText = "Insert_AllInvoices"

            ' Each Add is paired with the index on the next line. Inserting a new Add in the
            ' middle shifts every later index, so those values would land on the wrong parameters.
            Command1.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            ' The text is converted to Int when the command executes. Non-numeric text throws
            ' there, which lands in the Catch and rolls everything back.
            Command1.Parameters(0).Value = TxtID.Text
            Command1.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(1).Value = TxtInvoiceNo.Text
            Command1.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Header fields this form does not fill are sent as 0, empty text or False rather than
            ' NULL. Only QrCode, CurrencyID and UUID are sent as DBNull.
            Command1.Parameters(2).Value = 0
            Command1.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(3).Value = BranchID
            Command1.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(4).Value = 0
            Command1.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' A new document records the logged-in user. On an edit, the user held in UserOldNo is
            ' kept when ChangeUserNo is the string "True"; any other value records UserLoginID
            ' instead.
            If X = False Then
                Command1.Parameters(5).Value = UserLoginID
            ElseIf X = True Then
                If ChangeUserNo = "True" Then
                    Command1.Parameters(5).Value = UserOldNo
                Else
                    Command1.Parameters(5).Value = UserLoginID
                End If
            End If
            Command1.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(6).Value = FinancialID
            Command1.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            Command1.Parameters(7).Value = ""
            Command1.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(8).Value = ""
            Command1.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(9).Value = ""
            Command1.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' The date text from DTInvoice is stored as entered. Index 53 copies this same value
            ' for SupplyInDate.
            Command1.Parameters(10).Value = DTInvoice.Text
            Command1.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            '---------------------------------------------------------------------------------------------
            If CalnderID = 0 Then
                Command1.Parameters(11).Value = ConvertDateCalendarH(CDate(DTInvoice.Text))
            Else
                Command1.Parameters(11).Value = ConvertDateCalendarG(CDate(DTInvoice.Text))
            End If
            '---------------------------------------------------------------------------------------------
            Command1.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
            ' Header total, discount and net are stored as zero, matching the zero prices written
            ' for every detail row.
            Command1.Parameters(12).Value = 0
            Command1.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters(13).Value = 0
            Command1.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters(14).Value = 0
            Command1.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
            Command1.Parameters(15).Value = TxtNote.Text
            Command1.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
            Command1.Parameters(16).Value = False
            Command1.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(17).Value = 0
            Command1.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
            ' The combo's position is stored, not its text, so reordering its items changes the
            ' meaning of codes already saved. With nothing selected, -1 is sent.
            Command1.Parameters(18).Value = CmbTypeInvoice.SelectedIndex
            Command1.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(19).Value = 0
            Command1.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
            ' 26 marks documents of this form. MaxRecord8 above and FILLCOMBOBOXUSER8 after the
            ' commit filter on the same value "26", so all three must change together.
            Command1.Parameters(20).Value = 26
            Command1.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            Command1.Parameters(21).Value = ""
            Command1.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(22).Value = 0
            Command1.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(23).Value = 0
            Command1.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(24).Value = 0
            Command1.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(25).Value = ""
            Command1.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(26).Value = 0
            Command1.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(27).Value = False
            Command1.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters(28).Value = 0
            Command1.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters(29).Value = 0
            Command1.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(30).Value = 0
            Command1.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(31).Value = TxtTime.Text
            Command1.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(32).Value = 0
            Command1.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' AccID and EmployeeID are text parameters given the number 0, so they are stored as
            ' the text "0" rather than as empty text.
            Command1.Parameters(33).Value = 0
            Command1.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(34).Value = 0
            Command1.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(35).Value = 0
            Command1.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(36).Value = 0
            Command1.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(37).Value = 0
            Command1.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(38).Value = 0

            Command1.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(39).Value = 0
            Command1.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(40).Value = 0
            Command1.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(41).Value = 0
            Command1.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(42).Value = 0

            Command1.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(43).Value = ""
            Command1.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(44).Value = ""
            Command1.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(45).Value = 0
            Command1.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters(46).Value = 0
            Command1.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
            Command1.Parameters(47).Value = 0
            Command1.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(48).Value = ""
            Command1.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters(49).Value = 0
            Command1.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(50).Value = 0
            Command1.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(51).Value = ""
            Command1.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
            ' QrCode has no image at save time, so DBNull is sent; the Image type cannot take an
            ' empty string.
            Command1.Parameters(52).Value = System.DBNull.Value
            Command1.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' Reads the value already assigned to parameter 10 (DateGr), so this line must stay
            ' after that assignment.
            Command1.Parameters(53).Value = Command1.Parameters(10).Value
            Command1.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(54).Value = ""
            Command1.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(55).Value = ""
            Command1.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(56).Value = System.DBNull.Value
            Command1.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
            Command1.Parameters(57).Value = 0
            Command1.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(58).Value = 0
            Command1.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(59).Value = ""
            Command1.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
            Command1.Parameters(60).Value = ""
            Command1.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(61).Value = ""
            Command1.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(62).Value = ""
            Command1.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(63).Value = ""
            Command1.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(64).Value = 0
            Command1.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(65).Value = 0
            Command1.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(66).Value = 0
            Command1.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(67).Value = ""
            Command1.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(68).Value = ""
            Command1.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(69).Value = ""
            Command1.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(70).Value = 0
            Command1.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
            Command1.Parameters(71).Value = System.DBNull.Value
            Command1.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
            Command1.Parameters(72).Value = ""

            Command1.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
            Command1.Parameters(73).Value = False

            Command1.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(74).Value = 0
            Command1.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters(75).Value = ""
            Command1.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(76).Value = 0
            Command1.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
            ' PaidTaxProvider is the only bit flag in the header sent as True; Done, TaxBounsQty,
            ' UploadGAZT and ClearanceStatus are all False.
            Command1.Parameters(77).Value = True
            Command1.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters(78).Value = 0
            Command1.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
            ' The hash, XML and QR text fields start empty, and the upload and clearance flags
            ' below start False; nothing in this method fills them.
            Command1.Parameters(79).Value = ""
            Command1.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
            Command1.Parameters(80).Value = ""

            Command1.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
            Command1.Parameters(81).Value = ""
            Command1.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
            Command1.Parameters(82).Value = False
            Command1.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
            Command1.Parameters(83).Value = ""
            Command1.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
            Command1.Parameters(84).Value = False

            ' When the header insert reports rows, the details follow. A new document that reports
            ' none retries from AddNo if the number field is locked, and otherwise leaves the
            ' method. An edit carries on to the details whatever the count. For example, if
            ' MaxRecord2 returned 120 and the insert affected 0 rows, control returns to AddNo,
            ' asks MaxRecord2 again and reruns the insert with that result.
            Xiny = Command1.ExecuteNonQuery()
            If Xiny > 0 Then
                GoTo CReturn2
            ElseIf X = False Then
                If TxtInvoiceNo.ReadOnly Then GoTo AddNo
                Exit Sub
            End If
CReturn2:
            '----------------------------------------------------------------
            Command1.Parameters.Clear()

            ' The 34 detail parameters are added once, and only their values change per row. Both
            ' grid loops below set them by index 0 to 33, so any new parameter must go at the end
            ' or every index shifts.
            Command1.CommandText = "Insert_AllInvoicesDetails"
            Command1.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            Command1.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

            Command1.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input


            ' Every committed row of the first grid is saved, skipping only the placeholder new
            ' row. Calling ToString on ItemID, UnitID, WarehouseID, OfferItem, ProductItem,
            ' SerialNo, NotesItem or BatchNo throws if that cell holds Nothing, and that rolls
            ' back the whole save.
            For Each DGVXINVOICE1 As DataGridViewRow In DGVINVOICE.Rows
                If Not DGVXINVOICE1.IsNewRow Then

                    ' Run Save Detials
                    Command1.Parameters(0).Value = TxtID.Text
                    Command1.Parameters(1).Value = DGVXINVOICE1.Cells("ItemID").Value.ToString
                    Command1.Parameters(2).Value = DGVXINVOICE1.Cells("UnitID").Value.ToString
                    Command1.Parameters(3).Value = DGVXINVOICE1.Cells("WarehouseID").Value.ToString
                    ' Val turns empty or non-numeric quantity text into 0 instead of throwing, and
                    ' stops at the first character it cannot read; for instance "3.5 kg" becomes
                    ' 3.5.
                    Command1.Parameters(4).Value = Val(DGVXINVOICE1.Cells("Quantity").Value)
                    Command1.Parameters(5).Value = Val(DGVXINVOICE1.Cells("QuantityBouns").Value)

                    Command1.Parameters(6).Value = Val(DGVXINVOICE1.Cells("QuantityFull").Value)

                    ' Price, totals, discount, net, cost and other price are all saved as zero, in
                    ' line with the zero header amounts.
                    Command1.Parameters(7).Value = 0
                    Command1.Parameters(8).Value = 0
                    Command1.Parameters(9).Value = 0
                    Command1.Parameters(10).Value = 0
                    Command1.Parameters(11).Value = 0

                    Command1.Parameters(12).Value = 0
                    Command1.Parameters(13).Value = DGVXINVOICE1.Cells("OfferItem").Value.ToString
                    Command1.Parameters(14).Value = DGVXINVOICE1.Cells("ProductItem").Value.ToString
                    Command1.Parameters(15).Value = DGVXINVOICE1.Cells("SerialNo").Value.ToString
                    Command1.Parameters(16).Value = DGVXINVOICE1.Cells("NotesItem").Value.ToString

                    Command1.Parameters(17).Value = 0
                    Command1.Parameters(18).Value = 0
                    Command1.Parameters(19).Value = ""
                    Command1.Parameters(20).Value = 0
                    Command1.Parameters(21).Value = 0
                    Command1.Parameters(22).Value = 0
                    Command1.Parameters(23).Value = 0

                    Command1.Parameters(24).Value = DGVXINVOICE1.Cells("BatchNo").Value.ToString
                    Command1.Parameters(25).Value = 0
                    Command1.Parameters(26).Value = 0
                    Command1.Parameters(27).Value = 0

                    Command1.Parameters(28).Value = ""
                    Command1.Parameters(29).Value = 0

                    Command1.Parameters(30).Value = 0
                    Command1.Parameters(31).Value = ""
                    Command1.Parameters(32).Value = ""
                    ' InvoiceItemID numbers rows by grid position starting at 1. The second grid
                    ' also starts at 1, so rows from the two grids can carry the same number under
                    ' one InvoiceCode.
                    Command1.Parameters(33).Value = DGVXINVOICE1.Index + 1
                    Xiny = Command1.ExecuteNonQuery()
                End If

            Next

            ' The second grid's columns carry the R suffix. Unlike the first grid, its rows with
            ' an empty ItemIDR are skipped, so blank lines are allowed there.
            For Each DGVXINVOICE1 As DataGridViewRow In DGVINVOICER.Rows
                If Not DGVXINVOICE1.IsNewRow Then

                    If DGVXINVOICE1.Cells("ItemIDR").Value.ToString <> "" Then

                        ' Run Save Detials
                        Command1.Parameters(0).Value = TxtID.Text
                        Command1.Parameters(1).Value = DGVXINVOICE1.Cells("ItemIDR").Value.ToString
                        Command1.Parameters(2).Value = DGVXINVOICE1.Cells("UnitIDR").Value.ToString
                        Command1.Parameters(3).Value = DGVXINVOICE1.Cells("WarehouseIDR").Value.ToString
                        Command1.Parameters(4).Value = Val(DGVXINVOICE1.Cells("QuantityR").Value)
                        ' Lines from this grid get no bonus quantity, serial numbers or notes;
                        ' only the quantity, full quantity, offer, product and batch come from the
                        ' row.
                        Command1.Parameters(5).Value = 0
                        Command1.Parameters(6).Value = Val(DGVXINVOICE1.Cells("QuantityFullR").Value)

                        Command1.Parameters(7).Value = 0
                        Command1.Parameters(8).Value = 0
                        Command1.Parameters(9).Value = 0
                        Command1.Parameters(10).Value = 0
                        Command1.Parameters(11).Value = 0
                        Command1.Parameters(12).Value = 0

                        Command1.Parameters(13).Value = DGVXINVOICE1.Cells("OfferItemR").Value.ToString
                        Command1.Parameters(14).Value = DGVXINVOICE1.Cells("ProductItemR").Value.ToString
                        Command1.Parameters(15).Value = ""
                        Command1.Parameters(16).Value = ""

                        Command1.Parameters(17).Value = 0
                        Command1.Parameters(18).Value = 0
                        Command1.Parameters(19).Value = ""
                        Command1.Parameters(20).Value = 0
                        Command1.Parameters(21).Value = 0
                        Command1.Parameters(22).Value = 0
                        Command1.Parameters(23).Value = 0

                        Command1.Parameters(24).Value = DGVXINVOICE1.Cells("BatchNoR").Value.ToString

                        Command1.Parameters(25).Value = 0
                        Command1.Parameters(26).Value = 0
                        Command1.Parameters(27).Value = 0
                        Command1.Parameters(28).Value = ""

                        Command1.Parameters(29).Value = 0

                        Command1.Parameters(30).Value = 0
                        Command1.Parameters(31).Value = ""
                        Command1.Parameters(32).Value = ""
                        Command1.Parameters(33).Value = DGVXINVOICE1.Index + 1
                        Xiny = Command1.ExecuteNonQuery()
                    End If
                End If

            Next

            ' Nothing written above becomes permanent until this point: the delete, the header and
            ' every detail row commit together.
            Tr.Commit()

            ' Xiny here comes from the last detail row saved or, when no detail row ran, from the
            ' header insert. The delete's count never reaches this check, because the header
            ' insert always overwrites it.
            If Xiny > 0 Then
                ' Locking the number field means the next new save generates its number through
                ' MaxRecord8 instead of taking typed text.
                TxtInvoiceNo.ReadOnly = True
                BTNENABLEDTRUE()
                If X = False Then
                    ' A new document logs through SaveAllTransfer with 98 and 0, refreshes the
                    ' number list for form 26 in this branch, and then moves to the last record.
                    SaveAllTransfer("إضافة أمر فك تجميع اصناف",
                                    98, 0, TxtInvoiceNo.Text, BranchID)
                    FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID,
                                      "FrmValue", "26", LisNo, TxtInvoiceNo.Text, PermissionString)
                    BTNLASTRECORD()
                    Beep()
                Else
                    ' An edit logs through SaveAllTransferDoc with 98 and 1, passing RecordBefer
                    ' and DateBefer together with the first grid's row count and the current date
                    ' text.
                    SaveAllTransferDoc("تعديل أمر فك تجميع اصناف",
                                       98, 1, TxtInvoiceNo.Text,
                                       BranchID, 0, 0, RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)

                    ' LisNo is pointed at the saved number before ListNoShow reloads the display
                    ' and the record count.
                    LisNo.Text = TxtInvoiceNo.Text
                    ListNoShow()
                End If
                BtnNew.Focus()
                ' Clearing Undo after a successful save leaves nothing pending for the form's undo
                ' handling.
                Undo = ""

            End If
            '-----------------------------------

        Catch ex As Exception
            ' The rollback covers the delete and every insert made so far, unless the commit is
            ' already done.
            If Tr.Connection IsNot Nothing Then
                Tr.Rollback()
            End If
            ' The error is shown to the user, and execution then falls through to dispose the
            ' command and close the connection.
            MsgBox(ex.Message)
        End Try

        ' Reached after a completed save or a caught error. Closing returns the connection to the
        ' ADO.NET pool; the Exit Sub taken when a new header insert affects no rows does not reach
        ' this line.
        Command1.Dispose()
        Connection1.Close()

    End Sub

#End Region

    ''' <summary>
    ''' Runs LoadDispayInvoices and then RecordCount, in that order. SaveRecord calls it after an
    ''' edit, once LisNo holds the saved number.
    ''' </summary>
    Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()
    End Sub

#End Region

End Class
