' Rebuilds the free offer lines of a sales-return invoice and prints the saved return.
' GetOfferFree reads the matching offer line of the original invoice and then adds, updates or
' deletes a row in TbD, the table the grid is bound to. BTNPRINTED fills a DSReport dataset with
' the invoice lines and company data. It prints the main receipt and then, depending on registry
' flags, calls LoadDisplayPrinters, which calls BTNPRINTEDMULTYPRINTER once for each distinct
' printer name or item group. Every print routine loads its template into the same form-level
' Report, so each load replaces the previous template and its parameters must be set again.
' GetBarcodeUnitItems resolves a scanned code into an item and presets unit, warehouse, tax and
' quantity.
Imports System.Data.SqlClient
Imports System.Resources
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Text
Imports Accounting.ClsAccounting
Imports Purchases.ClsBranchTreasur
Imports Purchases.CLSPurchase
Partial Public Class FrmSalesInvoicesReturnPos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes the free line that an offer on the item in CmbItemNo contributes to this return.
    ''' SNo selects the offer state and QtySNo is the number of bought units per set. Any exception,
    ''' including a zero QtySNo in the integer division below, is swallowed, and the grid is then
    ''' left unchanged.
    ''' </summary>
    Public Sub GetOfferFree(ByVal QtySNo As String, ByVal SNo As String, Off As String, Pr As String)
        Try
            Dim OldOfferQty As String = ""
            Dim NewOfferQty As String = ""
            Dim CurruntRow As Integer = 0
            Dim IDOfferItem As String = ""
            Using cn As New SqlConnection
            cn.ConnectionString = ModPointOfSales.SqlConstring
            cn.Open()
            Dim cmd As New SqlCommand

            cmd.Connection = cn
            Dim FrmValue As Short = 0

            ' Looks up the original invoice's detail row (FrmValue 9) that was given free for this
            ' item under offer state SNo. InvoiceID comes from TxtReturnNo, so the return must
            ' already point at its source invoice.
            cmd.CommandText = "Select * from ViewAllInvoice_InvoiceDetails where BranchID=@BranchID and FinancialID=@FinancialID and InvoiceID=@InvoiceID and FrmValue=9 and OfferItem=@OfferItem and SpeciaState=@SpeciaState "
            cmd.Parameters.AddWithValue("@BranchID", BranchID)
            cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
            cmd.Parameters.AddWithValue("@InvoiceID", TxtReturnNo.Text)
            cmd.Parameters.AddWithValue("@OfferItem", CmbItemNo.Text)
            cmd.Parameters.AddWithValue("@SpeciaState", SNo)
            Dim dr As SqlDataReader = cmd.ExecuteReader
            ' Only the first matching row is used; with no match nothing happens.
            If dr.Read() Then
                ' Total quantity that SumQtyOfferFree reports for the current item, unit and
                ' warehouse, rounded to two decimals.
                OldOfferQty = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")), 2)
                ' Free quantity is the number of complete sets times the free units per set. For
                ' example, 7 units with QtySNo 3 gives 7 \ 3 = 2 sets, and SpeciaQty 1 then gives
                ' 2 free units. CLng rounds the two-decimal value to a whole number before the
                ' division.
                NewOfferQty = (System.Math.Round(CDec(CLng(Val(OldOfferQty)) \ CLng(QtySNo)), 0) * (Val(dr("SpeciaQty").ToString)))
                ' An empty result means the grid has no free row yet for this item, batch and
                ' offer, so one is added. Otherwise the result is that row's grid index.
                Dim OfferFrm As String = IsValisOfferFree(dr("ItemID").ToString, dr("UnitID").ToString, CmbWarehoseName.SelectedValue, dr("BatchNo").ToString, dr("OfferItem").ToString, "")
                If OfferFrm = "" Then
                    If NewOfferQty <> 0 Then
                        ' Loads the item prices into ClsItem. ItemCostPrice and ItemSalesmanPrice
                        ' are read from it below, so this call must come before the row is built.
                        Call ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, ModPointOfSales.BranchID, 0, PriceSalesman)
                        Dim I As DataRow = TbD.NewRow
                        I("ItemID") = dr("ItemID").ToString
                        If dr("BatchNo").ToString = "" Then
                            I("CmbItemNameD") = dr("ItemName").ToString
                        Else
                            ' Batch rows take the English name plus the batch number, while
                            ' non-batch rows take the other name column.
                            I("CmbItemNameD") = dr("ItemNameEng").ToString & " # " & dr("BatchNo").ToString
                        End If
                        I("UnitID") = dr("UnitID").ToString
                        I("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                        I("Quantity") = Val(NewOfferQty)
                        I("QuantityBouns") = 0
                        I("Price") = Math.Round(Val(dr("Price").ToString), 4)
                        I("TotalDetails") = Math.Round((Val(I("Quantity")) * Val(I("Price"))), 4)
                        ' The original discount is prorated to the new quantity. For example, a
                        ' discount of 10 on 4 units with 2 free units now gives 10 × 2 / 4 = 5.
                        I("DiscountDetails") = Math.Round(Val(dr("DiscountDetails").ToString) * Val(NewOfferQty) / Val(dr("Quantity").ToString), 4)
                        ' Tax is the AmountVan percentage of the discounted total. For example,
                        ' (20 − 5) × 15 × 0.01 = 2.25.
                        I("TaxDetails") = Math.Round((Val(I("TotalDetails") - Val(I("DiscountDetails"))) * Val(dr("AmountVan").ToString) * 0.01), 4)
                        I("TaxPerItem") = Math.Round(Val(dr("AmountVan").ToString), 4)
                        ' Net is total minus discount plus tax, for example 20 − 5 + 2.25 = 17.25.
                        I("NetDetails") = Math.Round(Val(I("TotalDetails")) - Val(I("DiscountDetails")) + Val(I("TaxDetails")), 4)
                        I("QuantityFull") = Val(TxtQtyFill.Text).ToString
                        I("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                        I("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                        I("OfferItem") = CmbItemNo.Text()
                        I("ProductItem") = 0
                        I("NotesItem") = ""
                        I("BatchNo") = dr("BatchNo").ToString
                        I("ItemSpID") = ""
                        ' The free row records the set size in QuantityS and the offer state in
                        ' St, so later passes can match it again.
                        I("SNo") = 0
                        I("QuantityS") = QtySNo
                        I("PriceS") = 0
                        I("St") = SNo
                        I("TaxCode") = dr("TaxCode").ToString
                        TbD.Rows.Add(I)
                        ' Rebinding the grid shows the row that was just added to TbD.
                        DGVINVOICE.DataSource = TbD
                    End If

                Else
                    ' Converts the same lookup result to the grid index of the existing free row.
                    CurruntRow = IsValisOfferFree(dr("ItemID").ToString, dr("UnitID").ToString, CmbWarehoseName.SelectedValue, dr("BatchNo").ToString, CmbItemNo.Text, "")
                    If NewOfferQty <> 0 Then
                        ' The existing row keeps its stored Price. Total, discount, tax and net
                        ' are recomputed with the same formulas as a new row, but read back from
                        ' the grid cells.
                        DGVINVOICE.Rows(CurruntRow).Cells("Quantity").Value = Val(NewOfferQty)
                        DGVINVOICE.Rows(CurruntRow).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(CurruntRow).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(CurruntRow).Cells("Price").Value)), 4)
                        DGVINVOICE.Rows(CurruntRow).Cells("DiscountDetails").Value = Math.Round(Val(dr("DiscountDetails").ToString) * Val(NewOfferQty) / Val(Val(dr("Quantity").ToString)), 4)
                        DGVINVOICE.Rows(CurruntRow).Cells("TaxDetails").Value = Math.Round(((Val(DGVINVOICE.Rows(CurruntRow).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(CurruntRow).Cells("DiscountDetails").Value)) * Val(dr("AmountVan").ToString) * 0.01), 4)
                        DGVINVOICE.Rows(CurruntRow).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(CurruntRow).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(CurruntRow).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(CurruntRow).Cells("TaxDetails").Value), 4)
                    Else
                        ' When the return brings the count below one full set, the free row is
                        ' dropped instead of being set to zero.
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(CurruntRow).DataBoundItem, DataRowView).Delete()
                    End If
                    ' Clears the entry fields only when an existing free row was changed or
                    ' removed.
                    Call ClearText()
                End If
            End If
            ' Closing the reader before the Using block ends releases it before the connection
            ' closes.
            dr.Close()
            End Using

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Moves the current cell to column index 4 of the last grid row, which scrolls that row into
    ''' view. An empty grid is left as it is.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim rowCount As Integer = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE.Item(4, rowCount)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Renumbers the S column from 1 on every add, skipping the placeholder new row, so the line
    ''' numbers stay in sequence after inserts and rebinding.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim TCount As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    row.Cells("S").Value = TCount
                    TCount += 1
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Opens the sales invoice report form in the same MDI parent and then closes this form.
    ''' MdiParent is read before Close.
    ''' </summary>
    Sub BTNFINDRECORD()
        Dim NewFrm As FrmReportOfSalesInvoices
        NewFrm = New FrmReportOfSalesInvoices
        NewFrm.MdiParent = MdiParent
        Me.Close()
        NewFrm.Show()
    End Sub
    ''' <summary>
    ''' Prints the saved return whose InvoiceCode is in TxtID. Errors outside the inner Try blocks
    ''' are shown in a message box, and the remaining printing is skipped.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim SelectCmd As String = ""
            Dim dscon As New SqlConnection
            Dim SqlDa As SqlDataAdapter
            Dim SqlDa1 As SqlDataAdapter
            dscon.ConnectionString = SqlConstring
            Dim ReportData As New Reports.DSReport
            ' ProductItem '0' limits the receipt to ordinary lines.
            SelectCmd = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=@BranchID and ProductItem='0'"
            SqlDa = New SqlDataAdapter(SelectCmd, dscon)
            SqlDa.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            SqlDa.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            SqlDa.Fill(ReportData, "ViewAllInvoice_InvoiceDetails")
            If ReportData.Tables("ViewAllInvoice_InvoiceDetails").Rows.Count > 0 Then
                ' Each line's InvQrCode holds Base64 TLV text, which is turned into a QR bitmap
                ' and stored as bytes in QrCode for the report's image field. Lines without a code
                ' keep an empty QrCode.
                For Each Rowi As DataRow In ReportData.Tables("ViewAllInvoice_InvoiceDetails").Rows
                    Dim TransQRBase64 As String = ""
                    Try
                        TransQRBase64 = Rowi("InvQrCode").ToString()
                    Catch
                    End Try

                    ' Use ClsTlv.Base64TLV_ToQrImage
                    If Not String.IsNullOrWhiteSpace(TransQRBase64) Then
                        ' 1. Convert Base64 to QR Bitmap using TLV library
                        Dim bmp As System.Drawing.Bitmap = ClsTlv.Base64TLV_ToQrImage(TransQRBase64)
                        ' Convert the image to bytes and assign to DataRow
                        Dim imgBytes As Byte() = ClsTlv.ImageToBytes(bmp)
                        bmp.Dispose()
                        Rowi("QrCode") = imgBytes
                    End If
                Next
            End If

            ' Company header data, with branch overrides. Phone and fax are joined with the
            ' branch's own values, the branch image is used when it is not null, and the branch
            ' VAT number is used unless it is an empty string.
            SelectCmd = "SELECT CompanyCode,CountryID,CityID,Phone +' - '+ (Select BWPhone from BranchsAndWarehouse where BWCode=@BranchID) as Phone,Fax +' - ' +(Select BWFax from BranchsAndWarehouse where BWCode=@BranchID) as Fax,Emails,PBox,Case when (Select BWImage from BranchsAndWarehouse where BWCode=@BranchID) IS NOT Null then (Select BWImage from BranchsAndWarehouse where BWCode=@BranchID) else CIImage End " & " as CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng as CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,Case When (Select BWVatNo from BranchsAndWarehouse where BWCode=@BranchID)='' then CIVATNo else (Select BWVatNo from BranchsAndWarehouse where BWCode=@BranchID) End as CIVATNo FROM ViewCompanyData"
            SqlDa1 = New SqlDataAdapter(SelectCmd, dscon)
            SqlDa1.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            SqlDa1.Fill(ReportData, "ViewCompanyData")
            Dim newTitle As String = ""
            Dim newTitle1 As String = ""
            ' For any other language, newTitle stays empty, Report.Load throws, and the outer
            ' Catch shows the error and skips all printing.
            If currentLanguage = "ar-Sa" Then
                newTitle = Application.StartupPath & "\SalesInvoicesReturnCash.rpt"
                newTitle1 = Application.StartupPath & "\SalesInvoicesReturnCash1.rpt"
            ElseIf currentLanguage = "en-Us" Then
                newTitle = Application.StartupPath & "\SalesInvoicesReturnCashEng.rpt"
                newTitle1 = Application.StartupPath & "\SalesInvoicesReturnCash1Eng.rpt"
            End If

            Dim CashierFooter As String = ""
            Dim PrintedPerPrinter As Boolean = False
            ' The footer text comes from the registry and is passed to every template as Per2.
            CashierFooter += Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")
            Report.Load(newTitle)
            Report.SetDataSource(ReportData)
            paramFields = Report.DataDefinition.ParameterFields
            SetParameter(paramFields, "Per", 0)
            SetParameter(paramFields, "Per1", NameComPrint)
            SetParameter(paramFields, "Per2", CashierFooter)

            Try
                ' The main receipt goes only to the printer named in printcashier, and errors here
                ' are ignored. The loop prints Copy + 1 times: for example, Copy "1" gives 2
                ' receipts, and an empty value gives 1.
                If Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier") <> "" Then
                    Report.PrintOptions.NoPrinter = False
                    Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier")
                    For i = 1 To Val(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "Copy")) + 1
                        Report.PrintToPrinter(1, True, 0, 0)
                    Next
                End If
            Catch ex As Exception
            End Try
            ' A second printer (printcashier1) enables one of three paths. CUPE1 prints slips per
            ' PrintName, CUPE2 prints slips per MDCodeGroup to printcashier1, and with neither
            ' flag the second template is printed once to printcashier1.
            If Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier1") <> "" Then
                ' An empty or non-boolean value counts as not set.
                If RegFlag("CUPE1") Or RegFlag("CUPE2") Then
                    If RegFlag("CUPE1") Then
                        Call LoadDisplayPrinters("0")
                        PrintedPerPrinter = True
                    Else
                        Call LoadDisplayPrinters("1")
                    End If
                Else
                    Try
                        ' Reloading Report replaces the main template, which is why the main
                        ' receipt is printed first.
                        Report.Load(newTitle1)
                        Report.SetDataSource(ReportData)
                        paramFields = Report.DataDefinition.ParameterFields
                        SetParameter(paramFields, "Per", 0)
                        SetParameter(paramFields, "Per1", NameComPrint)
                        SetParameter(paramFields, "Per2", CashierFooter)
                        Report.PrintOptions.NoPrinter = False
                        Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier1")
                        Report.PrintToPrinter(1, True, 0, 0)
                    Catch
                    End Try
                End If
            End If
            ' This print is skipped when the branch above has already printed the
            ' per-printer slips.
            If Not PrintedPerPrinter AndAlso RegFlag("Return") Then
                Call LoadDisplayPrinters("0")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Finds the distinct values for the current invoice and prints one slip per value. T "0"
    ''' groups by PrintName and T "1" groups by MDCodeGroup. Empty values are skipped, and all
    ''' errors are swallowed.
    ''' </summary>
    Function LoadDisplayPrinters(ByVal T As String)
        Try
            Dim CashierFooter As String = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")
            Using CN3 As New SqlConnection
            CN3.ConnectionString = SqlConstring
            CN3.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = CN3
            If T = "0" Then
                cmd.CommandText = "SELECT InvoiceCode,PrintName from ViewAllInvoice_InvoiceDetails WHERE   InvoiceCode=@InvoiceCode and BranchID=@BranchID and ProductItem='0' " & " group by InvoiceCode,PrintName "
            ElseIf T = "1" Then
                cmd.CommandText = "SELECT InvoiceCode,MDCodeGroup from ViewAllInvoice_InvoiceDetails WHERE   InvoiceCode=@InvoiceCode and BranchID=@BranchID and ProductItem='0' " & " group by InvoiceCode,MDCodeGroup "
            End If
            cmd.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            cmd.Parameters.AddWithValue("@BranchID", BranchID)
            Dim dr As SqlDataReader = cmd.ExecuteReader
            While (dr.Read = True)
                If T = "0" Then
                    If dr("PrintName").ToString <> "" Then
                        ' The slip routine opens its own connection, so it can run while this
                        ' reader is still open on CN3.
                        Call BTNPRINTEDMULTYPRINTER(dr("PrintName").ToString, CashierFooter, T)
                    End If

                ElseIf T = "1" Then
                    If dr("MDCodeGroup").ToString <> "" Then
                        Call BTNPRINTEDMULTYPRINTER(dr("MDCodeGroup").ToString, CashierFooter, T)
                    End If
                End If
            End While
            cmd.Dispose()
            dr.Close()
            End Using
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Prints one slip with only the invoice lines in group T. P "0" treats T as a printer name and
    ''' prints there. P "1" treats T as an item group and prints to printcashier1, skipping the
    ''' print when that setting is empty. A failure shows a message, and the caller's loop moves on
    ''' to the next group.
    ''' </summary>
    Function BTNPRINTEDMULTYPRINTER(ByVal T As String, ByVal Footer As String, ByVal P As String)
        Try
            Dim SelectCmd As String = ""
            Dim dscon As New SqlConnection
            Dim SqlDa As SqlDataAdapter
            dscon.ConnectionString = SqlConstring
            Dim ReportData As New Reports.DSReport
            If P = "0" Then
                SelectCmd = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=@BranchID and PrintName=@GroupValue and ProductItem='0'"
            ElseIf P = "1" Then

                SelectCmd = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=@BranchID and MDCodeGroup=@GroupValue and ProductItem='0'"
            End If

            SqlDa = New SqlDataAdapter(SelectCmd, dscon)
            SqlDa.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            SqlDa.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            ' The same @GroupValue parameter matches either PrintName or MDCodeGroup, depending on
            ' which query P selected.
            SqlDa.SelectCommand.Parameters.AddWithValue("@GroupValue", T)
            SqlDa.Fill(ReportData, "ViewAllInvoice_InvoiceDetails")
            Dim newTitle As String = ""

            If currentLanguage = "ar-Sa" Then
                newTitle = Application.StartupPath & "\SalesInvoicesReturnCashSub.rpt"
            ElseIf currentLanguage = "en-Us" Then
                newTitle = Application.StartupPath & "\SalesInvoicesReturnCashSubEng.rpt"
            End If
            Report.Load(newTitle)
            Report.SetDataSource(ReportData)
            paramFields = Report.DataDefinition.ParameterFields
            SetParameter(paramFields, "Per", 0)
            SetParameter(paramFields, "Per1", NameComPrint)
            SetParameter(paramFields, "Per2", Footer)
            If P = "0" Then
                Report.PrintOptions.NoPrinter = False
                Report.PrintOptions.PrinterName = T
                Report.PrintToPrinter(1, True, 0, 0)
            ElseIf P = "1" Then
                If Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier1") <> "" Then
                    Report.PrintOptions.NoPrinter = False
                    Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier1")
                    Report.PrintToPrinter(1, True, 0, 0)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function
    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        ' Suppressing Enter stops the form from reacting to the key in the invoice number box.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress
        ' Only digits, Enter (13), NUL (0) and Backspace (8) get through. Every other character is
        ' discarded.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' Item codes are typed in English, so the keyboard layout is switched on focus, and
            ' any failure is ignored.
            Clsmain.SetKeyboardLanguage("EN")
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Resolves the code in CmbItemNo to an item. Ty "0" matches a unit barcode and any other value
    ''' matches a batch number. On a match, CmbItemNo is overwritten with the ItemID.
    ''' </summary>
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Try
            ' The result stays False on no match. An exception is passed on to the caller.
            GetBarcodeUnitItems = False
            Dim SelectCmd As String = ""
            Using CN2 As New SqlConnection(SqlConstring)
                CN2.Open()
                If Ty = "0" Then
                    SelectCmd = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=@BranchID"
                Else
                    SelectCmd = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=@BranchID"
                End If
                Using CMD As New SqlCommand(SelectCmd, CN2)
                    CMD.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                    CMD.Parameters.AddWithValue("@BranchID", BranchID)
                    Using DR As SqlDataReader = CMD.ExecuteReader
                        If DR.Read = True Then
                            CmbItemNo.Text = DR("ItemID").ToString
                            If currentLanguage = "ar-Sa" Then
                                CmbItemName.Text = DR("ItemName").ToString
                                ' The unit and warehouse lists are filled for the new ItemID
                                ' before their SelectedValue is set below. For a language other
                                ' than the two handled, the name and both lists are left as they
                                ' were.
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            ElseIf currentLanguage = "en-Us" Then
                                CmbItemName.Text = DR("ItemNameEng").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            End If
                            ' The per-item tax is the item's AmountVan scaled by the branch's
                            ' BranchProTax factor.
                            TxtTaxPerItem.Text = Val(DR("AmountVan").ToString) * Val(BranchProTax)
                            CmbUnitName.SelectedValue = DR("UnitID").ToString
                            ' A POS warehouse other than "0" is forced into the warehouse box and
                            ' locked.
                            If WarehousePosID <> "0" Then
                                CmbWarehoseName.Enabled = False
                                CmbWarehoseName.SelectedValue = WarehousePosID
                            End If

                            ' A scanned item starts with a quantity of 1.
                            TxtQty.Text = 1
                            GetBarcodeUnitItems = True
                        End If
                    End Using
                End Using
            End Using
        Catch
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Switches the keyboard layout to match the interface language, so item names can be typed in
    ''' that language.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub
End Class
