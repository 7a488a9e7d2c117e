' Handles the cashier invoice form's offer pricing, stock checks, grid numbering, scale-barcode
' decoding and receipt printing. A scanned scale barcode goes to GetItemWeight, which splits it
' into item and price or weight parts, fills the item entry controls and, when BarCodeAdd is on,
' adds the line at once. GetOfferDiscount and GetQuantity work on the same entry controls
' (TxtPrice, TxtQty, TxtDiscountItems) before a line is added. GetOfferPrice and the RowsAdded
' handler work on rows already in DGVINVOICE. BTNPRINTED reads the invoice back from the database
' by TxtID, so the receipt shows only lines already saved under that code.
Imports System.Data
Imports System.Data.SqlClient
Imports BasicData
Imports MainClass
Imports System
Imports System.Linq
Imports System.Drawing.Printing
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Reports
Imports System.Security.Cryptography
Imports System.Web
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices

Partial Public Class FrmSalesInvoicesCashier
    Inherits Form

    'Get Offer Discount By Price
    Public Sub GetOfferDiscount(ItemsID As String, UnitID As String, BatchNo As String)
        Try
            ' Offers are skipped entirely when OfferItems is "0" or the customer's CustOffer is 1
            ' or 2, leaving price and discount as they were.
            If OfferItems = "0" Then Exit Sub
            If CustOffer = "1" Or CustOffer = "2" Then Exit Sub
            Dim ItemBatchNo As String = ""
            Dim PayType As Int16 = 0
            Dim DT As New DataTable
            ' Matches an offer record (FrmValue 21, PayType 0) for this item and unit whose start
            ' and end date-time window contains the current minute. Only the first matching row is
            ' applied.
            Ad = New SqlClient.SqlDataAdapter("Select Price,DiscountDetails from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID" &
                                              " and UnitID=@UnitID and '" & Format(Now(), "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=0", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemsID, ""))
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", If(UnitID, ""))
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            DT.Clear()
            Ad.Fill(DT)
            If DT.Rows.Count > 0 Then
                TxtPrice.Text = Val(DT.Rows(0)("Price").ToString)
                ' The stored discount is per unit and is scaled by the current quantity:
                ' DiscountDetails 1.5 with TxtQty 3 gives TxtDiscountItems 4.5. Any error is
                ' swallowed and leaves the entry controls unchanged.
                TxtDiscountItems.Text = Math.Round(Val(DT.Rows(0)("DiscountDetails").ToString) * Val(TxtQty.Text), 4)
            Else
            End If
        Catch ex As Exception
        End Try
    End Sub
    'Get Offer Discount By Price
    Public Sub GetOfferPrice(T As String)
        ' CustOffer 1 or 2 leaves the grid untouched, the same rule GetOfferDiscount uses.
        If CustOffer = "1" Or CustOffer = "2" Then Exit Sub
        ' With T = "D", grouped offer rows (St 1) whose Quantity has fallen below the QuantityS
        ' threshold lose their offer. St and the group number are cleared. For numbered rows the
        ' discount is also removed and tax and net are recomputed.
        If T = "D" Then
            For Each dr As DataGridViewRow In DGVINVOICE.Rows
                If dr.Cells("St").Value = "1" Then
                    If Val(dr.Cells("Quantity").Value) < Val(dr.Cells("QuantityS").Value) Then
                        dr.Cells("St").Value = 0 : dr.Cells("SGroNo").Value = ""
                        If Val(dr.Cells("SNo").Value) <> 0 Then
                            ' Tax is recomputed on the undiscounted total and then multiplied by
                            ' ProTax and BranchProTax, so either being 0 gives no tax. For
                            ' example, TotalDetails 100, TaxPerItem 15 and both factors 1 give
                            ' TaxDetails 15 and NetDetails 115.
                            dr.Cells("DiscountDetails").Value = 0 : dr.Cells("TaxDetails").Value = Math.Round(((Val(dr.Cells("TotalDetails").Value) - Val(dr.Cells("DiscountDetails").Value)) * Val(dr.Cells("TaxPerItem").Value) * 0.01), 4) * Val(ProTax) * Val(BranchProTax)
                            dr.Cells("NetDetails").Value = Math.Round(Val(dr.Cells("TotalDetails").Value) - Val(dr.Cells("DiscountDetails").Value) + Val(dr.Cells("TaxDetails").Value), 4)
                        End If
                    End If
                End If
            Next
        End If
        ' This second pass runs for any T. Every numbered row outside an offer group goes to
        ' IsValisIndexPriceZero when PriceS is 0, and otherwise to IsValisIndexPriceStand, so rows
        ' released above are handled again.
        For Each dr As DataGridViewRow In DGVINVOICE.Rows
            If Val(dr.Cells("SNo").Value) = 0 Then Continue For
            If Val(dr.Cells("St").Value) = 0 Then
                If Val(dr.Cells("PriceS").Value) = 0 Then
                    IsValisIndexPriceZero(dr.Cells("SNo").Value)
                Else
                    IsValisIndexPriceStand(dr.Cells("SNo").Value)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Puts the current cell on the first column of the last row, whatever the argument is. Any
    ''' error leaves the selection as it was.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            With DGVINVOICE
                If .Rows.Count > 0 Then
                    Dim rOW As Integer = DGVINVOICE.Rows.Count - 1
                    DGVINVOICE.CurrentCell = DGVINVOICE(0, rOW)
                End If
            End With
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Renumbers every data row on each addition, so the numbers run 1..n. The prefix marks tax
    ''' status: TaxPerItem 0 gets "!" and anything else gets "/". For example, rows taxed 0, 15, 0
    ''' become !1, /2, !3.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim Num As Integer = 1
            For Each dr1 As DataGridViewRow In DGVINVOICE.Rows
                ' The new-row placeholder is skipped and does not use up a number.
                If dr1.IsNewRow Then
                Else
                    If Val(dr1.Cells("TaxPerItem").Value) = 0 Then
                        dr1.Cells("S").Value = ("!" & Num)
                    Else
                        dr1.Cells("S").Value = ("/" & Num)
                    End If
                    Num += 1
                End If
            Next
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Prints the cashier receipt for the invoice in TxtID through SalesInvoicesCash.rpt to the
    ''' printcashier printer, with an optional second copy. Any error is shown in a message box
    ''' instead of propagating.
    ''' </summary>
    Function BTNPRINTED()
        Try
            ' The customer balance is opening debit minus opening credit plus running debit minus
            ' running credit, for the selected customer in this branch.
            Dim PointCustomer As Decimal = Val(Clsmain.MaxAccount("SELECT (Select ISNULL(StartDebit-StartCredit+BalanceDebit-BalanceCredit,0) from AccountBalance where AccID=View_CustomersProviders.AccID and BranchID=View_CustomersProviders.BranchID) as CurrentBalance FROM View_CustomersProviders WHERE  BranchID=" & BranchID & " And ProviderCustomerID='" & CmbNameCustomers.SelectedValue & "' And FrmValueCust=0"))
            Dim Pointc As String = ""
            ' The balance line appears only when PrintBala is "False" and the balance is non-zero.
            ' It is formatted to two decimals and followed by the currency code.
            If PrintBala = "False" Then If Not (Val(PointCustomer) = 0) Then Pointc = GetMsg("CustomerBalance") & " ( " & PointCustomer.ToString("0.00") & " " & CurrCode & " )" & vbCrLf
            Dim DSReport As DSReport = New DSReport
            Dim Serial As String = ""
            Dim SqlText1 As String = "", FrmCr As String = "", CmpNamePrint As String = "", HeaderRep As String = ""
            Using ConnAr = New SqlClient.SqlConnection(SqlConstring)
                ' Rows with ProductItem '0' are always kept; other rows are kept only when Price
                ' is non-zero, so zero-priced lines are left off the receipt.
                Serial = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=" & BranchID & " and (ProductItem='0' Or Price<>0)"
                Dim sdapCompanyI As SqlDataAdapter = New SqlDataAdapter(Serial, ConnAr)
                sdapCompanyI.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                sdapCompanyI.Fill(DSReport, "ViewAllInvoice_InvoiceDetails")
                If DSReport.Tables("ViewAllInvoice_InvoiceDetails").Rows.Count > 0 Then
                    ' Each row with a QR payload gets it drawn as an image and stored as bytes in
                    ' QrCode for the report. Reading InvQrCode is guarded, so a failed read just
                    ' skips that row.
                    For Each dr1 As DataRow In DSReport.Tables("ViewAllInvoice_InvoiceDetails").Rows ' For add Img efator To datatable
                        Dim InvQrCode As String = ""
                        Try
                            InvQrCode = dr1("InvQrCode").ToString()
                        Catch ex As Exception

                        End Try
                        If Not String.IsNullOrWhiteSpace(InvQrCode) Then
                            Dim QRCode As Bitmap = ClsTlv.Base64TLV_ToQrImage(InvQrCode)
                            Dim ImgQrCode As Byte() = ClsTlv.ImageToBytes(QRCode)
                            ' The bitmap is disposed once its bytes are stored in the row.
                            QRCode.Dispose()
                            dr1("QrCode") = ImgQrCode
                        End If
                    Next
                End If
                ' Loads the company header with branch overrides. Phone and fax are joined with
                ' the branch's own, the branch image replaces the company image when not null, and
                ' the branch VAT number is used unless it is an empty string.
                Serial = "SELECT CompanyCode,CountryID,CityID,Phone +' - '+ (Select BWPhone from BranchsAndWarehouse where BWCode=" & BranchID & ") as Phone,Fax +' - ' +(Select BWFax from BranchsAndWarehouse where BWCode=" & BranchID & ") as Fax,Emails,PBox,Case when (Select BWImage from BranchsAndWarehouse where BWCode=" & BranchID & ") IS NOT Null then (Select BWImage from BranchsAndWarehouse where BWCode=" & BranchID & ") else CIImage End  as CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng as CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,Case When (Select BWVatNo from BranchsAndWarehouse where BWCode=" & BranchID & ")='' then CIVATNo else (Select BWVatNo from BranchsAndWarehouse where BWCode=" & BranchID & ") End as CIVATNo FROM ViewCompanyData"
                Dim sdapCompanyI1 As SqlDataAdapter = New SqlDataAdapter(Serial, ConnAr)
                sdapCompanyI1.Fill(DSReport, "ViewCompanyData")
            End Using
            ' Both languages load the same report file; for any other language the path stays
            ' empty.
            If currentLanguage = "ar-Sa" Then
                SqlText1 = Application.StartupPath & "\SalesInvoicesCash.rpt"
            ElseIf currentLanguage = "en-Us" Then
                SqlText1 = Application.StartupPath & "\SalesInvoicesCash.rpt"
            End If
            CmpNamePrint = NameComPrint
            ' The loyalty points line is added only when a cash discount was given and a card
            ' number was entered.
            If Not (Val(TxtDiscountCash.Text) = 0) And Not (TxtCardNo.Text = "") Then
                HeaderRep = "I've got a number لقد حصلت على عـدد  " & GetPointCustomer("Po") & " At least a point نقطـة على الاقل" & vbCrLf & "------------------------------" & vbCrLf
            End If
            ' The footer reads in this order: balance line, points line, then the CashierFooter
            ' registry text. It is passed to the report as Per2.
            HeaderRep = Pointc & HeaderRep & GetRegValue(GetApplicationName, "CashierFooter")
            ' Report and paramFields are form-level, so each print reloads the one shared report
            ' object.
            Report.Load(SqlText1)
            Report.SetDataSource(DSReport)
            paramFields = Report.DataDefinition.ParameterFields
            SetParameter(paramFields, "Per", 0)
            SetParameter(paramFields, "Per1", CmpNamePrint)
            SetParameter(paramFields, "Per2", HeaderRep)
            Report.PrintOptions.NoPrinter = False
            Report.PrintOptions.PrinterName = GetRegValue(GetApplicationName, "printcashier")
            Report.PrintToPrinter(1, True, 0, 0)
            ' The second copy goes to printcashier1 only when it is set, is not the "no printer"
            ' choice, and the interface language is Arabic.
            If Not (GetRegValue(GetApplicationName, "printcashier1") = "") Then
                If Not (GetRegValue(GetApplicationName, "printcashier1") = "No Printer- بدون طابعه") Then
                    If currentLanguage = "ar-Sa" Then
                        Report.PrintOptions.NoPrinter = False
                        Report.PrintOptions.PrinterName = GetRegValue(GetApplicationName, "printcashier1")
                        Report.PrintToPrinter(1, True, 0, 0)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the requested quantity must be refused for lack of stock. Returns False
    ''' when it fits or the user holds permission 283. Available stock is the warehouse quantity for
    ''' this item, warehouse and batch, minus SumQty for the same keys. It is divided by TxtQtyFill
    ''' and rounded to two places.
    ''' </summary>
    Public Function GetQuantity() As Boolean
        Try
            GetQuantity = False
            Dim Qty1 As String = ""
            Dim Qty2 As String = ""
            Dim ValueQty1 As String = "0"
            If HasPermission(PermissionString, 283) = True Then Exit Function
            Qty1 = Clsmain.GetQuantity(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) - (Val(SumQty(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)))
            ' With a zero factor ValueQty1 stays 0, so any positive quantity is refused.
            If Val(TxtQtyFill.Text) = "0" Then
            Else
                ' For example, stock 50, SumQty 10 and TxtQtyFill 12 give 40 / 12 = 3.33. Asking
                ' for 4 is then refused and TxtQty is reset to 3.33.
                ValueQty1 = Math.Round(Val(Val(Qty1) / Val(TxtQtyFill.Text)), 2)
            End If
            If Val(TxtQty.Text) > Val(ValueQty1) Then
                GetQuantity = True
                PlayBackgroundSoundFile()
                MessageBox.Show(GetMsg("NotQtyINWarN") & vbCrLf & GetMsg("AtualQtyN") & ValueQty1, GetMsg("HeaderRepN"))
                ' Negative availability is clamped, so the quantity box never drops below 0.
                If ValueQty1 >= 0 Then
                    TxtQty.Text = ValueQty1
                Else
                    TxtQty.Text = 0
                End If
            End If
        Catch ex As Exception
            ' An error counts as a refusal, so a failed stock lookup blocks the line.
            GetQuantity = True
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Function
    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops Enter from being processed any further by the text box.
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Lets through only digits, Enter (13), backspace (8) and the null character; every other
        ' key is discarded.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' Switches the input language to English whenever the item code box gains focus; a
            ' failed switch is ignored.
            SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub PlayBackgroundSoundFile()
        ' Plays in the background from the startup folder, so the warning sound does not hold up
        ' the message box that follows it in GetQuantity and GetItemWeight.
        My.Computer.Audio.Play(Application.StartupPath & "\POS1.wav", AudioPlayMode.Background)
    End Sub
    ''' <summary>
    ''' Decodes a scale barcode into an item code plus a weight or a price, fills the item controls
    ''' and may add the line. Any exception, such as a segment too short for the decimal splits
    ''' below, ends in the item-not-found message with the item boxes cleared.
    ''' </summary>
    Public Sub GetItemWeight(ByVal BarCode As String)
        Try
            Dim tmpNumber As String = ""
            Dim I As Integer
            WeightValue = 0
            ' Copies the barcode and puts a "." after each position set by POSFlag, PosCode,
            ' TotalPriceCategory, Weight or CheckDigit, with at most one dot per position. For
            ' example, "2012345001509" with POSFlag 2, PosCode 7 and Weight 12 becomes
            ' "20.12345.00150.9".
            For I = 1 To BarCode.Length
                tmpNumber = tmpNumber + BarCode(I - 1)
                If I = Val(POSFlag) And Val(POSFlag) > 0 Then
                    tmpNumber = tmpNumber + "."
                Else
                    If I = Val(PosCode) And Val(PosCode) > 0 Then
                        tmpNumber = tmpNumber + "."
                    Else
                        If I = Val(TotalPriceCategory) And Val(TotalPriceCategory) > 0 Then
                            tmpNumber = tmpNumber + "."
                        Else
                            If I = Val(Weight) And Val(Weight) > 0 Then
                                tmpNumber = tmpNumber + "."
                            Else
                                If I = Val(CheckDigit) And Val(CheckDigit) > 0 Then
                                    tmpNumber = tmpNumber + "."
                                Else
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            TotalPriceCategoryValue = 0
            ' Segments are assigned by their order in the barcode, not by which setting produced
            ' each cut. When a flag position is set, the first segment is the flag and is skipped.
            Dim WordsSplit() As String = tmpNumber.Split(".")
            Dim FlagShift As Integer = If(Val(POSFlag) > 0, 1, 0)
            ' In that example FlagShift is 1, so the item is "12345". With no price position set,
            ' the weight digits "00150" land in TotalPriceCategoryValue, which is the value the
            ' weight branch reads.
            If WordsSplit.Length > FlagShift Then PosCodeValue = WordsSplit(FlagShift)
            If WordsSplit.Length > 1 + FlagShift Then TotalPriceCategoryValue = WordsSplit(1 + FlagShift)
            If WordsSplit.Length > 2 + FlagShift Then WeightValue = WordsSplit(2 + FlagShift)
            If WordsSplit.Length > 3 + FlagShift Then CheckDigitValue = WordsSplit(3 + FlagShift)
            CmbItemNo.Text = PosCodeValue
            Dim ItemName As String = ""
            If currentLanguage = "ar-Sa" Then
                ItemName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
            ElseIf currentLanguage = "en-Us" Then
                ItemName = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
            End If
            ' An empty name means the code is unknown: warn, clear both item boxes and return
            ' focus for a rescan.
            If ItemName = "" Then
                PlayBackgroundSoundFile()
                MessageBox.Show(GetMsg("CmbItemNameNotN"), GetMsg("HeaderRepN"))
                CmbItemNo.Text = "" : CmbItemName.Text = ""
                CmbItemNo.Focus()
            Else
                CmbItemName.Text = ItemName
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                End If
                ' A configured POS warehouse fixes and locks the warehouse choice.
                If Not WarehousePosID = "0" Then CmbWarehoseName.Enabled = False : CmbWarehoseName.SelectedValue = WarehousePosID
                FillUnitPrice()
                Dim TotalPriceCategoryValueTex As String = ""
                ' Price mode wins when both price and weight positions are set. The segment is
                ' read as three integer digits and two decimals, so "01250" becomes 012.50, that
                ' is 12.5.
                If Val(TotalPriceCategory) > 0 Then
                    TotalPriceCategoryValueTex = TotalPriceCategoryValue.Substring(0, 3)
                    TotalPriceCategoryValueTex += "." + TotalPriceCategoryValue.Substring(3, TotalPriceCategoryValueTex.Length - 1)
                    TotalPriceCategoryValue = TotalPriceCategoryValueTex
                    WeightValue = 0
                    Dim price
                    ' The quantity is the encoded amount divided by the unit price, with tax
                    ' included when WeightTax is "True". For example, price 10 with 15% tax gives
                    ' 11.5, and 12.5 / 11.5 rounds to 1.087.
                    If WeightTax = "True" Then
                        price = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                        price = Math.Round(Val(price) + Val(price) * Val(TxtTaxPerItem.Text) * 0.01, 4)
                    Else
                        price = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                    End If
                    If price > 0 Then
                        WeightValue = TotalPriceCategoryValue / price
                    End If
                    ' A zero unit price leaves the weight at 0, and the quantity falls back to 1.
                    If Val(WeightValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(WeightValue), 4)
                    Else
                        TxtQty.Text = "1"
                    End If
                    If WeightTax = "True" Then
                        TxtNetItems.Text = TotalPriceCategoryValue
                        If Val(TxtQty.Text) > 0 Then
                            ' With tax-inclusive barcodes the net is the encoded amount and the
                            ' unit price is worked back from it. Tax is 12.5 − 12.5/1.15 = 1.6304,
                            ' and with no discount the price is (12.5 − 1.6304) / 1.087 ≈ 9.9996.
                            Dim TaxPerItem As String = Math.Round(Val(TxtNetItems.Text) - (Val(TxtNetItems.Text) / (Val(TxtTaxPerItem.Text) * 0.01 + 1)), 4)
                            TxtPrice.Text = Math.Round((Val(TxtNetItems.Text) + Val(TxtDiscountItems.Text) - Val(TaxPerItem)) / Val(TxtQty.Text), 4)
                        Else
                            TxtPrice.Text = 0
                        End If
                    Else
                        TxtPrice.Text = price
                    End If
                ElseIf Val(Weight) > 0 Then
                    TotalPriceCategoryValueTex = TotalPriceCategoryValue.Substring(0, 2)
                    TotalPriceCategoryValueTex = TotalPriceCategoryValueTex + "." + TotalPriceCategoryValue.Substring(2, TotalPriceCategoryValueTex.Length + 1)
                    TotalPriceCategoryValue = TotalPriceCategoryValueTex
                    WeightValue = 0
                    Dim price
                    price = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                    If Val(TotalPriceCategoryValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(TotalPriceCategoryValue), 4)
                    Else
                        TxtQty.Text = "1"
                    End If
                    TxtPrice.Text = price
                End If
                ' With BarCodeAdd set to "True", the decoded line is added to the invoice with no
                ' further input.
                If BarCodeAdd = "True" Then BtnAddItems()
            End If
        Catch ex As Exception
            PlayBackgroundSoundFile()
            MessageBox.Show(GetMsg("CmbItemNameNotN"), GetMsg("HeaderRepN"))
            CmbItemNo.Text = "" : CmbItemName.Text = ""
            CmbItemNo.Focus()
        End Try
    End Sub
End Class
