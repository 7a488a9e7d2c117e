' Supports a cashier sales screen: offer pricing on the invoice grid, scale-barcode parsing, stock
' checks, expanding combo items into component rows, and printing the cash receipt. GetItemWeight
' cuts a barcode into item code and a price or weight segment, fills the entry fields and may call
' BtnAddItems. loadDispalyItemJoin adds component rows to TbD, which is bound to DGVINVOICE.
' GetOfferPrice walks the grid and passes each offer number (SNo) to IsValisIndexPriceZero or
' IsValisIndexPriceStand. These methods share the grid columns St (0 means not yet grouped),
' SGroNo (group tag), QuantityS (threshold) and PriceS (bundle price). BTNPRINTED loads the saved
' invoice and company data into a report dataset and prints it.
Imports Classes
Imports System.Data.SqlClient
Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Applies a timed offer to the item being entered. It does nothing when OfferItems is "0" or
    ''' CustOffer is "1" or "2". Otherwise it looks for an invoice line of form 21 with PayType 0
    ''' for this branch, financial year, item and unit, whose start and end moments enclose the
    ''' current time. The first row found sets TxtPrice. TxtDiscountItems becomes that row's
    ''' per-unit DiscountDetails times TxtQty, rounded to 4 places; for example, 1.5 × 3 gives 4.5.
    ''' </summary>
    Public Sub GetOfferDiscount(ByVal ItemsID As String, ByVal UnitID As String, ByVal BatchNo As String)
        Try
            If OfferItems = "0" Then
                Return
            End If

            If CustOffer = "1" Or CustOffer = "2" Then
                Return
            End If

            Dim StrNameOffer As String = ""
            Dim Ind As Int16 = 0
            Dim dt As New DataTable
            ' The current moment goes into the SQL as text in yyyy/MM/dd HH:mm form. It is tested
            ' with BETWEEN against start and end values built by joining each date column to its
            ' time column with a space.
            Ad = New SqlDataAdapter("Select Price,DiscountDetails from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=0", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemsID, ""))
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", If(UnitID, ""))
            cmd = New SqlCommandBuilder(Ad)
            dt.Clear()
            Ad.Fill(dt)
            ' The query has no ORDER BY, so when several offers match, which row comes first is up
            ' to the server.
            If dt.Rows.Count > 0 Then
                TxtPrice.Text = Val(dt.Rows(0).Item("Price").ToString)
                TxtDiscountItems.Text = Math.Round(Val(dt.Rows(0).Item("DiscountDetails").ToString) * Val(TxtQty.Text), 4)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Revalidates offer discounts across the whole grid. With T = "D" it first releases grouped
    ''' rows whose own Quantity has fallen below QuantityS. It then runs the grouping routine for
    ''' every offer row that is still ungrouped. Both routines scan the whole grid for the SNo and
    ''' skip rows whose St is not 0. So when a later row of the same offer is reached, rows grouped
    ''' earlier in the pass are left alone.
    ''' </summary>
    Public Sub GetOfferPrice(ByVal T As String)
        If CustOffer = "1" Or CustOffer = "2" Then
            Return
        End If


        If T = "D" Then
            For Each dr As DataGridViewRow In DGVINVOICE.Rows
                If (dr.Cells("St").Value = "1") Then
                    ' A released row has St and SGroNo cleared. Only rows that belong to an offer
                    ' (SNo not 0) also lose their discount and get tax and net recomputed.
                    If Val(dr.Cells("Quantity").Value) < Val(dr.Cells("QuantityS").Value) Then
                        dr.Cells("St").Value = 0
                        dr.Cells("SGroNo").Value = ""
                        If Val(dr.Cells("SNo").Value) <> 0 Then
                            dr.Cells("DiscountDetails").Value = 0
                            ' Tax is (Total − Discount) × TaxPerItem% × ProTax × BranchProTax. For
                            ' example, 100 at 15% with both factors equal to 1 gives 15; either
                            ' factor set to 0 gives no tax.
                            dr.Cells("TaxDetails").Value = Math.Round((Val(dr.Cells("TotalDetails").Value) - Val(dr.Cells("DiscountDetails").Value)) * Val(dr.Cells("TaxPerItem").Value) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                            dr.Cells("NetDetails").Value = Math.Round(Val(dr.Cells("TotalDetails").Value) - Val(dr.Cells("DiscountDetails").Value) + Val(dr.Cells("TaxDetails").Value), 4)
                        End If
                    End If
                End If
            Next

        End If

        ' Second pass. Each offer row with St 0 sends its SNo to a grouping routine: PriceS 0
        ' selects the cheapest-item-free routine, and any other PriceS selects the fixed bundle
        ' price routine.
        For Each dr As DataGridViewRow In DGVINVOICE.Rows
            If Not Val(dr.Cells("SNo").Value) = 0 Then
                If Val(dr.Cells("St").Value) = 0 Then
                    If Val(dr.Cells("PriceS").Value) = 0 Then
                        IsValisIndexPriceZero(dr.Cells("SNo").Value)
                    Else
                        IsValisIndexPriceStand(dr.Cells("SNo").Value)

                    End If
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Puts the current cell on column 0 of the last grid row so that row is scrolled into view; an
    ''' empty grid is left as it is.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Int32)
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim xz As Int32 = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(0, xz)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Renumbers column S from 1 over every real row each time rows are added, skipping the
    ''' placeholder new row, so the numbers stay contiguous.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded

        Try
            Dim i As Integer
            i = 1
            For Each DR As DataGridViewRow In DGVINVOICE.Rows
                If Not DR.IsNewRow Then
                    DR.Cells("S").Value = i
                    i = i + 1
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Opens the sales invoice report form in the same MDI container. MdiParent is read before this
    ''' form closes, so the new form attaches to the same parent.
    ''' </summary>
    Public Sub BTNFINDRECORD()

        Dim FRMREP As New FrmReportOfSalesInvoices
        FRMREP.GetTypeAddjR(1)
        FRMREP.MdiParent = Me.MdiParent
        Me.Close()
        FRMREP.Show()
    End Sub

    ''' <summary>
    ''' Prints the receipt for the invoice in TxtID. It reads the customer's balance, builds the
    ''' footer text, fills DSReport with invoice rows and company data, turns QR payloads into
    ''' images, then loads the report, sets its parameters and prints it. Any exception is shown in
    ''' a message box.
    ''' </summary>
    Public Function BTNPRINTED()
        Try


            ' Balance = StartDebit − StartCredit + BalanceDebit − BalanceCredit for the selected
            ' customer's account in this branch. Single quotes in the customer value are doubled
            ' so it stays inside the SQL literal.
            Dim OldBalanc As Decimal = Val(Clsmain.MaxAccount("SELECT (Select ISNULL(StartDebit-StartCredit+BalanceDebit-BalanceCredit,0) from AccountBalance where AccID=View_CustomersProviders.AccID and BranchID=View_CustomersProviders.BranchID) as CurrentBalance" & " FROM View_CustomersProviders WHERE  BranchID=" & BranchID & " And ProviderCustomerID='" & Convert.ToString(CmbNameCustomers.SelectedValue).Replace("'", "''") & "' And FrmValueCust=0"))
            Dim TxtOldBa = ""
            ' The balance line is added only when PrintBala is "False" and the balance is not
            ' zero; a balance of 250 prints as 250.00 followed by CurrCode.
            If PrintBala = "False" Then
                If Val(OldBalanc) <> 0 Then
                    TxtOldBa = Clsmain.GetMsg("CustomerBalance") & " ( " & OldBalanc.ToString("0.00") & " " & CurrCode & " )" & vbNewLine
                End If
            End If

            Dim DS As New Reports.DSReport
            Dim strSQL As String = ""
            Using con As New SqlConnection(SqlConstring)
                ' Keeps rows whose ProductItem is '0' or whose Price is not zero. Rows with a
                ' product item and a zero price are left off the printout.
                strSQL = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=" & BranchID & " and (ProductItem='0' Or Price<>0) "
                Dim ad1 As New SqlDataAdapter(strSQL, con)
                ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                ad1.Fill(DS, "ViewAllInvoice_InvoiceDetails")
                If DS.Tables("ViewAllInvoice_InvoiceDetails").Rows.Count > 0 Then
                    For Each row As DataRow In DS.Tables("ViewAllInvoice_InvoiceDetails").Rows
                        Dim strQrCode As String = ""
                        ' Reading InvQrCode is wrapped so a row without that column or value just
                        ' leaves the string empty and skips the image.
                        Try
                            strQrCode = row("InvQrCode").ToString
                        Catch ex As Exception
                        End Try
                        If Not String.IsNullOrWhiteSpace(strQrCode) Then
                            ' The QR payload becomes a bitmap, then a byte array for the QrCode
                            ' column. The bitmap is disposed once its bytes are copied.
                            Dim bmp As System.Drawing.Bitmap = ClsTlv.Base64TLV_ToQrImage(strQrCode)
                            Dim mybyte As Byte() = ClsTlv.ImageToBytes(bmp)
                            bmp.Dispose()
                            row("QrCode") = mybyte
                        End If
                    Next

                End If
                ' Company data is merged with this branch's data. The branch phone and fax are
                ' appended to the company's, the branch image replaces the company image when it
                ' is not NULL, and the branch VAT number replaces the company's unless it is an
                ' empty string.
                strSQL = "SELECT CompanyCode,CountryID,CityID,Phone +' - '+ (Select BWPhone from BranchsAndWarehouse where BWCode=" & BranchID & ") as Phone,Fax +' - ' +(Select BWFax from BranchsAndWarehouse where BWCode=" & BranchID & ") as Fax,Emails,PBox,Case when (Select BWImage from BranchsAndWarehouse where BWCode=" & BranchID & ") IS NOT Null then (Select BWImage from BranchsAndWarehouse where BWCode=" & BranchID & ") else CIImage End  as CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng as CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,Case When (Select BWVatNo from BranchsAndWarehouse where BWCode=" & BranchID & ")='' then CIVATNo else (Select BWVatNo from BranchsAndWarehouse where BWCode=" & BranchID & ") End as CIVATNo FROM ViewCompanyData"
                Dim ad As New SqlDataAdapter(strSQL, con)
                ad.Fill(DS, "ViewCompanyData")
            End Using
            Dim STRREPORTNAME As String = ""
            Dim TxtCu As String = ""
            Dim TxtCu2 As String = ""

            ' Both supported languages load the same report file from the application folder.
            If currentLanguage = "ar-Sa" Then
                STRREPORTNAME = Application.StartupPath & "\SalesInvoicesCash.rpt"

            ElseIf currentLanguage = "en-Us" Then

                STRREPORTNAME = Application.StartupPath & "\SalesInvoicesCash.rpt"
            End If


            TxtCu = NameComPrint

            ' The points line is shown only when a cash discount is present and a card number was
            ' entered.
            If Not Val(TxtDiscountCash.Text) = 0 And TxtCardNo.Text <> "" Then
                TxtCu2 = "I've got a number لقد حصلت على عـدد  " & GetPointCustomer("Po") & " At least a point نقطـة على الاقل" & vbNewLine & "------------------------------" & vbNewLine
            End If
            ' Footer order: balance line, then points line, then the CashierFooter text stored in
            ' the registry.
            TxtCu2 = TxtOldBa & TxtCu2 & Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")


            Report.Load(STRREPORTNAME)
            Report.SetDataSource(DS)
            ParamFields = Report.DataDefinition.ParameterFields

            SetParameter(ParamFields, "Per", 0)
            SetParameter(ParamFields, "Per1", TxtCu)
            SetParameter(ParamFields, "Per2", TxtCu2)
            Report.PrintOptions.NoPrinter = False
            Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier")
            ' Prints one collated copy; start and end page 0 print every page, on the printer
            ' named by the printcashier registry value.
            Report.PrintToPrinter(1, True, 0, 0)


        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the entered quantity had to be cut to the available stock, or when the
    ''' check failed with an error. Otherwise it returns False. Holders of permission 283 skip the
    ''' check and get False, because the result is set before the jump.
    ''' </summary>
    Public Function GetQuantity() As Boolean
        Try
            GetQuantity = False
            Dim Qty As String = ""
            Dim QtyE As String = ""
            Dim availablQty As String = "0"
            If ClsPer.HasPermission(PermissionString, 283) Then GoTo FinishTest
            'Warehose balance
            Qty = Clsmain.GetQuantity(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) - Val(SumQty(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))

            ' Available = (warehouse balance − quantity of this item already on the invoice) ÷
            ' units per selected unit, rounded to 2 places. For example, (100 − 10) ÷ 12 gives
            ' 7.5. When TxtQtyFill is 0 no division happens and the available quantity stays "0".
            If Val(TxtQtyFill.Text) = "0" Then
            Else
                availablQty = Math.Round(Val(Val(Qty) / Val(TxtQtyFill.Text)), 2)
            End If

            ' When too much is asked, the sound plays, a message shows the available amount, and
            ' TxtQty is reduced to it, or to 0 when the stock figure is negative.
            If Val(TxtQty.Text) > Val(availablQty) Then
                GetQuantity = True
                PlayBackgroundSoundFile()
                MessageBox.Show(Clsmain.GetMsg("NotQtyINWarN") & vbNewLine & Clsmain.GetMsg("AtualQtyN") & availablQty, Clsmain.GetMsg("HeaderRepN"))
                If availablQty >= 0 Then
                    TxtQty.Text = availablQty
                Else
                    TxtQty.Text = 0
                End If
            End If

        Catch ex As Exception
            ' An error counts as insufficient stock, so callers treat it like a failed check.
            GetQuantity = True
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
FinishTest:
    End Function
    ''' <summary>
    ''' Swallows Enter in CmbFund so the key press goes no further.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbFund.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Switches the input language to English whenever the item code box gets focus; any failure is
    ''' ignored.
    ''' </summary>
    Private Sub CmbItemNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Plays POS1.wav from the application folder without waiting. The error paths here use it as
    ''' an alert.
    ''' </summary>
    Public Sub PlayBackgroundSoundFile()
        My.Computer.Audio.Play(Application.StartupPath & "\POS1.wav", AudioPlayMode.Background)
    End Sub
    ''' <summary>
    ''' Reads a scale barcode. TextValue copies each character and inserts "." after each position
    ''' set in POSFlag, PosCode, TotalPriceCategory, Weight or CheckDigit. With POSFlag 2, PosCode 7
    ''' and TotalPriceCategory 12, "2112345012349" becomes "21.12345.01234.9", giving item code
    ''' "12345" and price segment "01234".
    ''' </summary>
    Public Sub GetItemWeight(ByVal BarCode As String)
        Try
            Dim TextValue As String = ""

            WeightValue = 0
            Dim I As Integer = 0
            For I = 1 To BarCode.Length
                TextValue = TextValue & BarCode(I - 1)
                ' The ElseIf chain adds at most one dot per position, so two settings that share a
                ' position make a single cut.
                If I = Val(POSFlag) And Val(POSFlag) > 0 Then

                    TextValue = TextValue & "."

                ElseIf I = Val(PosCode) And Val(PosCode) > 0 Then

                    TextValue = TextValue & "."

                ElseIf I = Val(TotalPriceCategory) And Val(TotalPriceCategory) > 0 Then

                    TextValue = TextValue & "."

                ElseIf I = Val(Weight) And Val(Weight) > 0 Then

                    TextValue = TextValue & "."

                ElseIf I = Val(CheckDigit) And Val(CheckDigit) > 0 Then


                    TextValue = TextValue & "."

                End If

            Next I

            TotalPriceCategoryValue = 0
            Dim arr As String()

            Dim delimiterChar As Char = "."

            arr = TextValue.Split(delimiterChar)

            ' Segments are assigned by order, not by which setting made the cut. When a flag
            ' position is set, arr(0) is the flag and is skipped. The next segment goes to
            ' PosCodeValue, then TotalPriceCategoryValue, WeightValue and CheckDigitValue.
            Dim FlagShift As Integer = If(Val(POSFlag) > 0, 1, 0)
            If arr.Length > FlagShift Then
                PosCodeValue = arr(FlagShift)
            End If

            If arr.Length > 1 + FlagShift Then
                TotalPriceCategoryValue = arr(1 + FlagShift)
            End If

            If arr.Length > 2 + FlagShift Then
                WeightValue = arr(2 + FlagShift)
            End If

            If arr.Length > 3 + FlagShift Then
                CheckDigitValue = arr(3 + FlagShift)
            End If


            ' The segment after the flag is used directly as the item code, and the item name is
            ' then looked up in the current language.
            CmbItemNo.Text = PosCodeValue

            Dim NameItems As String = ""
            If currentLanguage = "ar-Sa" Then

                NameItems = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)

            ElseIf currentLanguage = "en-Us" Then

                NameItems = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
            End If

            ' An unknown code alerts, clears both item fields and leaves before anything is added
            ' to the invoice.
            If NameItems = "" Then
                PlayBackgroundSoundFile()

                MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
                CmbItemNo.Text = ""
                CmbItemName.Text = ""
                CmbItemNo.Focus()
                Exit Sub
            Else

                CmbItemName.Text = NameItems

                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                End If

                ' A fixed POS warehouse (anything but "0") is selected and the combo is locked.
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID

                End If
                ' The barcode-derived quantity and price below are written after FillUnitPrice
                ' returns.
                FillUnitPrice()
                Dim PriceTotalPriceCategoryValue
                Dim TotalPriceCategoryValueItems As String = ""

                ' Price barcode: the segment is read as three digits, a point and the next two, so
                ' "01234" becomes "012.34". A segment shorter than five characters throws and ends
                ' in the Catch, which clears the item fields.
                If Val(TotalPriceCategory) > 0 Then

                    TotalPriceCategoryValueItems = TotalPriceCategoryValue.Substring(0, 3)
                    TotalPriceCategoryValueItems = TotalPriceCategoryValueItems & "." & TotalPriceCategoryValue.Substring(3, TotalPriceCategoryValueItems.Length - 1)
                    TotalPriceCategoryValue = TotalPriceCategoryValueItems
                    WeightValue = "0"


                    ' With WeightTax "True" the unit price includes tax, because the barcode total
                    ' includes it. Otherwise the plain price from price list 0 is used.
                    If WeightTax = "True" Then

                        PriceTotalPriceCategoryValue = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)

                        PriceTotalPriceCategoryValue = Math.Round(Val(PriceTotalPriceCategoryValue) + Val(PriceTotalPriceCategoryValue) * Val(TxtTaxPerItem.Text) * 0.01, 4)

                    Else

                        PriceTotalPriceCategoryValue = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)

                    End If

                    ' Quantity = barcode total ÷ unit price; for example, 12.34 ÷ 6.17 gives 2.
                    ' With no price, or a zero result, the quantity falls back to 1.
                    If PriceTotalPriceCategoryValue > 0 Then
                        WeightValue = TotalPriceCategoryValue / PriceTotalPriceCategoryValue
                    End If

                    If Val(WeightValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(WeightValue), 4)
                    Else
                        TxtQty.Text = "1"
                    End If

                    If WeightTax = "True" Then

                        TxtNetItems.Text = TotalPriceCategoryValue

                        If Val(TxtQty.Text) > 0 Then

                            ' The barcode total is treated as tax-inclusive net. The tax part is
                            ' Net − Net ÷ (1 + rate), and price = (Net + discount − tax) ÷
                            ' quantity. For example, 11.5 at 15% with quantity 2 gives tax 1.5 and
                            ' price 5.
                            Dim TaxAup As String = Math.Round(Val(TxtNetItems.Text) - Val(TxtNetItems.Text) / ((Val(TxtTaxPerItem.Text) * 0.01) + 1), 4)

                            TxtPrice.Text = Math.Round((Val(TxtNetItems.Text) + Val(TxtDiscountItems.Text) - Val(TaxAup)) / Val(TxtQty.Text), 4)

                        Else

                            TxtPrice.Text = 0

                        End If
                    Else

                        TxtPrice.Text = PriceTotalPriceCategoryValue

                    End If
                ElseIf Val(Weight) > 0 Then

                    TotalPriceCategoryValueItems = TotalPriceCategoryValue.Substring(0, 2)
                    TotalPriceCategoryValueItems = TotalPriceCategoryValueItems & "." & TotalPriceCategoryValue.Substring(2, TotalPriceCategoryValueItems.Length + 1)
                    TotalPriceCategoryValue = TotalPriceCategoryValueItems

                    WeightValue = "0"

                    PriceTotalPriceCategoryValue = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)

                    If Val(TotalPriceCategoryValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(TotalPriceCategoryValue), 4)
                    Else
                        TxtQty.Text = "1"
                    End If
                    TxtPrice.Text = PriceTotalPriceCategoryValue

                End If

            End If

            ' With BarCodeAdd "True" the scanned line is added at once and the code box is emptied
            ' for the next scan.
            If BarCodeAdd = "True" Then
                BtnAddItems()
                CmbItemNo.Focus()
                CmbItemNo.Text = ""

            End If
        Catch ex As Exception
            ' Any failure while parsing or filling alerts and resets the item fields for a new
            ' scan.
            PlayBackgroundSoundFile()
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            CmbItemNo.Focus()

        End Try
    End Sub
    ''' <summary>
    ''' Groups ungrouped rows of offer SNo so that one unit of the cheapest qualifying item is free.
    ''' It sets St 1 and a SGroNo tag on each row it groups.
    ''' </summary>
    Public Function IsValisIndexPriceZero(ByVal SNo As String) As String
        Try
            Dim Nom As String = "0"
            Dim NomIndex As String = ""
            Dim PricFrs As String = "0"
            Dim IndexIs As String = "0"
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("St").Value = 0 Then
                    ' Example for a single-line group: price 5, quantity 7, QuantityS 3 gives two
                    ' completed multiples and a discount of 10.
                    If Val(row.Cells("SNo").Value) = SNo Then
                        If Val(row.Cells("Quantity").Value) >= Val(row.Cells("QuantityS").Value) Then
                            ' A line that reaches QuantityS on its own gets one unit's price off
                            ' for each completed multiple of QuantityS.
                            row.Cells("DiscountDetails").Value = Math.Round(Val(row.Cells("Price").Value) * Int(Val(row.Cells("Quantity").Value) / Val(row.Cells("QuantityS").Value)), 4)
                            row.Cells("TaxDetails").Value = Math.Round((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value) * 0.01, 4)
                            row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
                            row.Cells("St").Value = 1
                            row.Cells("SGroNo").Value = "ZF" & row.Index.ToString
                        Else


                            ' Lines below the threshold pile up: Nom sums their quantities and
                            ' NomIndex lists their grid indexes joined by "&". When the sum
                            ' reaches the current row's QuantityS, the pile becomes one group.
                            Nom = Val(row.Cells("Quantity").Value) + Val(Nom)
                            If NomIndex = "" Then
                                NomIndex = row.Cells("ItemID").RowIndex.ToString
                            Else
                                NomIndex = NomIndex & "&" & row.Cells("ItemID").RowIndex.ToString
                            End If


                            ' Example: three single units priced 10, 8 and 12 with QuantityS 3. At
                            ' the third row the pile is complete, the row priced 8 gets a discount
                            ' of 8, and all three are tagged "PZ" plus the first row's index.
                            If Val(Nom) >= Val(row.Cells("QuantityS").Value) Then
                                Dim ArrItems() = NomIndex.Split("&")
                                For i = 0 To ArrItems.Length - 1
                                    If i = 0 Then
                                        ' The minimum search starts from the first collected row's
                                        ' price; ">=" lets a later row with an equal price win.
                                        IndexIs = Val(DGVINVOICE.Rows(ArrItems(0)).Cells("Price").Value)
                                    End If

                                    If Val(IndexIs) >= Val(DGVINVOICE.Rows(ArrItems(i)).Cells("Price").Value) Then
                                        IndexIs = Val(DGVINVOICE.Rows(ArrItems(i)).Cells("Price").Value)
                                        PricFrs = ArrItems(i)
                                    End If

                                    DGVINVOICE.Rows(ArrItems(i)).Cells("St").Value = 1
                                    DGVINVOICE.Rows(ArrItems(i)).Cells("SGroNo").Value = "PZ" & ArrItems(0)
                                Next

                                Dim Qty As String = "0"

                                ' The discounted quantity is 1 when the cheapest row alone is
                                ' under QuantityS, or Quantity ÷ QuantityS without rounding down
                                ' when it is not.
                                If Val(DGVINVOICE.Rows(PricFrs).Cells("Quantity").Value) < Val(DGVINVOICE.Rows(PricFrs).Cells("QuantityS").Value) Then
                                    Qty = 1
                                Else
                                    Qty = Val(DGVINVOICE.Rows(PricFrs).Cells("Quantity").Value) / Val(DGVINVOICE.Rows(PricFrs).Cells("QuantityS").Value)
                                End If
                                DGVINVOICE.Rows(PricFrs).Cells("DiscountDetails").Value = Math.Round(Val(IndexIs * Qty), 4)
                                DGVINVOICE.Rows(PricFrs).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(PricFrs).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(PricFrs).Cells("DiscountDetails").Value)) * Val(DGVINVOICE.Rows(PricFrs).Cells("TaxPerItem").Value) * 0.01, 4)
                                DGVINVOICE.Rows(PricFrs).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(PricFrs).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(PricFrs).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(PricFrs).Cells("TaxDetails").Value), 4)
                                ' The accumulators are reset so later rows form a new pile. Rows
                                ' left over when the scan ends below the threshold keep St 0 and
                                ' no discount.
                                Nom = 0
                                IndexIs = 0
                                PricFrs = 0
                                NomIndex = ""

                            End If

                        End If

                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Groups ungrouped rows of offer SNo so the group costs PriceS per QuantityS units, with
    ''' PriceS treated as tax-inclusive. The discount is spread over the rows and each row's tax is
    ''' recomputed.
    ''' </summary>
    Public Function IsValisIndexPriceStand(ByVal SNo As String) As String
        Try
            Dim Nom As Decimal = 0
            Dim NomIndex As String = ""
            Dim PricSand As Decimal = 0
            Dim PricFrs As String = "0"
            Dim PrsSand As Decimal = 0
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("St").Value = 0 Then
                    If Val(row.Cells("SNo").Value) = SNo Then
                        If Val(row.Cells("Quantity").Value) >= Val(row.Cells("QuantityS").Value) Then
                            ' Single-row case. The target net is PriceS ÷ QuantityS × Quantity;
                            ' the tax inside it is target − target ÷ (1 + rate); the discount is
                            ' Total − target + tax, so Net comes out equal to the target. For
                            ' example, two units at 15 with PriceS 23 and 15% tax give Total 30,
                            ' tax 3, discount 10 and net 23.
                            Dim PriceStand As Decimal = Math.Round((Val(row.Cells("PriceS").Value) / Val(row.Cells("QuantityS").Value)) * Val(row.Cells("Quantity").Value), 4)
                            Dim TaxStand As Decimal = Math.Round(PriceStand - (PriceStand / (Val(row.Cells("TaxPerItem").Value) * 0.01 + 1)), 4)
                            Dim DiscStand As Decimal = Val(row.Cells("TotalDetails").Value) - PriceStand + TaxStand
                            row.Cells("DiscountDetails").Value = Math.Round(DiscStand, 4)
                            row.Cells("TaxDetails").Value = Math.Round(TaxStand, 4)
                            row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - DiscStand + TaxStand, 4)
                            row.Cells("St").Value = 1
                            row.Cells("SGroNo").Value = "SF" & row.Index.ToString
                        Else

                            ' Smaller rows accumulate their quantity (Nom), their pre-tax totals
                            ' (PricSand) and their indexes (NomIndex) until QuantityS is reached.
                            Nom = Nom + Val(row.Cells("Quantity").Value)
                            PricSand = PricSand + Val(row.Cells("TotalDetails").Value)
                            If NomIndex = "" Then
                                NomIndex = row.Cells("ItemID").RowIndex.ToString
                            Else
                                NomIndex = NomIndex & "&" & row.Cells("ItemID").RowIndex.ToString
                            End If
                            If Nom >= Val(row.Cells("QuantityS").Value) Then
                                ' PrsSand is the bundle price without tax. The offer applies only
                                ' when the collected totals are at least that much, so the
                                ' discount is never negative.
                                PrsSand = Math.Round(Val(row.Cells("PriceS").Value) / (Val(row.Cells("TaxPerItem").Value) * 0.01 + 1), 4)

                                If PricSand >= PrsSand Then
                                    Dim ArrItems() = NomIndex.Split("&")
                                    Dim PrsFrs As Decimal = 0
                                    For Each n In ArrItems
                                        If n <> "" Then
                                            ' PrsFrs is the sum of the collected rows' totals;
                                            ' each row's share of the discount is its own total ÷
                                            ' PrsFrs.
                                            PrsFrs += Val(DGVINVOICE.Rows(n).Cells("TotalDetails").Value)
                                        End If
                                    Next
                                    Dim prcdisc As Decimal = 0.00
                                    For i = 0 To ArrItems.Length - 1
                                        PricFrs = ArrItems(i)
                                        If PricFrs <> "" Then
                                            Dim Totaltotal As Decimal = Val(DGVINVOICE.Rows(PricFrs).Cells("TotalDetails").Value)
                                            Dim ppppp = (Totaltotal / PrsFrs)
                                            ' Example: totals 10 and 20, PriceS 23, 15% tax.
                                            ' PrsSand is 20 and the discount of 10 splits into
                                            ' 3.3333 and 6.6667. The taxes are 1 and 2, and the
                                            ' nets are 7.6667 and 15.3333, which add up to 23.
                                            Dim sasd As Decimal = Math.Round(((PricSand - PrsSand) * ppppp), 4)
                                            ' At the final array entry the share is the discount
                                            ' still left instead of a rounded proportion, so the
                                            ' rounded shares add up to PricSand − PrsSand.
                                            If i = ArrItems.Length - 1 Then
                                                sasd = (PricSand - PrsSand) - prcdisc
                                            End If
                                            prcdisc += sasd
                                            Dim disc As Decimal
                                            disc = Math.Round((Totaltotal - sasd) * (Val(DGVINVOICE.Rows(PricFrs).Cells("TaxPerItem").Value) * 0.01), 4)
                                            DGVINVOICE.Rows(PricFrs).Cells("DiscountDetails").Value = sasd
                                            DGVINVOICE.Rows(PricFrs).Cells("TaxDetails").Value = disc
                                            DGVINVOICE.Rows(PricFrs).Cells("NetDetails").Value = Totaltotal - sasd + disc
                                            DGVINVOICE.Rows(PricFrs).Cells("St").Value = 1
                                            DGVINVOICE.Rows(PricFrs).Cells("SGroNo").Value = "PS" & ArrItems(0)
                                        End If
                                    Next
                                    Nom = 0
                                    PricSand = 0
                                    NomIndex = ""
                                Else
                                    ' When the pile is still too cheap, the current row is taken
                                    ' out of it again: its index text is trimmed off the end and
                                    ' its quantity and total are subtracted. The trim leaves a
                                    ' trailing "&", and the empty entries this makes are skipped
                                    ' by the n <> "" and PricFrs <> "" checks.
                                    NomIndex = NomIndex.Substring(0, NomIndex.Length - row.Cells("ItemID").RowIndex.ToString.Length)
                                    Nom = Nom - Val(row.Cells("Quantity").Value)
                                    PricSand = PricSand - Val(row.Cells("TotalDetails").Value)
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Expands combo item ItemID/UnitID into its component rows from View_ItemsJoin, leaving out
    ''' combos whose item type is 5. With NewR "0" each component is appended to TbD. Otherwise the
    ''' matching existing row, found by IsValisJoin, gets its quantity, total, tax and net
    ''' rewritten.
    ''' </summary>
    Public Sub loadDispalyItemJoin(ItemID As String, UnitID As String, Qty As String, WarID As String, NewR As String, BatchNo As String)
        Try

            Dim ItemNameVar As String = ""

            If currentLanguage = "ar-Sa" Then
                ItemNameVar = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                ItemNameVar = "ItemNameEng"
            End If

            ' This screen sells at the first price (index 0), as its other price lookups do.
            Dim PriceVar As String = Clsmain.GetPrice(0)


            ' The price column chosen by PriceSalesman is read alongside the selling price and
            ' kept in OtherPrice.
            Dim PriceOther As String = Clsmain.GetPrice(PriceSalesman)
            Dim NotesV As String = ""
            Using sqlconnection As New SqlConnection(SqlConstring)

                sqlconnection.Open()
                ' WarID and Qty are written with the invariant culture so the SQL text always uses
                ' "." as the decimal point. Each component quantity is its per-combo quantity
                ' times Qty.
                Using SQLCommand As New SqlCommand("SELECT ItemID  As ItemIDJ,UnitID as UnitIDJ," & ItemNameVar & " as ItemName," & Val(WarID).ToString(Globalization.CultureInfo.InvariantCulture) & " as WareHouseIDJ,(Quantity*" & Val(Qty).ToString(Globalization.CultureInfo.InvariantCulture) & ") as QuantityJ,Quantity,Qty as QuantityFullJ,JoinItem As JoinItemID,JoinUnitID," & PriceVar & " as PriceJ,UnitPriceAverage as CostPriceJ,HidePriceJoin,HidePriceMain,AmountVan,BatchNo,TaxCode," & PriceOther & " As PriceSalesman  FROM View_ItemsJoin  where BranchID= @BranchID And JoinItem=@JoinItem And JoinUnitID=@JoinUnitID And JoinItem in (Select ItemID from items where TypeItems<>5) ", sqlconnection)
                    SQLCommand.Parameters.AddWithValue("@BranchID", BranchID)
                    SQLCommand.Parameters.AddWithValue("@JoinItem", ItemID)
                    SQLCommand.Parameters.AddWithValue("@JoinUnitID", UnitID)
                    Using reader As SqlDataReader = SQLCommand.ExecuteReader()

                        Do While reader.Read

                            If NewR = "0" Then
                                Dim R As DataRow

                                R = TbD.NewRow
                                R("ItemID") = reader("ItemIDJ").ToString
                                If reader("BatchNo").ToString = "" Then
                                    R("CmbItemNameD") = reader("ItemName").ToString
                                Else
                                    R("CmbItemNameD") = reader("ItemName").ToString & " # " & reader("BatchNo").ToString

                                End If

                                R("UnitID") = reader("UnitIDJ").ToString
                                R("WarehouseID") = reader("WareHouseIDJ").ToString
                                R("Quantity") = reader("QuantityJ").ToString
                                R("QuantityBouns") = 0
                                ' With HidePriceJoin set, the component is added at price 0, so
                                ' its total, tax and net are all 0.
                                If CBool(reader("HidePriceJoin").ToString) = False Then
                                    R("Price") = Math.Round(Val(reader("PriceJ").ToString), 4)
                                Else
                                    R("Price") = 0
                                End If

                                ' Example: quantity 2 × price 3.5 gives Total 7; at AmountVan 15
                                ' with ProTax and BranchProTax equal to 1 the tax is 1.05 and the
                                ' net is 8.05.
                                R("TotalDetails") = Math.Round(Val(R("Quantity")) * Val(R("Price")), 4)
                                R("DiscountDetails") = 0
                                R("TaxDetails") = Math.Round(Val(R("TotalDetails") * Val(reader("AmountVan").ToString) * 0.01), 4) * Val(ProTax) * Val((BranchProTax))

                                R("TaxPerItem") = Math.Round(Val(reader("AmountVan").ToString), 2) * Val(ProTax) * Val((BranchProTax))
                                R("NetDetails") = Math.Round(Val(R("TotalDetails")) + Val(R("TaxDetails")), 4)
                                R("QuantityFull") = Val(reader("QuantityFullJ").ToString)
                                R("CostPrice") = Math.Round(Val(reader("CostPriceJ").ToString), 4)
                                R("OtherPrice") = Math.Round(Val(reader("PriceSalesman").ToString), 4)
                                R("OfferItem") = 0
                                ' ProductItem holds the combo's item ID and UnitSpID holds the
                                ' combo's unit, linking the component to its parent line.
                                R("ProductItem") = reader("JoinItemID").ToString
                                R("SerialNo") = ""
                                R("NotesItem") = ""

                                R("EmployeeID") = EmpID
                                R("BatchNo") = reader("BatchNo").ToString
                                R("ItemSpID") = BatchNo
                                R("UnitSpID") = reader("JoinUnitID").ToString
                                ' SNo 0 keeps component rows out of GetOfferPrice's grouping.
                                ' QuantityS holds the per-combo quantity instead of an offer
                                ' threshold.
                                R("SNo") = 0
                                R("QuantityS") = Val(reader("Quantity").ToString)
                                R("PriceS") = 0
                                R("St") = "0"
                                R("TaxCode") = reader("TaxCode").ToString
                                R("AmountVan") = Math.Round(Val(reader("AmountVan").ToString), 2)
                                R("ItemTaxCode") = reader("TaxCode").ToString
                                TbD.Rows.Add(R)
                                ' Rebinding TbD after each added row refreshes the grid, and the
                                ' RowsAdded handler renumbers column S.
                                DGVINVOICE.DataSource = TbD
                            Else
                                Dim ICount As Integer = 0
                                ICount = IsValisJoin(reader("ItemIDJ").ToString, reader("UnitIDJ").ToString, reader("WareHouseIDJ").ToString, reader("BatchNo").ToString, BatchNo, ItemID, UnitID)

                                ' The existing row's quantity is replaced by the new combo
                                ' quantity, not added to. Its discount is kept while total, tax
                                ' and net are recomputed from it.
                                DGVINVOICE.Rows(ICount).Cells("Quantity").Value = Val(reader("QuantityJ").ToString)
                                DGVINVOICE.Rows(ICount).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ICount).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ICount).Cells("Price").Value), 4)
                                DGVINVOICE.Rows(ICount).Cells("TaxDetails").Value = Math.Round(((Val(DGVINVOICE.Rows(ICount).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ICount).Cells("DiscountDetails").Value)) * Val(reader("AmountVan").ToString) * 0.01), 4) * Val(ProTax) * Val((BranchProTax))
                                DGVINVOICE.Rows(ICount).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ICount).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ICount).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ICount).Cells("TaxDetails").Value), 4)
                            End If


                        Loop

                    End Using
                End Using
            End Using
        Catch ex As Exception

        End Try

    End Sub
End Class
