' Prints purchase invoices and resolves whatever is typed into the item number box into an item
' line. BTNPRINTED takes one of two paths. It either hands an SQL string and a report path to
' ClsReport and shows FrmMainReport, or it fills a DSReport dataset itself, loads the Crystal
' report into Report, sets its parameters and prints straight to a printer. CmbItemNo_Leave tries
' the text as an item ID, then as a unit barcode or batch number through GetBarcodeUnitItems, then
' through a search dialog, and finally offers to create a new item. SearchAutoItem and IsValis
' then move the invoice grid to a row that already holds that item. currentLanguage picks the
' Arabic or English columns and report file, and BranchID filters every query.
Imports System.Data.SqlClient
Imports Classes
Imports Reports
Imports BasicData
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
#Disable Warning IDE1006 ' Naming Styles
Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form
#Enable Warning IDE1006 ' Naming Styles

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Prints the invoice in TxtID. It shows a preview when ChprintPurchases is "True" or
    ''' Chprintinvoice is "False". Otherwise it builds the report here and sends it straight to the
    ''' printer named in the registry. Any exception shows its message and restores the copy
    ''' number and the print button.
    ''' </summary>
    Public Function BTNPRINTED()
#Enable Warning IDE1006 ' Naming Styles
        ' The copy number and the button state are saved before they change, so the Catch block
        ' can undo the increment when printing fails.
        Dim OldCopyNo As String = LblCopyNo.Text
        Dim OldPrintEnabled As Boolean = BtnPrint.Enabled
        Try
            Dim Sqlstring As String = ""
            Dim ds As New DSReport
            Dim GrName As String = ""
            ' Val turns empty or non-numeric text into 0, so "" becomes 1 and "3" becomes 4. The
            ' increment comes before printing so that the report shows this copy's number.
            LblCopyNo.Text = Val(LblCopyNo.Text) + 1
            BtnPrint.Enabled = False
            If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "ChprintPurchases")) = "True" Or CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "Chprintinvoice")) = "False" Then
                ' Long.Parse throws on empty or non-numeric text. The outer Catch then skips the
                ' preview and restores the copy count.
                Dim InvoiceCodeValue As Long = Long.Parse(TxtID.Text.Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture)
                ' The invoice code was parsed to Long above, so only digits reach the SQL text.
                ' BranchID is concatenated inside quotes.
                Sqlstring = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & InvoiceCodeValue.ToString(System.Globalization.CultureInfo.InvariantCulture) & " and BranchID='" & BranchID & "' Order By ID"
                Dim ReportNameWithPath As String = ""
                Dim frm As New ClsReport
                ' When currentLanguage is neither "ar-Sa" nor "en-Us", ReportNameWithPath stays
                ' empty and is passed on unchanged.
                If currentLanguage = "ar-Sa" Then
                    ReportNameWithPath = Application.StartupPath & "\PurchasesInvoices.rpt"
                ElseIf currentLanguage = "en-Us" Then
                    ReportNameWithPath = Application.StartupPath & "\PurchasesInvoicesEng.rpt"
                End If
                frm.SetvaluesForReport(Sqlstring, ds, ReportNameWithPath, "ViewAllInvoice_InvoiceDetails")
                Dim Rv = New FrmMainReport()
                Rv.CopyNo = Val(LblCopyNo.Text)
                ' This branch is reached when ChprintPurchases is "True" (GrName "2") or when only
                ' Chprintinvoice is "False" (GrName "14").
                If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "ChprintPurchases")) = "True" Then
                    GrName = "2"
                Else
                    GrName = "14"
                End If
                ' The last argument to GetValueHi is False when the net total is masked with "*"
                ' and True otherwise. The "CO" parameter in the direct print path follows the same
                ' rule.
                If TxtNet.PasswordChar = "*" Then
                    If currentLanguage = "ar-Sa" Then
                        Rv.GetValueHi(GrName, Clsmain.tafketArb(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr), False)
                    ElseIf currentLanguage = "en-Us" Then
                        Rv.GetValueHi(GrName, Clsmain.tafketEng(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr), False)
                    End If
                Else
                    If currentLanguage = "ar-Sa" Then
                        Rv.GetValueHi(GrName, Clsmain.tafketArb(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr), True)
                    ElseIf currentLanguage = "en-Us" Then
                        Rv.GetValueHi(GrName, Clsmain.tafketEng(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr), True)
                    End If
                End If
                Rv.Show()
            Else
                ' Direct print path. The Using block disposes the connection, and each
                ' SqlDataAdapter.Fill opens and closes it as needed.
                Using con As New SqlConnection(SqlConstring)
                    Sqlstring = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID='" & BranchID & "' Order By ID"
                    Dim da As New SqlDataAdapter(Sqlstring, con)
                    ' Here TxtID is bound as a string parameter instead of being parsed.
                    ' Non-numeric text therefore fails inside Fill and ends in the outer Catch.
                    da.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                    ' The table name must match the one the report reads the invoice lines from.
                    da.Fill(ds, "ViewAllInvoice_InvoiceDetails")
                    ' With PrintBranch "True", the header comes from the branch row (BWType=0).
                    ' Its columns are aliased to the ViewCompanyData names, CompanyCode is fixed
                    ' at 0 and Emails comes from CompanyInformation, so the report reads the same
                    ' fields in either case.
                    If PrintBranch = "True" Then
                        Sqlstring = "SELECT 0 as CompanyCode,CountryID,CityID,BWMobile as Phone,BWFax as Fax,(Select Emails from CompanyInformation) as Emails,BWZip as PBox,BWBrWaName as CINameArb,BWBrWaNameEng as CINameEng,BWAddress as CIAddressArb,BWAddressEng as CIAddressEng, BWImage as CIImage, BWVatNo as CIVATNo,CConNameEng,CConNameArb,CityNameArb,CityNameEng,BWBulidNo as CIBulidNo,BWIdnitityNo as TypeDefiNo,BWExtraNo as CIExtraNo,BWIDistrict as CIDistrict from View_BranchData Where BWCode=" & BranchID & " and BWType=0"
                    Else
                        Sqlstring = "SELECT CompanyCode,CountryID,CityID,Phone,Fax,Emails,PBox,CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,CIVATNo,CIBulidNo,TypeDefiNo,CIExtraNo,CIDistrict FROM ViewCompanyData"
                    End If
                    Dim dacom As New SqlDataAdapter(Sqlstring, con)
                    ' Both header queries fill the same "ViewCompanyData" table in the dataset.
                    dacom.Fill(ds, "ViewCompanyData")

                    Dim ReportNameWithPath As String = ""
                    If currentLanguage = "ar-Sa" Then
                        ReportNameWithPath = Application.StartupPath & "\PurchasesInvoices.rpt"
                    ElseIf currentLanguage = "en-Us" Then
                        ReportNameWithPath = Application.StartupPath & "\PurchasesInvoicesEng.rpt"
                    End If
                    ' Load must come before SetDataSource and the parameter lookups, because both
                    ' act on the loaded report definition.
                    Report.Load(ReportNameWithPath)
                    Report.SetDataSource(ds)

                    ' paramFields is form-level state that SetParameter works on for the rest of
                    ' this print.
                    paramFields = Report.DataDefinition.ParameterFields

                    ' "Per" and "Per1" sit outside any inner Try, so a failure there aborts the
                    ' print and reaches the outer Catch. The four parameters below each have an
                    ' empty Catch, so a report that lacks them still prints.
                    SetParameter(paramFields, "Per", 1)
                    If currentLanguage = "ar-Sa" Then
                        SetParameter(paramFields, "Per1", Clsmain.tafketArb(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr))
                    ElseIf currentLanguage = "en-Us" Then
                        SetParameter(paramFields, "Per1", Clsmain.tafketEng(Clsmain.GetDis(TxtNet.Text), CurrName, PartCurr))
                    End If

                    Try
                        SetParameter(paramFields, "User", UserNameEnter)
                    Catch ex As Exception
                    End Try
                    Try
                        If TxtNet.PasswordChar = "*" Then
                            SetParameter(paramFields, "CO", False)
                        Else
                            SetParameter(paramFields, "CO", True)
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        SetParameter(paramFields, "CopyNo", LblCopyNo.Text)
                    Catch ex As Exception
                    End Try
                    Try
                        SetParameter(paramFields, "DeP", Val(Price3D))
                    Catch ex As Exception
                    End Try
                    ' The printer name is read from the "printinvoice" registry value.
                    Report.PrintOptions.NoPrinter = False
                    Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName, "printinvoice")
                    ' Val of the registry text chooses the paper: 1 gives A4, 2 gives A5
                    ' landscape, 3 gives Letter, and 4 gives a size looked up on that printer by
                    ' GetPapersizeID. Any other value, including 0 from an empty entry, keeps the
                    ' report's own settings.
                    Dim PrintSeze As Double = Val(Clsmain.GetRegValue(Clsmain.GetApplicationName, "sizeprintinvoice"))
                    If PrintSeze = 1 Then
                        Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
                    ElseIf PrintSeze = 2 Then
                        Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
                        Report.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
                    ElseIf PrintSeze = 3 Then
                        Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLetter
                    ElseIf PrintSeze = 4 Then
                        Report.PrintOptions.PaperSize = Clsmain.GetPapersizeID(Report.PrintOptions.PrinterName.ToString, "lanmebex")
                    End If
                    ' Prints one collated copy. Start and end page 0 mean all pages.
                    Report.PrintToPrinter(1, True, 0, 0)
                End Using
            End If
            ' Runs after either path, so in preview mode the copy is recorded as soon as the
            ' non-modal preview is shown.
            Clsmain.UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, "12")
            BtnPrint.Enabled = True
            ' A user without PrevetDoublePrintingInvoice gets the button disabled again, because
            ' after the increment LblCopyNo is at least 1 whenever it started at 0 or more.
            If ClsPer.HasPermission(PermissionString, PermissionList.PrevetDoublePrintingInvoice) = False Then
                If Val(LblCopyNo.Text) > 0 Then
                    BtnPrint.Enabled = False
                End If
            End If
        Catch ex As Exception
            ' Any failure, including a failed Long.Parse or database call, restores the pre-print
            ' copy number and button state before showing the message.
            LblCopyNo.Text = OldCopyNo
            BtnPrint.Enabled = OldPrintEnabled
            MessageBox.Show(ex.Message)
        End Try
    End Function

    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Lets through Enter (13), NUL (0), Backspace (8) and digit characters, and swallows every
        ' other key.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Ty "0" matches the typed text against UnitBarcode, and any other value matches it against
    ''' BatchNo. The function returns True only when a row is found and every following step
    ''' succeeds. An exception returns False but can leave some controls already filled.
    ''' </summary>
    Public Function GetBarcodeUnitItems(Ty As String) As Boolean
        Try
            GetBarcodeUnitItems = False
            Using cn As New SqlConnection(SqlConstring)
                cn.Open()
                Dim sqlstring As String
                If Ty = "0" Then
                    sqlstring = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=" & BranchID & ""
                Else
                    sqlstring = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=" & BranchID & ""
                End If
                Using cmdd As New SqlCommand(sqlstring, cn)
                    ' @Code takes the typed barcode or batch number before the line below replaces
                    ' CmbItemNo's text with the found ItemID.
                    cmdd.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                    Using drr As SqlDataReader = cmdd.ExecuteReader()
                        If drr.Read Then
                            CmbItemNo.Text = drr.Item("ItemID").ToString()
                            If currentLanguage = "ar-Sa" Then
                                CmbItemName.Text = drr.Item("ItemName").ToString()
                                ' The unit and warehouse lists are refilled for the found item
                                ' first, so the SelectedValue assignments below have matching
                                ' entries.
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            ElseIf currentLanguage = "en-Us" Then
                                CmbItemName.Text = drr.Item("ItemNameEng").ToString()
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            End If
                            ' The tax is AmountVan times ProTax, so 100 and 0.15 give 15. A
                            ' non-numeric value becomes 0 through Val.
                            TxtTaxPerItem.Text = Val(drr.Item("AmountVan").ToString()) * Val(ProTax)
                            CmbUnitName.SelectedValue = drr.Item("UnitID").ToString()
                            ' A WarehousePosID other than "0" locks the warehouse combo to that
                            ' warehouse.
                            If WarehousePosID <> "0" Then
                                CmbWarehoseName.Enabled = False
                                CmbWarehoseName.SelectedValue = WarehousePosID
                            End If
                            ' Batches are loaded for the chosen item and warehouse before the
                            ' batch from the matched row is selected.
                            Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                            CmbBatchNo.SelectedValue = drr.Item("BatchNo").ToString()
                            GetBarcodeUnitItems = True
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Function

    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the typed text in order: exact ItemID, then unit barcode or batch number, then the
    ''' search dialog, then an offer to add a new item. Exceptions are swallowed.
    ''' </summary>
    Private Sub CmbItemNo_Leave(sender As Object, e As EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.Text.Trim <> "" Then
                GetPerPro()
                Dim fill As String = ""
                If currentLanguage = "ar-Sa" Then
                    fill = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    fill = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If
                ' An empty result means the text matched no ItemID, so the barcode and batch
                ' lookups are tried.
                If fill = "" Then
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        ' The result of GetBarcodeUnitItems is ignored here, so the unit handler
                        ' runs even when nothing was found.
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else

                            ' No match so far: a modal search dialog opens, seeded with the typed
                            ' text.
                            Dim FrmI = New FrmSearchItemsAll()
                            FrmI.GETITEMSNO("", CmbItemNo.Text)
                            FrmI.ShowDialog()
                            ' Each row picked in table "T" is entered in turn. The handler is
                            ' called again with that ItemID, which now resolves directly, then
                            ' unit, warehouse, batch and quantity are set and BtnAddItem_Click
                            ' adds one invoice line per row.
                            If FrmI.TbI.Tables("T").Rows.Count > 0 Then
                                For i As Integer = 0 To FrmI.TbI.Tables("T").Rows.Count - 1
                                    CmbItemNo.Text = FrmI.TbI.Tables("T").Rows(i)("ItemIDI").ToString
                                    CmbItemNo_Leave(sender, e)
                                    CmbUnitName.SelectedValue = FrmI.TbI.Tables("T").Rows(i)("UnitIDI").ToString
                                    CmbWarehoseName.SelectedValue = FrmI.TbI.Tables("T").Rows(i)("WarehouseIDI").ToString
                                    CmbBatchNo.Text = FrmI.TbI.Tables("T").Rows(i)("BatchNoI").ToString
                                    TxtQty.Text = Val(FrmI.TbI.Tables("T").Rows(i)("QtyI").ToString)
                                    BtnAddItem_Click(sender, e)
                                Next
                            Else
                                ' An empty ItemSearchNo means nothing was chosen, so focus simply
                                ' returns to the item box.
                                If FrmI.ItemSearchNo.Trim = "" Then
                                    CmbItemNo.Focus()
                                Else
                                    CmbItemNo.Text = FrmI.ItemSearchNo
                                    CmbItemName.Text = FrmI.ItemSearchName
                                    CmbItemNo.Focus()
                                    CmbUnitName.Focus()
                                    CmbWarehoseName.SelectedValue = FrmI.WareSearchNo
                                    CmbBatchNo.SelectedValue = FrmI.BacthSearchNo
                                End If
                            End If
                            ' The add-item offer appears only when ItemSearchNo is empty and the
                            ' user has AddItemsPO.
                            If FrmI.ItemSearchNo = "" Then
                                If ClsPer.HasPermission(PermissionString, PermissionList.AddItemsPO) Then
                                    If MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN") & vbNewLine & Clsmain.GetMsg("AddItemsNewN"), Clsmain.GetMsg("HeaderRepN"),
                                      MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                       MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                        ' The typed code is passed to FrmNewItems as ItemAddNo. A
                                        ' non-empty ItemAddNo afterwards triggers a reload of both
                                        ' item combos.
                                        ItemsNo = CmbItemNo.Text
                                        Dim FrmR = New FrmNewItems With {
                                            .ItemAddNo = ItemsNo
                                              }
                                        FrmR.ShowDialog()
                                        If FrmR.ItemAddNo <> "" Then
                                            Clsmain.FillDataSetItems(CmbItemName, Nothing, "0")
                                            Clsmain.FillDataSetItems(CmbItemNo, Nothing, "1")
                                        End If
                                        CmbItemNo.Text = FrmR.ItemAddNo
                                        If currentLanguage = "ar-Sa" Then
                                            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                                            Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                        ElseIf currentLanguage = "en-Us" Then
                                            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                                            Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                        End If
                                        CmbUnitName_SelectionChangeCommitted(sender, e)
                                        If WarehousePosID <> "0" Then
                                            CmbWarehoseName.Enabled = False
                                            CmbWarehoseName.SelectedValue = WarehousePosID
                                        End If
                                        CmbWarehoseName_SelectionChangeCommitted(sender, e)
                                    Else
                                        ' Declining clears both item boxes and returns focus for
                                        ' another entry.
                                        CmbItemNo.Text = ""
                                        CmbItemName.Text = ""
                                        CmbItemNo.Focus()
                                    End If
                                End If
                            End If

                        End If
                    End If
                Else
                    ' Direct ItemID match: the unit list is filled before the unit and warehouse
                    ' handlers run, so they see the new entries.
                    CmbItemName.Text = fill
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    End If
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            ' Runs after every branch, including empty text. SearchAutoItem does its own empty
            ' check.
            SearchAutoItem()
            SetInStockPurchaseOrderItemLock()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns the row index, as text, of the first grid row whose ItemID cell equals It, or ""
    ''' when no row matches or an exception occurs.
    ''' </summary>
    Public Function IsValis(It As String) As String
        Try
            IsValis = ""
            For Each lProcess As DataGridViewRow In DGVINVOICE.Rows
                If lProcess.Cells("ItemID").Value = It Then
                    Return lProcess.Cells("ItemID").RowIndex.ToString
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    Public Sub SearchAutoItem()
        Try
            ' The grid is not repositioned while DeleteROW holds any text.
            If DeleteROW = "" Then

                If CmbItemNo.Text.Trim <> "" Then
                    If DGVINVOICE.Rows.Count > 0 Then
                        ' Selects column 1 of the row that already holds the item. When the item
                        ' is not in the grid, IsValis returns "", CInt throws, and the Catch
                        ' leaves the selection unchanged.
                        DGVINVOICE.CurrentCell = DGVINVOICE(1, CInt(IsValis(CmbItemNo.Text)))
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
        ' The keyboard layout follows the UI language for name entry. The item number box always
        ' switches to English.
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

End Class
