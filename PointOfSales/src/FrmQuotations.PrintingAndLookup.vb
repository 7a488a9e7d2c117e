Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.DataFormats
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmQuotations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the open quotation in one of two ways chosen by registry settings: if
    ''' ChprintQuotation is "True" or Chprintinvoice is "False", the report opens in a preview
    ''' window; otherwise it is loaded here and sent straight to the configured printer. On either
    ''' path, once printing succeeds, UpdateCopayInNo records the copy count for document type "8",
    ''' which is the same type Load uses to fill the quotation list. No return value is ever
    ''' assigned.
    ''' </summary>
    Function BTNPRINTED() As Object
        ' دالة الطباعة

        Try
            ' The customer balance is parsed through GetDisNo and Val and stored as text. If
            ' PrintBala is "True" it is replaced by asterisks. Only the direct-print path passes
            ' it to the report, as PerBal.
            Dim NamCus As String = Val(Clsmain.GetDisNo(LblCustomerBalance.Text))
            If PrintBala = "True" Then
                NamCus = "***"
            End If

            Dim St As String = ""

            Dim NewDs As New Reports.DSReport
            Dim newRep As New Reports.FrmMainReport
            Dim RepType As String = ""
            ' The copy number is raised before anything is printed, so the output shows the new
            ' count. The Catch block does not lower it again, so a failed print still uses up a
            ' number.
            LblCopyNo.Text = Val(LblCopyNo.Text) + 1

            ' Preview path. Every other combination of the two registry values falls through to
            ' direct printing below.
            If GetRegValue(GetApplicationName, "ChprintQuotation") = "True" Or GetRegValue(GetApplicationName, "Chprintinvoice") = "False" Then
                ' When IsValisProPrint returns "1", the user is asked about ItemJoinPrint. Yes
                ' keeps every detail row. No drops rows whose ProductItem is not '0' and whose
                ' price is zero.
                If IsValisProPrint() = "1" Then
                    If MessageBox.Show(Clsmain.GetMsg("ItemJoinPrint"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        St = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & TxtID.Text & "  and BranchID='" & BranchID & "' Order By ID"
                    Else
                        St = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & TxtID.Text & "  and BranchID='" & BranchID & "' and (ProductItem='0' Or Price<>0) Order By ID"
                    End If
                Else
                    St = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & TxtID.Text & "  and BranchID='" & BranchID & "' Order By ID"

                End If


                Dim StRepN As String = ""

                Dim Clsrep As New Reports.ClsReport
                ' The report file depends on the language. For any other language StRepN stays
                ' empty.
                If currentLanguage = "ar-Sa" Then
                    StRepN = Application.StartupPath & "\Quotations.rpt"
                ElseIf currentLanguage = "en-Us" Then
                    StRepN = Application.StartupPath & "\QuotationsEng.rpt"
                End If
                Clsrep.SetvaluesForReport(St, NewDs, StRepN, "ViewAllInvoice_InvoiceDetails")

                ' RepType is "2" when ChprintQuotation is "True". Otherwise this path was reached
                ' because Chprintinvoice is "False", and RepType becomes "14".
                If GetRegValue(GetApplicationName, "ChprintQuotation") = "True" Then
                    RepType = "2"
                Else
                    RepType = "14"
                End If

                ' Combines the branch code and quotation number. For example, branch code "01" and
                ' number 15 give "QuotationNo01_15".
                newRep.FrmValueDetials = "QuotationNo" & BranchCodeNo & "_" & TxtInvoiceNo.Text
                ' The last GetValueHi argument follows the price masking: False when TxtNet is
                ' masked, True otherwise. Both branches pass the net amount in words, built by
                ' tafketArb or tafketEng with the currency names read in GetCyrrency.
                If TxtNet.PasswordChar = "*" Then

                    If currentLanguage = "ar-Sa" Then
                        newRep.GetValueHi(RepType, tafketArb(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr), False)
                    ElseIf currentLanguage = "en-Us" Then
                        newRep.GetValueHi(RepType, tafketEng(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr), False)
                    End If
                Else

                    If currentLanguage = "ar-Sa" Then
                        newRep.GetValueHi(RepType, tafketArb(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr), True)
                    ElseIf currentLanguage = "en-Us" Then
                        newRep.GetValueHi(RepType, tafketEng(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr), True)
                    End If
                End If

                newRep.Show()
            Else


                ' The print button is disabled while printing directly. It is enabled again after
                ' UpdateCopayInNo, or in the Catch block if something fails.
                Me.BtnPrint.Enabled = False
                Using connection As New SqlConnection(SqlConstring)

                    ' Makes the same include-all-rows choice as the preview path, but the invoice
                    ' and branch values are passed as parameters.
                    If IsValisProPrint() = "1" Then
                        If MessageBox.Show(Clsmain.GetMsg("ItemJoinPrint"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            St = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode  and BranchID=@BranchID Order By ID"
                        Else
                            St = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode  and BranchID=@BranchID and (ProductItem='0' Or Price<>0) Order By ID"
                        End If
                    Else
                        St = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode  and BranchID=@BranchID Order By ID"

                    End If

                    Dim adapter4 As New SqlDataAdapter(St, connection)
                    adapter4.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                    adapter4.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID.ToString())
                    adapter4.Fill(NewDs, "ViewAllInvoice_InvoiceDetails")

                    ' With PrintBranch "True", the header comes from the branch row. Its columns
                    ' are aliased to the company column names, so the report gets a
                    ' ViewCompanyData table of the same shape in either case.
                    If PrintBranch = "True" Then
                        St = "SELECT 0 as CompanyCode,CountryID,CityID,BWMobile as Phone,BWFax as Fax,(Select Emails from CompanyInformation) as Emails,BWZip as PBox,BWBrWaName as CINameArb,BWBrWaNameEng as CINameEng,BWAddress as CIAddressArb,BWAddressEng as CIAddressEng, BWImage as CIImage, BWVatNo as CIVATNo,CConNameEng,CConNameArb,CityNameArb,CityNameEng,BWBulidNo as CIBulidNo,BWIdnitityNo as TypeDefiNo,BWExtraNo as CIExtraNo,BWIDistrict as CIDistrict from View_BranchData Where BWCode=" & BranchID & " and BWType=0"
                    Else
                        St = "SELECT CompanyCode,CountryID,CityID,Phone,Fax,Emails,PBox,CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,CIVATNo,CIBulidNo,TypeDefiNo,CIExtraNo,CIDistrict FROM ViewCompanyData"
                    End If
                    Dim adapterComp As New SqlDataAdapter(St, connection)
                    adapterComp.Fill(NewDs, "ViewCompanyData")

                    Dim StrRep As String = ""
                    If currentLanguage = "ar-Sa" Then
                        StrRep = Application.StartupPath & "\Quotations.rpt"
                    ElseIf currentLanguage = "en-Us" Then
                        StrRep = Application.StartupPath & "\QuotationsEng.rpt"
                    End If

                    ' Report is a shared object that is not declared here. It is reloaded and
                    ' given the new dataset on every print, so nothing from an earlier print
                    ' remains bound to it.
                    Report.Load(StrRep)
                    Report.SetDataSource(NewDs)

                    ' Per is always 1 and Per3 always 0. Per1 carries the net amount in words for
                    ' the current language.
                    paramFields = Report.DataDefinition.ParameterFields
                    SetParameter(paramFields, "Per", 1)
                    If currentLanguage = "ar-Sa" Then
                        SetParameter(paramFields, "Per1", tafketArb(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr))
                    ElseIf currentLanguage = "en-Us" Then
                        SetParameter(paramFields, "Per1", tafketEng(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr))
                    End If

                    SetParameter(paramFields, "Per3", 0)
                    ' Each of the remaining parameters is set inside its own Try, so a failure on
                    ' one parameter does not stop the others or the print.
                    Try
                        SetParameter(paramFields, "User", UserNameEnter)
                    Catch ex As Exception

                    End Try
                    Try
                        ' CO is False when net prices are masked, matching the flag passed on the
                        ' preview path.
                        If TxtNet.PasswordChar = "*" Then
                            SetParameter(paramFields, "CO", False)
                        Else
                            SetParameter(paramFields, "CO", True)
                        End If

                    Catch ex As Exception

                    End Try
                    Try
                        SetParameter(paramFields, "PerBal", NamCus)
                    Catch ex As Exception

                    End Try
                    Try
                        SetParameter(paramFields, "CopyNo", LblCopyNo.Text)
                    Catch ex As Exception

                    End Try
                    Try
                        ' DeP is the number of decimal places worked out in GetSetting from the
                        ' PriceDeci pattern.
                        SetParameter(paramFields, "DeP", Val(Price3D))
                    Catch ex As Exception

                    End Try

                    Report.PrintOptions.NoPrinter = False
                    ' The printer name and paper size come from the registry. Size 1 is A4, 2 is
                    ' A5 landscape, 3 is Letter, and 4 is a size looked up by name on that
                    ' printer. Any other value leaves the report's own page setup unchanged.
                    Report.PrintOptions.PrinterName = GetRegValue(GetApplicationName, "printinvoice")

                    Dim op As Double = Val(GetRegValue(GetApplicationName, "sizeprintinvoice"))

                    If op = 1 Then
                        Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
                    ElseIf op = 2 Then
                        Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
                        Report.PrintOptions.PaperOrientation = PaperOrientation.Landscape
                    ElseIf op = 3 Then
                        Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLetter
                    ElseIf op = 4 Then
                        Report.PrintOptions.PaperSize = Clsmain.GetPapersizeID(Report.PrintOptions.PrinterName.ToString, "lanmebex")
                    End If


                    ' Prints one collated copy. Start and end page 0 print every page of the
                    ' report.
                    Report.PrintToPrinter(1, True, 0, 0)

                End Using
            End If

            ' Runs only if neither path threw, so the stored copy count is updated only after a
            ' successful print or preview.
            Clsmain.UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, "8")
            Me.BtnPrint.Enabled = True

        Catch ex As Exception
            Me.BtnPrint.Enabled = True
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function


    ''' <summary>
    ''' Switches the keyboard layout to match the UI language when the customer box gets focus.
    ''' Other languages leave the layout unchanged.
    ''' </summary>
    Private Sub CmbNameCustomers_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameCustomers.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    Private Sub TxtInvoiceNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyDown, CmbPrice.KeyDown, CmbTypeInvoice.KeyDown, CmbNameCustomers.KeyDown
        ' Swallowing Enter in these four controls stops the key press from reaching the control.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub


    ''' <summary>
    ''' Only digits pass into the invoice and salesman number boxes. Codes 13 (Enter), 8 (Backspace)
    ''' and 0 are let through without the numeric check.
    ''' </summary>
    Private Sub TxtAdjuNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress, TxtSalesmanNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 Then
            If Not IsNumeric(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up the code typed in CmbItemNo: Ty "0" searches unit barcodes and any other value
    ''' searches batch numbers. On a match it replaces the typed code with the item ID, fills the
    ''' name, unit, warehouse and batch boxes and the tax, and returns True. With no match it
    ''' returns False. Errors are shown and then rethrown to the caller.
    ''' </summary>
    Public Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Try
            GetBarcodeUnitItems = False
            Using connection As New SqlConnection(SqlConstring)
                Dim command As SqlCommand = New SqlCommand
                Dim mySqlDataReader As SqlDataReader
                command.Connection = connection
                connection.Open()
                If Ty = "0" Then
                    command.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@ItemCode and BranchID=" & BranchID & ""
                Else
                    command.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@ItemCode and BranchID=" & BranchID & ""
                End If
                command.Parameters.AddWithValue("@ItemCode", CmbItemNo.Text)
                mySqlDataReader = command.ExecuteReader
                Dim Item As Boolean = mySqlDataReader.Read
                If Item = True Then
                    CmbItemNo.Text = mySqlDataReader("ItemID").ToString

                    If currentLanguage = "ar-Sa" Then
                        CmbItemName.Text = mySqlDataReader("ItemName").ToString
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        CmbItemName.Text = mySqlDataReader("ItemNameEng").ToString
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If

                    ' Tax per item is AmountVan × ProTax × BranchProTax. For example, AmountVan 15
                    ' at a branch where GetBranchTaxable set BranchProTax to 0 gives 0.
                    TxtTaxPerItem.Text = Val(mySqlDataReader("AmountVan").ToString) * Val(ProTax) * Val(BranchProTax)
                    CmbUnitName.SelectedValue = mySqlDataReader("UnitID").ToString

                    ' The warehouse list stays selectable when no salesman is chosen or
                    ' GetSalesmanHisGoods returns 0 for that salesman, unless a fixed
                    ' WarehousePosID locks it. Otherwise the box is locked, shows the
                    ' SalesmanWareN text and holds value 0.
                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then

                        If currentLanguage = "ar-Sa" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        ElseIf currentLanguage = "en-Us" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        End If
                        CmbWarehoseName.Enabled = True
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        End If
                    Else
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0
                    End If
                    ' The batch list depends on the warehouse chosen just above, so it must be
                    ' filled after that choice. The batch from the matched row is then selected.
                    GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                    CmbBatchNo.SelectedValue = mySqlDataReader("BatchNo").ToString
                    GetBarcodeUnitItems = True
                End If
                ' The reader is closed here. The connection itself is closed when the Using block
                ' ends.
                mySqlDataReader.Close()
                command.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Throw
        End Try
    End Function

    Private Sub CmbItemNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the customer percentage as a discount with a percent sign. For example, TxtPerCu "5"
    ''' gives "5%". Zero or non-numeric text gives 0.
    ''' </summary>
    Sub GetPerCus()
        If Val(TxtPerCu.Text) <> 0 Then
            TxtDiscountItems.Text = Val(TxtPerCu.Text) & "%"
        Else
            TxtDiscountItems.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Works out what the typed item code means, in this order: an item ID with a name in the
    ''' current language, then a unit barcode, then a batch number, and finally the search dialog.
    ''' Errors are ignored. SearchAutoItem runs at the end for any non-error outcome.
    ''' </summary>
    Private Sub CmbItemNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.Text.Trim <> "" Then
                GetPerCus()
                Dim strItemName As String = ""
                If currentLanguage = "ar-Sa" Then
                    strItemName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    strItemName = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If

                If strItemName = "" Then
                    ' The barcode lookup's return value is not checked here, because
                    ' GetUnitBarcode has already reported a match.
                    If GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") = True Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else

                            Dim frm As New BasicData.FrmSearchItemsAll
                            frm.GETITEMSNO("", CmbItemNo.Text)
                            frm.ShowDialog()
                            If frm.TbI.Tables("T").Rows.Count > 0 Then
                                ' For each row picked in the dialog, this handler runs again with
                                ' that row's item ID so the unit and warehouse lists are filled.
                                ' The row's unit, warehouse, batch and quantity are then applied
                                ' and the line is added with BtnAddItem_Click.
                                For sh As Integer = 0 To frm.TbI.Tables("T").Rows.Count - 1
                                    CmbItemNo.Text = frm.TbI.Tables("T").Rows(sh)("ItemIDI").ToString
                                    CmbItemNo_Leave(sender, e)
                                    CmbUnitName.SelectedValue = frm.TbI.Tables("T").Rows(sh)("UnitIDI").ToString
                                    CmbWarehoseName.SelectedValue = frm.TbI.Tables("T").Rows(sh)("WarehouseIDI").ToString
                                    CmbBatchNo.Text = frm.TbI.Tables("T").Rows(sh)("BatchNoI").ToString ' BatchNoI
                                    TxtQty.Text = Val(frm.TbI.Tables("T").Rows(sh)("QtyI").ToString)
                                    BtnAddItem_Click(sender, e)
                                Next
                            Else
                                ' When the dialog returns no rows, an empty ItemSearchNo means
                                ' nothing was picked, so focus just returns to the item number
                                ' box. Otherwise the single picked item, warehouse and batch are
                                ' copied into the entry boxes.
                                If frm.ItemSearchNo.Trim = "" Then
                                    CmbItemNo.Focus()
                                Else
                                    CmbItemNo.Text = frm.ItemSearchNo
                                    CmbItemName.Text = frm.ItemSearchName
                                    CmbItemNo.Focus()
                                    CmbUnitName.Focus()
                                    CmbWarehoseName.SelectedValue = frm.WareSearchNo
                                    CmbBatchNo.SelectedValue = frm.BacthSearchNo

                                End If
                            End If
                        End If
                    End If
                Else
                    ' The code is a known item ID. Units and warehouses are filled with the same
                    ' salesman and WarehousePosID rules as the barcode path.
                    CmbItemName.Text = strItemName
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    End If

                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                        If currentLanguage = "ar-Sa" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        ElseIf currentLanguage = "en-Us" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        End If
                        CmbWarehoseName.Enabled = True
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        End If
                    Else
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0
                    End If

                    ' Both selection handlers are called directly so the values that depend on the
                    ' unit and the warehouse are loaded, just as if the user had picked them.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)

                End If
            End If
            SearchAutoItem()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns the index, as text, of the first grid row whose ItemID equals It. Returns an empty
    ''' string when there is no such row or when an error occurs.
    ''' </summary>
    Public Function IsValis(ByVal It As String) As String

        Try
            IsValis = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If (row.Cells("ItemID").Value = It) Then
                    IsValis = row.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Makes the first cell of the last grid row current. Does nothing when the grid has no rows,
    ''' and ignores any error.
    ''' </summary>
    Private Sub MoveRow()

        Try

            If DGVINVOICE.Rows.Count > 0 Then
                Dim i As Integer = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE.Item(0, i)
            End If

        Catch ex As Exception

        End Try

    End Sub


End Class
