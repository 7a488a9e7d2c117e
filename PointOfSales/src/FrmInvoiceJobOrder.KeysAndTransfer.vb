' Handles keyboard navigation and search shortcuts for a job-order invoice form, and also its
' totals, transfer to a sales invoice, cashier receipt printing and an audit text. Most KeyUp
' handlers move focus on Enter along a data-entry chain of customer, salesman, item, unit,
' warehouse, quantity, price, tax and the add button, skipping controls that are disabled or
' hidden. The Control key opens a search dialog whose result fills the form. For multi-row item
' picks, the handlers replay the manual sequence of item-leave, unit commit and add-item for each
' row. Printing either previews through the report form or prints straight to a cashier printer,
' depending on a registry setting.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Globalization
Imports CrystalDecisions.CrystalReports.Engine
Imports EInvoiceZatca
Imports BasicData
Imports Reports
Partial Public Class FrmInvoiceJobOrder
    Inherits Form

    Private Sub CmbNameCustomers_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameCustomers.KeyUp
        ' Each failing statement is skipped and execution carries on, so a missing grid column
        ' below only leaves that one box unchanged.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter returns to the first tab before moving focus, because the next control may
                ' sit on that page.
                Me.TabControl2.SelectedIndex = 0
                If CmbNameSalesman.Enabled = True Then
                    CmbNameSalesman.Focus()
                Else
                    CmbItemNo.Focus()
                End If
            Case Keys.ControlKey
                Dim frm As New FrmSearchCustomerAll
                ' The search dialog receives the invoice-type index so it can filter its customer
                ' list; the form is modal, so everything after ShowDialog runs once it closes.
                frm.GETTypeNO(CmbTypeInvoice.SelectedIndex)
                frm.ShowDialog()
                ' An empty CustSearchNo means the dialog closed without a pick, and then the
                ' current customer fields are left as they were.
                If frm.CustSearchNo.Trim <> "" Then
                    Me.CmbNameCustomers.SelectedValue = frm.CustSearchNo
                    Me.CmbNameCustomers.Text = frm.CustSearchName
                    Me.TxtTaxNo.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("TaxNo").Value.ToString
                    Me.TxtAddress.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("PCAddress").Value.ToString
                    Me.TxtCardNo.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("CardNo").Value.ToString
                    Me.TxtMobielNo.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("Mobile").Value.ToString
                    Me.TxtEmailCus.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("Email").Value.ToString
                    Me.TxtIdNo.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("IdnitityNo").Value.ToString
                    Me.TxtBulidNo.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("PCBulidNo").Value.ToString
                    Me.TxtSubNo.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("PCExtraNo").Value.ToString
                    Me.TxtDist.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("PCIDistrict").Value.ToString
                    Me.TxtZip.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("Zip").Value.ToString
                    ' A DBNull or zero CountryID is stored as the text "0", so later code always
                    ' sees a numeric string; for example a blank cell gives Val("") = 0 and so
                    ' "0".
                    If IsDBNull(frm.DGVINVOICE.SelectedRows.Item(0).Cells("CountryID").Value) OrElse Val(frm.DGVINVOICE.SelectedRows.Item(0).Cells("CountryID").Value.ToString) = 0 Then
                        Me.TxtCountryID.Text = "0"
                    Else
                        Me.TxtCountryID.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("CountryID").Value.ToString
                    End If
                    If IsDBNull(frm.DGVINVOICE.SelectedRows.Item(0).Cells("CityID").Value) OrElse Val(frm.DGVINVOICE.SelectedRows.Item(0).Cells("CityID").Value.ToString) = 0 Then
                        Me.TxtCityID.Text = "0"
                    Else
                        Me.TxtCityID.Text = frm.DGVINVOICE.SelectedRows.Item(0).Cells("CityID").Value.ToString
                    End If
                    ' Going through Val turns a blank or non-numeric identity type into "0", and
                    ' "3" stays "3".
                    Me.TxtTypeIdnitityNo.Text = Val(frm.DGVINVOICE.SelectedRows.Item(0).Cells("TypeIdnitityNo").Value.ToString).ToString
                End If
                Me.CmbNameCustomers.Focus()
        End Select
    End Sub

    Private Sub CmbTypeInvoice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.DTBook.Focus()
        End Select
    End Sub

    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Me.CmbItemName.Text.Trim = "" Then CmbItemName.Focus() Else CmbUnitName.Focus()
            Case Keys.ControlKey
                If Me.CmbItemName.Text.Trim <> "" Then
                    Dim frm As New FrmSearchItemsAll
                    ' The typed name is passed as the search text with an empty item number; the
                    ' number-based search in the item-number handler passes the arguments the
                    ' other way round.
                    frm.GETITEMSNO(Me.CmbItemName.Text, "")
                    frm.ShowDialog()
                    ' Rows in table "T" mean the dialog returned several chosen lines; each is
                    ' added as its own invoice line instead of only filling the entry boxes.
                    If frm.TbI.Tables("T").Rows.Count > 0 Then
                        For i = 0 To frm.TbI.Tables("T").Rows.Count - 1
                            Me.CmbItemNo.Text = frm.TbI.Tables("T").Rows(i)("ItemIDI").ToString
                            ' Each row replays manual entry: setting the item number and running
                            ' the Leave handler loads the item, then the unit is set and its
                            ' commit handler runs, and only then are warehouse, batch and quantity
                            ' filled before BtnAddItem_Click adds the line.
                            CmbItemNo_Leave(sender, e)
                            Me.CmbUnitName.SelectedValue = frm.TbI.Tables("T").Rows(i)("UnitIDI").ToString
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                            Me.CmbWarehoseName.SelectedValue = frm.TbI.Tables("T").Rows(i)("WarehouseIDI").ToString
                            Me.CmbBatchNo.Text = frm.TbI.Tables("T").Rows(i)("BatchNoI").ToString
                            Me.TxtQty.Text = Val(frm.TbI.Tables("T").Rows(i)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        ' With no multi-row result, a blank ItemSearchNo means nothing was picked
                        ' and focus stays on the name box.
                        If frm.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            Me.CmbItemNo.Text = frm.ItemSearchNo
                            Me.CmbItemName.Text = frm.ItemSearchName
                            Me.CmbUnitName.Focus()
                            Me.CmbWarehoseName.SelectedValue = frm.WareSearchNo
                            ' In this single-pick path the batch is set through SelectedValue,
                            ' while the multi-row loop sets CmbBatchNo.Text.
                            Me.CmbBatchNo.SelectedValue = frm.BacthSearchNo
                        End If
                    End If
                End If
        End Select
    End Sub

    Private Sub TxtTaxItem_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTaxItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter prefers the tax-percentage box when shown, then an editable net-amount
                ' box, and otherwise goes straight to the add button.
                If Me.TxtTaxPerItem.Visible = True Then
                    Me.TxtTaxPerItem.Focus()
                Else
                    If Me.TxtNetItems.ReadOnly = False Then
                        TxtNetItems.Focus()
                    Else
                        Me.BtnAddItem.Focus()
                    End If
                End If
            Case Keys.ControlKey
                ' The Control key shows or hides the per-item tax percentage and its label
                ' together, only while BtnSave is enabled.
                If Me.BtnSave.Enabled = True Then
                    If Me.TxtTaxPerItem.Visible = True Then
                        Me.LblPerTax.Visible = False : Me.TxtTaxPerItem.Visible = False
                    Else
                        Me.LblPerTax.Visible = True : Me.TxtTaxPerItem.Visible = True
                    End If
                End If
        End Select
    End Sub

    Private Sub TxtQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Val returns 0 for empty or non-numeric text, so any quantity of zero or less, or
                ' unreadable text, keeps focus on the quantity box.
                If Val(Me.TxtQty.Text) <= 0 Then TxtQty.Focus() Else Me.TxtPrice.Focus()
        End Select
    End Sub

    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' When GetUnitBarcode returns 1, focus moves to the unit without the empty check;
                ' both remaining cases also reach the unit box unless the item number is blank.
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                Else
                    If Me.CmbItemNo.Text.Trim = "" Then CmbItemNo.Focus() Else CmbUnitName.Focus()
                End If
            Case Keys.ControlKey
                If Me.CmbItemNo.Text.Trim <> "" Then
                    Dim frm As New FrmSearchItemsAll
                    frm.GETITEMSNO("", Me.CmbItemNo.Text)
                    frm.ShowDialog()
                    If frm.TbI.Tables("T").Rows.Count > 0 Then
                        ' Same replay loop as in the item-name search: leave handler, unit commit,
                        ' then warehouse, batch, quantity and add, once per returned row.
                        For i = 0 To frm.TbI.Tables("T").Rows.Count - 1
                            Me.CmbItemNo.Text = frm.TbI.Tables("T").Rows(i)("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            Me.CmbUnitName.SelectedValue = frm.TbI.Tables("T").Rows(i)("UnitIDI").ToString
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                            Me.CmbWarehoseName.SelectedValue = frm.TbI.Tables("T").Rows(i)("WarehouseIDI").ToString
                            Me.CmbBatchNo.Text = frm.TbI.Tables("T").Rows(i)("BatchNoI").ToString
                            Me.TxtQty.Text = Val(frm.TbI.Tables("T").Rows(i)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else

                        If frm.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                        Else
                            Me.CmbItemNo.Text = frm.ItemSearchNo
                            Me.CmbItemName.Text = frm.ItemSearchName
                            Me.CmbUnitName.Focus()
                            Me.CmbWarehoseName.SelectedValue = frm.WareSearchNo
                            Me.CmbBatchNo.SelectedValue = frm.BacthSearchNo
                        End If
                    End If
                End If
        End Select
    End Sub

    Private Sub CmbUnitName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Skips the warehouse combo when it is disabled and jumps to the quantity.
                If CmbWarehoseName.Enabled = False Then
                    TxtQty.Focus()
                Else
                    Me.CmbWarehoseName.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Despite its name this filters keys for TxtLoan: digits (48–57), the period (46), Backspace
    ''' and the percent sign (37) pass, and every other key is swallowed by setting Handled.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtLoan.KeyPress
        Try
            If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then

            Else
                If (Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = Keys.Back) Then

                Else
                    If (Asc(e.KeyChar) = 37) Then

                    Else
                        e.Handled = True

                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TxtLoan_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtLoan.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.TxtPayment.Focus()
        End Select
    End Sub

    Private Sub CmbFund_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbFund.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter goes to the salesman if enabled, otherwise to the cost center if enabled,
                ' otherwise to the item number.
                If CmbNameSalesman.Enabled = False Then
                    If CmbCostCenter.Enabled = False Then
                        Me.CmbItemNo.Focus()
                    Else
                        Me.CmbCostCenter.Focus()
                    End If
                Else
                    Me.CmbNameSalesman.Focus()
                End If

            Case Keys.ControlKey
                ' The selected fund is saved before the combo is refilled, because refilling
                ' replaces the list and would otherwise drop the selection.
                Dim FN As Integer = CmbFund.SelectedValue
                ' The display column depends on the UI language; for any language other than these
                ' two the combo is not refilled, but the saved value is still restored.
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                End If
                CmbFund.SelectedValue = FN
        End Select
    End Sub

    Private Sub TxtSalesmanNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSalesmanNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.TabControl1.SelectedIndex = 0 : Me.CmbItemNo.Focus()
        End Select
    End Sub

    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' The final Focus call wins, so TxtContractNo is the control that ends up focused
                ' after Enter.
                If CmbNameSalesman.SelectedValue <> 0 Then TxtSalesmanNo.Focus() Else Me.CmbItemNo.Focus()
                Me.TxtContractNo.Focus() : Exit Sub
            Case Keys.ControlKey
                Dim frm As New FrmSearchData
                frm.Frm = "26"
                frm.ShowDialog()
                ' NOR is "0" when the search form closes without a choice, and then the current
                ' salesman is kept.
                If frm.NOR <> "0" Then Me.CmbNameSalesman.SelectedValue = frm.NOR

                Exit Sub
        End Select
    End Sub
    Private Sub BtnTransfer_Click(sender As Object, e As EventArgs) Handles BtnTransfer.Click
        TrasferToInvoice()
    End Sub
    ''' <summary>
    ''' Opens a new sales invoice window for the current record, after warning if an invoice already
    ''' exists for this booking and refusing if a sales invoice window is already open.
    ''' </summary>
    Function TrasferToInvoice()
        Try
            Dim BookNum As String = ""
            ' GetReturnNo runs first; if TxtID is still empty afterwards, there is no record to
            ' transfer.
            GetReturnNo()
            If TxtID.Text = "" Then Exit Function
            If BtnTransfer.Enabled Then
                ' Looks up an existing InvoiceID in AllInvoices for this branch and financial
                ' period with FrmValue 9 and BookingID equal to the displayed number; Val turns a
                ' missing result into 0, so BookNum is "0" when nothing has been issued yet.
                BookNum = Val(Clsmain.GetEnter10("AllInvoices", "InvoiceID", "BranchID", ModPointOfSales.BranchID, "FinancialID", ModPointOfSales.FinancialID, "FrmValue", "9", "BookingID", TxtInvoiceNo.Text))
                If BookNum <> "0" Then
                    ' If an invoice already exists, its number is shown and the transfer goes on
                    ' only when the user answers Yes.
                    If MessageBox.Show(Clsmain.GetMsg("QuTrnsferBook") + BookNum + ChrW(13) + ChrW(10) + Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> Windows.Forms.DialogResult.Yes Then Exit Function
                End If
                Dim f As New FrmSalesInvoices

                ' A stored width of "0" means none is saved, so the form keeps its designer width.
                If (Clsmain.GetSizeWForm("Sales") <> "0") Then f.Width = Clsmain.GetSizeWForm("Sales")
                ' Only one sales invoice window may be open; an existing one is brought forward
                ' and the new, unshown instance is discarded.
                For Each ch As Form In Application.OpenForms
                    If ch.Name.Equals("FrmSalesInvoices") Then
                        ch.BringToFront()
                        MessageBox.Show(Clsmain.GetMsg("SalesInvoiceFound"), Clsmain.GetMsg("HeaderRepN"))
                        Exit Function
                    End If
                Next
                ' The record id is stored in BookNo before Show, so it is already set when the new
                ' window loads as an MDI child of this form's parent.
                BookNo = TxtID.Text
                f.MdiParent = Me.MdiParent
                f.Show()

            End If

        Catch ex As Exception

        End Try
    End Function

    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        Try
            ' Fund rules apply only while the record is editable, that is while BtnSave is
            ' enabled.
            If BtnSave.Enabled = True Then
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    ' For invoice type 0, a configured cashier fund is applied and locked; with
                    ' CashierPosID "0" the user picks the fund freely.
                    If CashierPosID <> "0" Then
                        If X = False Or CmbFund.Text = "" Then CmbFund.SelectedValue = CashierPosID
                        Me.CmbFund.Enabled = False
                    Else
                        Me.CmbFund.Enabled = True
                    End If
                Else
                    ' For every other invoice type the payment is cleared and the fund locked, so
                    ' the full amount remains in the remaining balance.
                    Me.TxtPayment.Text = 0
                    Me.CmbFund.Enabled = False
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TimeBook_KeyUp(sender As Object, e As KeyEventArgs) Handles TIBook.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbFund.Enabled = True Then CmbFund.Focus() Else Me.CmbNameCustomers.Focus()
        End Select
    End Sub

    Private Sub TxtPayment_TextChanged(sender As Object, e As EventArgs) Handles TxtTotals.TextChanged, TxtTaxTotal.TextChanged, TxtPayment.TextChanged, TxtLoan.TextChanged
        ' Remaining = totals + tax + loan − payment, rounded to two places; for example 100 + 15 +
        ' 0 − 50 gives 65. It is recalculated whenever any of the four boxes changes. Each box is
        ' read through GetDisNo and the result is formatted with GetDis.
        Me.TxtRemain.Text = Clsmain.GetDis(Math.Round(Val(Clsmain.GetDisNo(Me.TxtTotals.Text)) + Val(Clsmain.GetDisNo(Me.TxtTaxTotal.Text)) + Val(Clsmain.GetDisNo(Me.TxtLoan.Text)) - Val(Clsmain.GetDisNo(Me.TxtPayment.Text)), 2))
    End Sub
    Private Sub BtnCashier_Click(sender As Object, e As EventArgs) Handles BtnCashier.Click
        BTNPRINTEDC()
    End Sub
    Private Sub BTNPRINTEDC()
        Try
            ' No receipt is printed until a record is loaded.
            If Me.TxtID.Text = "" Then Exit Sub

            ' The registry flag decides between an on-screen preview, when "False", and a silent
            ' print to the cashier printer, for any other value.
            If Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ChprintCashier") = "False" Then

                Dim sqlst As String = ""
                Dim ds As New DSReport()
                Dim InvoiceCode As Long
                ' The id is parsed as a Long and written in invariant culture, so only a whole
                ' number reaches the query text; anything else ends the method.
                If Not Long.TryParse(Me.TxtID.Text, InvoiceCode) Then Exit Sub
                ' ProductItem = '0' limits the receipt to rows with that flag value.
                sqlst = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & InvoiceCode.ToString(CultureInfo.InvariantCulture) & "  and BranchID='" & BranchID & "' and ProductItem='0'"
                Dim PathRpt As String = ""
                Dim SubCompname As String = ""
                If currentLanguage = "ar-Sa" Then
                    PathRpt = Application.StartupPath & "\SalesInvoicesCashBook.rpt"
                    ' Header text: company name, branch name, address, VAT number and commercial
                    ' registration number on separate lines, with Arabic labels here and English
                    ' labels in the other branch.
                    SubCompname = ClsCom.CompNameArb & vbCrLf & ClsCom.ComBranchNameArb & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "رقم السجل الضريبي : " & ClsCom.CompVatNo & vbCrLf & "رقم السجل التجاري : " & ClsCom.CompCRNNo
                ElseIf currentLanguage = "en-Us" Then
                    PathRpt = Application.StartupPath & "\SalesInvoicesCashBookEng.rpt"
                    SubCompname = ClsCom.CompNameEng & vbCrLf & ClsCom.ComBranchNameEng & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "VAT No : " & ClsCom.CompVatNo & vbCrLf & "CRN No : " & ClsCom.CompCRNNo
                End If
                Dim OBJC As New ClsReport
                OBJC.SetvaluesForReport(sqlst, ds, PathRpt, "ViewAllInvoice_InvoiceDetails")
                Dim frm As New FrmMainReport
                ' The detail key joins a fixed prefix, the branch code and the displayed invoice
                ' number with an underscore.
                frm.FrmValueDetials = "ReturnJobOrderNo" & BranchCodeNo & "_" & Me.TxtInvoiceNo.Text
                Dim Footer As String = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")
                frm.GetValue(11, SubCompname, Footer, "", "")
                frm.Show()

            Else
                Dim sqlst As String = ""
                ' The direct-print branch fills its own dataset with two parameterized queries on
                ' one connection: invoice lines, then company data.
                Using Con As New SqlConnection(SqlConstring)
                    Dim ds As New DSReport
                    sqlst = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode  and BranchID=@BranchID and ProductItem='0'"
                    Dim SqlAdp As New SqlDataAdapter(sqlst, Con)
                    SqlAdp.SelectCommand.Parameters.AddWithValue("@InvoiceCode", Me.TxtID.Text)
                    SqlAdp.SelectCommand.Parameters.AddWithValue("@BranchID", ModPointOfSales.BranchID)
                    SqlAdp.Fill(ds, "ViewAllInvoice_InvoiceDetails")
                    ' Branch values override company ones: a non-null branch image replaces
                    ' CIImage, a non-empty branch VAT number replaces CIVATNo, and the branch
                    ' phone and fax are appended to the company ones with " - ".
                    sqlst = "SELECT CompanyCode,CountryID,CityID,Phone +' - '+ (Select BWPhone from BranchsAndWarehouse where BWCode=@BranchID) as Phone,Fax +' - ' +(Select BWFax from BranchsAndWarehouse where BWCode=@BranchID) as Fax,Emails,PBox,Case when (Select BWImage from BranchsAndWarehouse where BWCode=@BranchID) IS NOT Null then (Select BWImage from BranchsAndWarehouse where BWCode=@BranchID) else CIImage End  as CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng as CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,Case When (Select BWVatNo from BranchsAndWarehouse where BWCode=@BranchID)='' then CIVATNo else (Select BWVatNo from BranchsAndWarehouse where BWCode=@BranchID) End as CIVATNo FROM ViewCompanyData"
                    Dim SqlAdp1 As New SqlDataAdapter(sqlst, Con)
                    SqlAdp1.SelectCommand.Parameters.AddWithValue("@BranchID", ModPointOfSales.BranchID)
                    SqlAdp1.Fill(ds, "ViewCompanyData")
                    Dim PathRpt As String = ""
                    Dim SubCompname As String = ""
                    Dim Footer As String = ""
                    If currentLanguage = "ar-Sa" Then
                        PathRpt = Application.StartupPath & "\SalesInvoicesCashBook.rpt"
                        SubCompname = ClsCom.CompNameArb & vbCrLf & ClsCom.ComBranchNameArb & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "رقم السجل الضريبي : " & ClsCom.CompVatNo & vbCrLf & "رقم السجل التجاري : " & ClsCom.CompCRNNo
                    ElseIf currentLanguage = "en-Us" Then
                        PathRpt = Application.StartupPath & "\SalesInvoicesCashBookEng.rpt"
                        SubCompname = ClsCom.CompNameEng & vbCrLf & ClsCom.ComBranchNameEng & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "VAT No : " & ClsCom.CompVatNo & vbCrLf & "CRN No : " & ClsCom.CompCRNNo
                    End If
                    Footer &= Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")
                    ' If the language is neither of the two handled, PathRpt stays empty, Load
                    ' fails and the outer Catch shows the error.
                    Report.Load(PathRpt)
                    Report.SetDataSource(ds)
                    ModPointOfSales.paramFields = Report.DataDefinition.ParameterFields
                    ModPointOfSales.SetParameter(ModPointOfSales.paramFields, "Per", 0)
                    ModPointOfSales.SetParameter(ModPointOfSales.paramFields, "Per1", SubCompname)
                    ModPointOfSales.SetParameter(ModPointOfSales.paramFields, "Per2", Footer)
                    ' A failure while setting the User parameter is ignored, so printing still
                    ' continues.
                    Try
                        ModPointOfSales.SetParameter(ModPointOfSales.paramFields, "User", UserNameEnter)
                    Catch ex As Exception
                    End Try

                    Report.PrintOptions.NoPrinter = False
                    Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier")
                    ' Prints one collated copy; page arguments 0 and 0 print the whole report on
                    ' the printer named in the registry.
                    Report.PrintToPrinter(1, True, 0, 0)

                End Using
            End If

        Catch ex As Exception
            ' Unlike the transfer routine, print errors are shown to the user.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub TxtNetItems_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNetItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.BtnAddItem.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' When the net amount is editable, the unit price is worked back from a tax-inclusive net.
    ''' </summary>
    Private Sub TxtNetItems_Leave(sender As Object, e As EventArgs) Handles TxtNetItems.Leave
        If Me.TxtNetItems.ReadOnly = False Then
            If Val(Me.TxtQty.Text) > 0 Then
                Dim Net As String = Math.Round(Val(Me.TxtNetItems.Text), 4)
                ' Tax removed from a gross amount: Net − Net / (1 + rate/100). Example: net 115 at
                ' 15 gives 115 − 100 = 15.
                Dim Tax As String = Math.Round(Val(Net) - Val(Net) / (Val(Me.TxtTaxPerItem.Text) * 0.01 + 1), 4)
                ' Price = (net − tax) / quantity, so 100 over a quantity of 2 gives 50. The
                ' quantity is known to be above zero here, so there is no division by zero.
                Dim Price As String = Math.Round((Val(Net) - Val(Tax)) / Val(Me.TxtQty.Text), 4)
                ' Setting 0 first makes the next assignment a real text change even when the price
                ' is the same, so TextChanged fires again.
                Me.TxtPrice.Text = 0
                Me.TxtPrice.Text = Math.Round(Val(Price), 4)
            Else
                Me.TxtPrice.Text = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a multi-line text listing who created records for the displayed number in this branch
    ''' (TypeForm 219), one line per row with user name, date and time; it returns an empty string
    ''' when there are no rows.
    ''' </summary>
    Public Function GetDataSendSMS() As String
        Dim MSG As String = ""
        Using Con As New SqlConnection(SqlConstring)
            If Con.State = ConnectionState.Closed Then Con.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Con
            cmd.CommandText = "Select * from ViewAllTranUser where BranchID=@BranchID and No=@No and TypeForm=219"
            cmd.Parameters.AddWithValue("@BranchID", BranchID)
            cmd.Parameters.AddWithValue("@No", Me.TxtInvoiceNo.Text)
            Dim reder As SqlDataReader
            reder = cmd.ExecuteReader()
            While reder.Read()
                ' The first row starts the text and each later row is added after a CR+LF, so
                ' there is no leading or trailing line break.
                If MSG = "" Then
                    MSG = ("المستخدم : " & reder("UserName").ToString & " | التاريخ : " & reder("DateCreate").ToString & " " & reder("TimeCreate").ToString)
                Else
                    MSG &= ("" & ChrW(13) & ChrW(10) & "المستخدم : " & reder("UserName").ToString & " | التاريخ : " & reder("DateCreate").ToString & " " & reder("TimeCreate").ToString)
                End If
            End While
            cmd.Dispose()
            reder.Close()

        End Using
        Return MSG
    End Function

End Class
