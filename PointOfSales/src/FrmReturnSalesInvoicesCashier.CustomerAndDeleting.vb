' Event handlers and helpers for a cashier form that builds a return sales invoice: keyboard and
' search-dialog item entry, customer selection and the tax settings it drives, fund lists,
' cash-drawer printing, line deletion, and price and discount recalculation. Item entry loads each
' found row through CmbItemNo_Leave and BtnAddItem_Click, then lines are totalled by SUMTotal.
' Customer data is loaded into ClsCust and the ProTax field, and TaxTypeAmount reads ProTax and
' CmbCategoryVat, so GetCustomerData must run first. Deletion shares the DeleteROW and DeleteDone
' fields with the rest of the form.
Imports System.Data.SqlClient
Imports BasicData
Imports EInvoiceZatca
Imports CrystalDecisions.CrystalReports.Engine
Imports Classes

Partial Public Class FrmReturnSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves on from the item number, and the Ctrl key opens the item search seeded with the
    ''' typed text. The search result takes one of two paths: a filled TbI table is added row by
    ''' row, or a single picked item is only placed in the entry fields.
    ''' </summary>
    Private Sub CmbItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemNo.DroppedDown = True Then
                    CmbItemNo.DroppedDown = False
                End If
                ' When Clsmain.GetUnitBarcode returns 1, focus moves to the unit even if the text
                ' is blank. Otherwise a blank item number keeps focus here.
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                Else
                    If CmbItemNo.Text.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbUnitName.Focus()
                    End If
                End If
            Case Keys.ControlKey
                If CmbItemNo.Text.Trim <> "" Then
                    Dim FrmSearch As New FrmSearchItemsAll
                    FrmSearch.GETITEMSNO("", CmbItemNo.Text)
                    FrmSearch.ShowDialog()
                    If FrmSearch.TbI.Tables("T").Rows.Count > 0 Then
                        ' Each row in table "T" becomes its own invoice line: the item is loaded,
                        ' then unit, warehouse, batch and quantity are set before
                        ' BtnAddItem_Click.
                        For x As Integer = 0 To FrmSearch.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = FrmSearch.TbI.Tables("T").Rows(x)("ItemIDI").ToString
                            ' BarCodeAdd is forced to "False" only while CmbItemNo_Leave runs,
                            ' then restored so the user's setting survives the batch add.
                            Dim SavedBarCodeAdd As String = BarCodeAdd
                            BarCodeAdd = "False"
                            CmbItemNo_Leave(sender, e)
                            BarCodeAdd = SavedBarCodeAdd
                            CmbUnitName.SelectedValue = FrmSearch.TbI.Tables("T").Rows(x)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = FrmSearch.TbI.Tables("T").Rows(x)("WarehouseIDI").ToString
                            CmbBatchNo.Text = FrmSearch.TbI.Tables("T").Rows(x)("BatchNoI").ToString
                            TxtQty.Text = Val(FrmSearch.TbI.Tables("T").Rows(x)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        ' No rows and no picked item means the dialog was cancelled.
                        If FrmSearch.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                        Else
                            CmbItemNo.Text = FrmSearch.ItemSearchNo
                            CmbItemName.Text = FrmSearch.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = FrmSearch.WareSearchNo
                            CmbBatchNo.SelectedValue = FrmSearch.BacthSearchNo
                        End If
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Customer data is read before TaxTypeAmount because it sets ProTax and CmbCategoryVat, which
    ''' the tax pass depends on.
    ''' </summary>
    Private Sub CmbNameCustomers_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameCustomers.Leave
        GetCustomerData()
        TaxTypeAmount()
    End Sub
    ''' <summary>
    ''' Recomputes tax and net for every grid line, but only while the invoice can still be saved.
    ''' Totals are refreshed either way. Example: quantity 2, price 50, discount 10 and TaxPerItem
    ''' 15 give a tax of (100 − 10) × 15 × 0.01 = 13.5. With TotalDetails 100, NetDetails is then
    ''' 100 − 10 + 13.5 = 103.5.
    ''' </summary>
    Sub TaxTypeAmount()
        If BtnSave.Enabled = True Then
            For Each ROW As DataGridViewRow In DGVINVOICE.Rows
                ' Tax is zeroed on every line if either ProTax or BranchProTax is zero. Otherwise
                ' only category index 2 carries tax, and its rate is copied from the line's
                ' AmountVan cell.
                If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                    ROW.Cells("TaxDetails").Value = 0
                    ROW.Cells("TaxPerItem").Value = 0
                Else
                    If CmbCategoryVat.SelectedIndex = 2 Then
                        ROW.Cells("TaxPerItem").Value = ROW.Cells("AmountVan").Value
                        ROW.Cells("TaxDetails").Value = Math.Round((Val(ROW.Cells("Quantity").Value) * Val(ROW.Cells("Price").Value) - Val(ROW.Cells("DiscountDetails").Value)) * Val(ROW.Cells("TaxPerItem").Value) * 0.01, 4)
                    Else
                        ROW.Cells("TaxDetails").Value = 0
                        ROW.Cells("TaxPerItem").Value = 0
                    End If
                End If
                ROW.Cells("NetDetails").Value = Math.Round(Val(ROW.Cells("TotalDetails").Value) - Val(ROW.Cells("DiscountDetails").Value) + Val(ROW.Cells("TaxDetails").Value), 4)
            Next
        End If
        SUMTotal()
    End Sub
    ''' <summary>
    ''' Loads the chosen customer into ClsCust and derives the tax settings from it. Any unusable
    ''' selection falls back to GetDeflutCustomer, and exceptions are swallowed.
    ''' </summary>
    Sub GetCustomerData()
        Try
            If CmbNameCustomers.Text.Trim <> "" Then
                ' With invoice type index 1, a typed name that matches no customer is rejected and
                ' cleared. Execution still continues to the checks below, which then reach the
                ' default customer.
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.SelectedValue = 0 Then
                        MessageBox.Show(Clsmain.GetMsg("CustomerNoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                        CmbNameCustomers.Text = ""
                        CmbNameCustomers.Focus()
                    End If
                End If
                If CmbNameCustomers.SelectedValue IsNot Nothing Then
                    If CmbNameCustomers.SelectedValue <> 0 Then
                        ' ClsCust is filled from GetAccountsTree. Only an active customer
                        ' (CustomerStats) supplies ProTax and the salesman.
                        ClsCust.GetAccountsTree(CmbNameCustomers.SelectedValue, "0", BranchID)
                        If ClsCust.CustomerStats = True Then
                            ProTax = ClsCust.CustomerTypeTax
                            CmbNameSalesman.SelectedValue = ClsCust.CustomerSalesmanID
                            ' A customer without a tax number gets VAT type index 1. ProTax zero
                            ' selects category index 3; anything else selects index 2.
                            If ClsCust.CustomerTaxNo = "" Then
                                CmbTypeInvoiceVat.SelectedIndex = 1
                            Else
                                CmbTypeInvoiceVat.SelectedIndex = 0
                            End If
                            If Val(ProTax) = 0 Then
                                CmbCategoryVat.SelectedIndex = 3
                            Else
                                CmbCategoryVat.SelectedIndex = 2
                            End If
                            ' The point-of-sale salesman is a fallback, used only when the
                            ' customer has none and SalesmanPosID is not "0".
                            If CmbNameSalesman.SelectedValue = 0 Then
                                If SalesmanPosID <> "0" Then
                                    CmbNameSalesman.SelectedValue = SalesmanPosID
                                End If
                            End If
                        Else
                            MessageBox.Show(Clsmain.GetMsg("CustomerNotActive"), Clsmain.GetMsg("HeaderRepN"))
                            CmbNameCustomers.Focus()
                            GetDeflutCustomer()
                        End If
                    Else
                        GetDeflutCustomer()
                    End If
                Else
                    GetDeflutCustomer()
                End If
            Else
                GetDeflutCustomer()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Resets ClsCust to an empty, active customer with ProTax 1 and category index 2, so
    ''' TaxTypeAmount still taxes lines unless BranchProTax is zero. The VAT type follows whether
    ''' TxtTaxNo is blank.
    ''' </summary>
    Sub GetDeflutCustomer()
        If TxtTaxNo.Text = "" Then
            CmbTypeInvoiceVat.SelectedIndex = 1
        Else
            CmbTypeInvoiceVat.SelectedIndex = 0
        End If
        CmbCategoryVat.SelectedIndex = 2
        PointPerDiscount = 0
        ProTax = 1
        ClsCust.CustomerID = 0
        ClsCust.CustomerName = ""
        ClsCust.CustomerTaxNo = ""
        ClsCust.CustomerAddress = ""
        ClsCust.CustomerBal = 0
        ClsCust.CustomerPerDis = 0
        ClsCust.CustomerMaxBal = 0
        ClsCust.CustomerBulidNo = ""
        ClsCust.CustomerExtraNo = ""
        ClsCust.CustomerEmail = ""
        ClsCust.CustomerCity = ""
        ClsCust.CustomerStats = True
        ClsCust.CustomerPCType = 0
        ClsCust.CustomerTypeTax = 1
        ClsCust.CustomerSpOffersID = 0
        ClsCust.CustomerPriceTypeID = 0
        ClsCust.CustomerSalesmanID = 0
        ClsCust.CustomerIdnNo = ""
    End Sub
    ''' <summary>
    ''' Enter skips the batch box when CmbBatchNo holds exactly one item, and shows it otherwise.
    ''' The Ctrl key toggles the batch box by hand.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbBatchNo.Items.Count = 1 Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
            Case Keys.ControlKey
                If LblBatchNo.Visible = True Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
        End Select
    End Sub
    Private Sub CmbFund_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFund.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
            Case Keys.ControlKey
                ' The list is refilled in the current language with filter "0" on MNotes. The
                ' previous selection is saved and restored because refilling resets it. For any
                ' other language the list is left as is.
                Dim ID As Integer = CmbFund.SelectedValue
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOX10("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "0", CmbFund)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOX10("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "0", CmbFund)
                End If
                CmbFund.SelectedValue = ID
        End Select
    End Sub
    Private Sub TxtInvoiceNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        ' Swallows the Enter key press so it does not reach the text box as a character.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub
    ''' <summary>
    ''' Pay type index 0 fills the fund list with FILLCOMBOBOXIN10 and preselects CashierPosID, or
    ''' the first entry when CashierPosID is "0". Other pay types use FILLCOMBOBOX10 without a
    ''' preselection.
    ''' </summary>
    Sub FillCashier()
        If CmbTypePay.SelectedIndex = 0 Then
            If currentLanguage = "ar-Sa" Then
                Clsmain.FILLCOMBOBOXIN10("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "2", CmbFund)
            ElseIf currentLanguage = "en-Us" Then
                Clsmain.FILLCOMBOBOXIN10("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "2", CmbFund)
            End If
            If CashierPosID <> "0" Then
                CmbFund.SelectedValue = CashierPosID
            Else
                CmbFund.SelectedIndex = 0
            End If
        Else
            If currentLanguage = "ar-Sa" Then
                Clsmain.FILLCOMBOBOX10("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", 2, CmbFund)
            ElseIf currentLanguage = "en-Us" Then
                Clsmain.FILLCOMBOBOX10("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", 2, CmbFund)
            End If
        End If
    End Sub
    Private Sub CmbTypePay_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTypePay.SelectedIndexChanged
        Try
            FillCashier()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Prints the OpenCashDrower.rpt report from the startup folder, one copy, to the printer named
    ''' in the "printcashier" registry value. Nothing is printed when that value is empty. Print
    ''' errors are ignored, and focus returns to the item number in every case.
    ''' </summary>
    Function OpenCashDrower()
        Try
            If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier")) <> "" Then
                Dim Report_Path = Application.StartupPath & "\OpenCashDrower.rpt"
                Report.Load(Report_Path)
                Report.PrintOptions.NoPrinter = False
                Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier")
                Report.PrintToPrinter(1, True, 0, 0)
            End If
        Catch ex As Exception
        End Try
        CmbItemNo.Focus()
    End Function
    ''' <summary>
    ''' Same search-and-add flow as the Ctrl key on CmbItemNo, but it also runs with a blank item
    ''' number and is wrapped in Try.
    ''' </summary>
    Private Sub PBS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBS.Click
        Try
            Dim FrmSearch As New FrmSearchItemsAll
            FrmSearch.GETITEMSNO("", CmbItemNo.Text)
            FrmSearch.ShowDialog()
            If FrmSearch.TbI.Tables("T").Rows.Count > 0 Then
                For x As Integer = 0 To FrmSearch.TbI.Tables("T").Rows.Count - 1
                    CmbItemNo.Text = FrmSearch.TbI.Tables("T").Rows(x)("ItemIDI").ToString
                    Dim SavedBarCodeAdd As String = BarCodeAdd
                    BarCodeAdd = "False"
                    CmbItemNo_Leave(sender, e)
                    BarCodeAdd = SavedBarCodeAdd
                    CmbUnitName.SelectedValue = FrmSearch.TbI.Tables("T").Rows(x)("UnitIDI").ToString
                    CmbWarehoseName.SelectedValue = FrmSearch.TbI.Tables("T").Rows(x)("WarehouseIDI").ToString
                    CmbBatchNo.Text = FrmSearch.TbI.Tables("T").Rows(x)("BatchNoI").ToString
                    TxtQty.Text = Val(FrmSearch.TbI.Tables("T").Rows(x)("QtyI").ToString)
                    BtnAddItem_Click(sender, e)
                Next
            Else
                If FrmSearch.ItemSearchNo.Trim = "" Then
                    CmbItemNo.Focus()
                Else
                    CmbItemNo.Text = FrmSearch.ItemSearchNo
                    CmbItemName.Text = FrmSearch.ItemSearchName
                    CmbUnitName.Focus()
                    CmbWarehoseName.SelectedValue = FrmSearch.WareSearchNo
                    CmbBatchNo.SelectedValue = FrmSearch.BacthSearchNo
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnBrowsMobile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowsMobile.Click
        Dim Frm As New FrmReportOfSalesInvoicesMobile
        Frm.ShowDialog()
        ' The leave handler is called directly because filling the text from the dialog does not
        ' move focus out of the box.
        TxtInvoiceSalesNo.Text = Frm.RetuInID
        TxtInvoiceSalesNo_Leave(sender, e)
    End Sub
    Private Sub BtnOpenCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpenCash.Click
        OpenCashDrower()
    End Sub
    ''' <summary>
    ''' Deletes the grid line at DeleteROW together with every offer line (OfferItem not "0") that
    ''' shares its ItemID. Offer lines themselves cannot be selected for deletion.
    ''' </summary>
    Sub DeleteItems()
        Try
            If DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString = "0" Then 'عرض
                If DeleteROW <> "" Then
                    ' Without permission 346, FrmDeleteItemCashier must set DeleteDone. DeleteDone
                    ' is cleared afterwards so the next deletion asks again.
                    If ClsPer.HasPermission(PermissionString, 346) = False Then
                        Dim FrmDeletePas As New FrmDeleteItemCashier
                        FrmDeletePas.ShowDialog()
                        If DeleteDone = "" Then
                            Exit Sub
                        Else
                            DeleteDone = ""
                        End If
                    End If
                    If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                        ' ITMID is read before any row is deleted, while the current row is still
                        ' the chosen line.
                        Dim ITMID As String = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        ' The loop walks backwards because each deletion removes a grid row and
                        ' shifts the indexes of the rows after it.
                        For i As Integer = DGVINVOICE.Rows.Count - 1 To 0 Step -1
                            Dim ROW As DataGridViewRow = DGVINVOICE.Rows(i)
                            If ROW.Cells("OfferItem").Value <> "0" And ROW.Cells("ItemID").Value = ITMID Then
                                ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                                CType(ROW.DataBoundItem, DataRowView).Delete()
                            End If
                        Next
                        ITMID = ""
                        SUMTotal()
                        FillData()
                        DeletePermission()
                    End If
                    ' DeleteROW and the entry fields are reset even when the user answers No.
                    DeleteROW = ""
                    ClearText()
                    CmbItemNo.Focus() 'تصفير
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        DeleteItems()
    End Sub
    Private Sub TxtNetItems_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNetItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddItem.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Works backwards from a tax-inclusive net typed by the user to a unit price and discount,
    ''' only when quantity is positive; otherwise price becomes 0. Tax is net − net / (rate × 0.01 +
    ''' 1).
    ''' </summary>
    Private Sub TxtNetItems_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNetItems.Leave
        If TxtNetItems.ReadOnly = False Then
            If Val(TxtQty.Text) > 0 Then
                ShowAmountPercent(TxtDiscountItems.Text)
                Dim NetNoTax As String = Math.Round(Val(TxtNetItems.Text), 4)
                Dim TaxNo As String = Math.Round(Val(NetNoTax) - Val(NetNoTax) / (Val(TxtTaxPerItem.Text) * 0.01 + 1), 4)
                Dim DisRet As String = Math.Round(Val(TxtDiscountItems.Text), 4)
                Dim PriceRet As String = Math.Round((Val(NetNoTax) + Val(DisRet) - Val(TaxNo)) / Val(TxtQty.Text), 4)
                Dim DisRet0 As String = "0"
                Dim NetRet0 As String = "0"
                ' If the rounded price does not reproduce the net, the discount is dropped and the
                ' price is raised by 0.0001 until a positive discount absorbs the rounding.
                ' Example: net 115, rate 15 and quantity 3 give tax 15 and price 33.3333, which
                ' reproduces only 114.9999. The price then rises to 33.3334 with discount 0.0002,
                ' which gives 100.0002 − 0.0002 + 15 = 115.
                If Val(NetNoTax) <> Math.Round(Val(PriceRet) * Val(TxtQty.Text) - Val(DisRet) + Val(TaxNo), 4) Then
                    DisRet = 0
                    PriceRet = Math.Round((Val(NetNoTax) + Val(DisRet) - Val(TaxNo)) / Val(TxtQty.Text), 4)
                    Do
                        DisRet0 = Math.Round(Val(PriceRet) * Val(TxtQty.Text) - Val(NetNoTax) + Val(TaxNo), 4)
                        If Val(DisRet0) > 0 Then
                            TxtPrice.Text = Math.Round(Val(PriceRet), 4)
                            TxtDiscountItems.Text = Math.Round(Val(DisRet0), 4)
                            Exit Do
                        End If
                        PriceRet = Math.Round(Val(PriceRet) + 0.0001, 4)
                    Loop
                Else
                    TxtPrice.Text = Math.Round(Val(PriceRet), 4)
                End If
            Else
                TxtPrice.Text = 0
            End If
        End If
    End Sub
    Private Sub TxtDiscountPer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscountPer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub
    Private Sub TxtDiscountPer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountPer.Leave
        If TxtDiscountPer.ReadOnly = False Then
            GetDiscountPer()
        End If
    End Sub
    ''' <summary>
    ''' The discount amount is the value Clsmain.GetDisNo returns for TxtTotals times the percentage
    ''' × 0.01; for example, 200 at 5% gives 10. GetDiscountAmount then takes over.
    ''' </summary>
    Sub GetDiscountPer()
        Try
            TxtDiscountAmount.Text = Math.Round(Val(Clsmain.GetDisNo(TxtTotals.Text)) * Val(TxtDiscountPer.Text) * 0.01, 4)
            GetDiscountAmount()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CmbBatchNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user pick, so warehouse values set in code do not
    ''' reload the batch list here.
    ''' </summary>
    Private Sub CmbWarehoseName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub
    Private Sub BtnFav_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFav.Click
        Dim Frm As New FrmItemsMap
        Frm.ShowDialog()
        If Frm.ItemNo <> "" Then
            CmbItemNo.Text = Frm.ItemNo
            If Frm.ItemNo <> "" Then
                CmbItemNo_Leave(sender, e)
                ' After loading the chosen item, BarCodeAdd "True" returns focus to the item
                ' number; otherwise focus goes to the unit.
                If BarCodeAdd = "True" Then
                    CmbItemNo.Focus()
                Else
                    CmbUnitName.Focus()
                End If
            Else
                CmbItemNo.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Once an original sales invoice number is present, the pay type is locked and the original
    ''' invoice can be shown.
    ''' </summary>
    Private Sub TxtInvoiceSalesNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInvoiceSalesNo.TextChanged
        If TxtInvoiceSalesNo.Text <> "" Then
            BtnShowOragnal.Enabled = True
            CmbTypePay.Enabled = False
        Else
            BtnShowOragnal.Enabled = False
            CmbTypePay.Enabled = True
        End If
    End Sub
    Private Sub BtnShowOragnal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnShowOragnal.Click
        ShoWItemsReturn()
    End Sub
    ''' <summary>
    ''' FillGridAdjuReturn is called with 0 before the dialog opens, then again with the serial
    ''' picked in FrmShowOragnalInvoice. Totals and permissions are refreshed only when a serial
    ''' comes back.
    ''' </summary>
    Sub ShoWItemsReturn()
        If TxtInvoiceSalesNo.Text <> "" Then
            FillGridAdjuReturn(0)
            Dim frm As New FrmShowOragnalInvoice
            frm.InvNo = TxtInvoiceSalesNo.Text
            frm.ShowDialog()
            If frm.SerilRetNo <> "" Then
                FillGridAdjuReturn(frm.SerilRetNo)
                SUMTotal()
                FillData()
                DeletePermission()
                CmbItemNo.Focus()
            End If
        End If
    End Sub
    Private Sub Label7_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label7.MouseHover
        ' The tooltip splits the VAT figure into its with-tax and without-tax parts from TxtVat1
        ' and TxtVat0, rounded to 2 places.
        ToolTip1.Show(Clsmain.GetMsg("WithTax") & Clsmain.GetDis(Math.Round(Val(TxtVat1.Text), 2)) & vbNewLine & Clsmain.GetMsg("NotWithTax") & Clsmain.GetDis(Math.Round(Val(TxtVat0.Text), 2)), Label7)
    End Sub
    Private Sub Label8_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label8.MouseHover
        ' Same split as the Label7 tooltip, but read from the T1 and T0 fields.
        ToolTip1.Show(Clsmain.GetMsg("WithTax") & Clsmain.GetDis(Math.Round(Val(T1), 2)) & vbNewLine & Clsmain.GetMsg("NotWithTax") & Clsmain.GetDis(Math.Round(Val(T0), 2)), Label8)
    End Sub
End Class
