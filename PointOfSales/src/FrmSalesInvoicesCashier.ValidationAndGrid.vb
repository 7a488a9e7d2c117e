' These are the invoice-entry rules of the cashier sales form, kept as part of the form class.
' They work on the grid of invoice lines and the form's text boxes and combo boxes. Validations
' runs an ordered series of checks before an invoice is accepted, and finishes by recomputing
' totals through SUMTotal. EditInvoice writes the item editor's current values into a grid row,
' and ClearText then resets that editor. FillData and the CellFormatting handler set the row
' colours and images, and IsValis finds an existing plain row that matches a new entry.
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Math
Imports System.Net.Mail
Imports Accounting.ClsMain
Imports BasicData.Clsmain
Imports BasicData.ReportView
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports EInvoiceZatca.ClsMain
Imports Inventory_Stocks.Clsmain
Imports Jofotara
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports Purchases.ClsMain
Imports Reports.PrintClass
Imports Sales.ClsClasses
Imports Zatca

Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Returns a rounded cashback amount for the current invoice, or 0 when it doesn't apply, when
    ''' the mode string matches neither branch, or when anything throws. It applies only if the
    ''' cashback percent is non-zero and the invoice total reaches MinInvoiceDiscount.
    ''' </summary>
    Public Function GetPointCustomer(ByVal T As String)
        Try
            ' Set first, so that a swallowed exception still leaves 0 as the result.
            GetPointCustomer = 0
            If Val(TxtDiscountCashBack.Text) <> 0 And Val(Clsmain.GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then
                If T = "Di" Then
                    ' The base is net minus tax, times the percent. For example, net 115, tax 15
                    ' and 5 percent give (115 - 15) * 5 / 100 = 5.
                    GetPointCustomer = System.Math.Round((Clsmain.GetDisNo(TxtNet.Text) - Clsmain.GetDisNo(TxtTaxTotal.Text)) * Val(TxtDiscountCashBack.Text) / 100, 2)
                ElseIf T = "Po" Then
                    GetPointCustomer = System.Math.Round((Clsmain.GetDisNo(TxtNet.Text) - Clsmain.GetDisNo(TxtTaxTotal.Text)) * Val(TxtDiscountCashBack.Text) / 100, 2)
                    ' The "Po" mode takes the same base and scales it by PointInvoiceDiscount.
                    ' With the 5 above and a factor of 10, it returns 50.
                    GetPointCustomer = System.Math.Round(Val(GetPointCustomer) * Val(PointInvoiceDiscount), 2)
                End If
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Runs its checks in a fixed order. Most failures move focus to the offending control, show a
    ''' message and jump to ENDFUNC, so only the first such failure is reported. A few failures only
    ''' set the result to False and let the remaining checks run.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True

        ' Nothing else is checked until the invoice date parses.
        If IsDate(DTInvoice.Text) Then
        Else
            DTInvoice.Focus()
            Validations = False
            GoTo ENDFUNC
        End If

        ' An invoice with no salesman is let through only when the user has permission 499.
        If CmbNameSalesman.SelectedValue = 0 Then
            If Not ClsPer.HasPermission(PermissionString, 499) Then
                Call MessageBox.Show(Clsmain.GetMsg("SelectSalesmanN"), Clsmain.GetMsg("HeaderRepN"))
                CmbNameSalesman.Focus()
                Validations = False
                GoTo ENDFUNC
            End If
        End If

        ''''''''''''''''''''''COST CENTER'''''''''''''''''''''''
        If SelectCostCenterID = "True" And CostCenterPosID = "0" Then
            ' This failure is reported without a jump, but the rest of the checks sit in the Else
            ' branch, so nothing more runs.
            MessageBox.Show(Clsmain.GetMsg("SelectCostCenter"), Clsmain.GetMsg("HeaderRepN"))
            Validations = False
        Else
            ' For invoice type index 1, a customer must be chosen; an unset or "0" value fails.
            If CmbTypeInvoice.SelectedIndex = 1 Then
                If CmbNameCustomers.SelectedValue = "0" Or CmbNameCustomers.SelectedValue Is Nothing Then
                    Call MessageBox.Show(Clsmain.GetMsg("CmbCustomerN"), Clsmain.GetMsg("HeaderRepN"))
                    CmbNameCustomers.Focus()
                    Validations = False
                    GoTo ENDFUNC
                End If
            End If

            ' For invoice type index 0, a cash fund must be chosen.
            If CmbFund.Text.Trim = "" And CmbTypeInvoice.SelectedIndex = 0 Then
                Call MessageBox.Show(Clsmain.GetMsg("CashFundN"), Clsmain.GetMsg("HeaderRepN"))
                CmbFund.Focus()
                Validations = False
                GoTo ENDFUNC
            End If

            ' A chosen customer's stored tax number replaces whatever was typed, so the format
            ' check below tests the stored value.
            If ClsCust.CustomerID <> 0 Then
                TxtTaxNo.Text = ClsCust.CustomerTaxNo
            End If

            ' An empty tax number skips the format check. A non-empty one must be exactly 15
            ' characters long.
            If TxtTaxNo.Text.Trim <> "" Then
                If Len(TxtTaxNo.Text.Trim) <> 15 Then
                    Call MessageBox.Show(Clsmain.GetMsg("TaxVat15"), Clsmain.GetMsg("HeaderRepN"))
                    TxtTaxNo.Focus()
                    Validations = False
                    GoTo ENDFUNC

                Else

                    ' These substrings can't go out of range, because the length is already known
                    ' to be 15.
                    Dim TaxStart As String = TxtTaxNo.Text.Trim.Substring(0, 1)
                    Dim TaxEnd As String = TxtTaxNo.Text.Trim.Substring(Len(TxtTaxNo.Text.Trim) - 1, 1)

                    ' The first and last characters must both read as 3 through Val. A non-digit
                    ' reads as 0 and fails, so 312345678900003 passes and 412345678900003 does
                    ' not.
                    If Val(TaxStart) <> 3 Or Val(TaxEnd) <> 3 Then
                        Call MessageBox.Show(Clsmain.GetMsg("TaxNoStartEnd"), Clsmain.GetMsg("HeaderRepN"))
                        TxtTaxNo.Focus()
                        Validations = False
                        GoTo ENDFUNC
                    End If

                End If
            End If

            ' When the VAT invoice type value is "020000" and the customer has a tax number, a net
            ' amount above 1000 is rejected and the user is sent to pick another type.
            If CmbTypeInvoiceVat.SelectedValue = "020000" And ClsCust.CustomerTaxNo <> "" Then

                If Val(Clsmain.GetDisNo(TxtNet.Text)) > 1000 Then
                    Call MessageBox.Show(Clsmain.GetMsg("PleaseTypeInvoiceTax"), Clsmain.GetMsg("HeaderRepN"))
                    CmbTypeInvoiceVat.Focus()
                    Validations = False
                    GoTo ENDFUNC

                End If
            End If
            ' The offer check is skipped in transfer mode. A True result here marks the invoice
            ' invalid but doesn't stop the later checks.
            If Not IsTransferMode() Then
                If SelectOfferCustomer() Then
                    Validations = False
                End If
            End If
            ' Loads the start and end of the financial year before the date comparison. The
            ' comparison works on the date control's text.
            CLsYear.GetFinancialYear(FinancialID)
            If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
                Call MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
                DTInvoice.Focus()
                Validations = False
            Else
                ' The e-invoicing settings for the branch are loaded only once the date is inside
                ' the year. The extra checks below apply only when clearance is on and a
                ' production token exists.
                ClsZCsr.GetSettingZacat(BranchID)
                If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                    If DTInvoice.Text > ClsZCsr.CerExpiredDate Or DTInvoice.Text < ClsZCsr.CerStartedDate Then
                        Call MessageBox.Show(Clsmain.GetMsg("CsidExpired"), Clsmain.GetMsg("HeaderRepN"))
                        Validations = False
                        GoTo ENDFUNC
                    End If
                    ' Every listed company field must be non-empty, otherwise the invoice can't be
                    ' issued under clearance.
                    If ClsCom.CompanyName = "" Or ClsCom.CompStreet = "" Or ClsCom.CompBuildingNo = "" Or ClsCom.CompPlotIdNo = "" Or ClsCom.CompCitySubName = "" Or ClsCom.CompCityName = "" Or ClsCom.CompPostalZone = "" Or ClsCom.CompVatNo = "" Or ClsCom.CompCRNNo = "" Then
                        Call MessageBox.Show(Clsmain.GetMsg("CompanyData") & vbNewLine & Clsmain.GetMsg("AllDataCompany"), Clsmain.GetMsg("HeaderRepN"))
                        CmbNameCustomers.Focus()
                        Validations = False
                        GoTo ENDFUNC
                    End If
                    ' For VAT type "010000", a chosen customer must have an address, a tax number
                    ' that differs from the company's, and identification data. A walk-in customer
                    ' must have an address typed in, and a typed tax number that differs from the
                    ' company's.
                    If CmbTypeInvoiceVat.SelectedValue = "010000" Then
                        If CmbNameCustomers.Text.Trim = "" Then
                            Call MessageBox.Show(Clsmain.GetMsg("CustomerData") & vbNewLine & Clsmain.GetMsg("CmbCustomerN"), Clsmain.GetMsg("HeaderRepN"))
                            CmbNameCustomers.Focus()
                            Validations = False
                            GoTo ENDFUNC
                        End If
                        If CmbNameCustomers.SelectedValue <> 0 Then
                            If ClsCust.CustomerAddress = "" Then
                                Call MessageBox.Show(Clsmain.GetMsg("CustomerData") & vbNewLine & Clsmain.GetMsg("Address"), Clsmain.GetMsg("HeaderRepN"))
                                CmbNameCustomers.Focus()
                                Validations = False
                                GoTo ENDFUNC
                            End If
                            If ClsCust.CustomerTaxNo = ClsCom.CompVatNo Then
                                Call MessageBox.Show(Clsmain.GetMsg("CustomerData") & vbNewLine & Clsmain.GetMsg("SameVatNo"), Clsmain.GetMsg("HeaderRepN"))
                                CmbNameCustomers.Focus()
                                Validations = False
                                GoTo ENDFUNC
                            End If
                            If ClsCust.CustomerTypeCodeNo = "---" Or ClsCust.CustomerIdnNo = "" Then
                                Call MessageBox.Show(Clsmain.GetMsg("EnterIndentifyCustomer"), Clsmain.GetMsg("HeaderRepN"))
                                CmbNameCustomers.Focus()
                                Validations = False
                                GoTo ENDFUNC
                            End If
                        Else
                            ' This branch is taken when no customer record is selected (value 0),
                            ' so the typed address and tax number stand in for the record.
                            If TxtAddress.Text = "" Then
                                Call MessageBox.Show(Clsmain.GetMsg("Address"), Clsmain.GetMsg("HeaderRepN"))
                                CmbNameCustomers.Focus()
                                Validations = False
                                GoTo ENDFUNC
                            End If
                            If TxtTaxNo.Text = ClsCom.CompVatNo Then
                                Call MessageBox.Show(Clsmain.GetMsg("SameVatNo"), Clsmain.GetMsg("HeaderRepN"))
                                CmbNameCustomers.Focus()
                                Validations = False
                                GoTo ENDFUNC
                            End If
                        End If
                    End If
                End If

                ' An electronic order that was already saved is handed to HandleOrderAlreadySaved
                ' and rejected. In that case the totals are not recomputed.
                If IsTransferMode() AndAlso IsElectronicOrderAlreadySaved() Then
                    HandleOrderAlreadySaved()
                    Validations = False
                Else
                    ' When a mobile number is required for cash invoices outside transfer mode,
                    ' ShowCustomer is opened once to collect it. If the number is still empty
                    ' afterwards, the invoice fails.
                    If SelectMobile = "True" AndAlso IsTransferMode() = False Then
                        If CmbTypeInvoice.SelectedIndex = 0 Then
                            If TxtMobielNo.Text = "" Then
                                ShowCustomer()
                                If TxtMobielNo.Text = "" Then
                                    Validations = False
                                End If
                            End If
                        End If
                    End If
                    ' Runs whenever this branch is reached, even if an earlier check in the same
                    ' path has already set the result to False.
                    SUMTotal()
                End If
            End If
        End If
' Every GoTo lands here, so the result returned is the value held at the moment of the jump.
ENDFUNC:
    End Function
    ''' <summary>
    ''' Returns True at the first grid row whose OfferItem cell isn't "0". It returns False
    ''' otherwise, or on any exception.
    ''' </summary>
    Public Function GetOfferItems() As Boolean
        GetOfferItems = False
        Try
            For Each ROW1 As DataGridViewRow In DGVINVOICE.Rows
                If ROW1.Cells("OfferItem").Value <> "0" Then
                    GetOfferItems = True
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Asks for confirmation first; only a Yes answer discards the current document through
    ''' NewRecord.
    ''' </summary>
    Private Sub BTNUNDORECORD()
        If (MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                 MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes) Then
            Call NewRecord()
        End If

    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Copies the item editor into the given grid row. When DeleteROW is set, the editor replaces
    ''' the quantity, discount and tax. Otherwise the editor's quantity and discount are added to
    ''' the row's, and the tax is recomputed from the new totals.
    ''' </summary>
    Public Function EditInvoice(ByVal ROW As Integer)
        Try
            DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
            ' A selected batch is appended to the displayed name after " # ", so rows for
            ' different batches of one item show different names.
            If CmbBatchNo.SelectedValue = "" Then
                DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
            Else
                DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text + " # " & CmbBatchNo.SelectedValue
            End If

            DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("Price").Value = System.Math.Round(Val(TxtPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("TaxPerItem").Value = System.Math.Round(Val(TxtTaxPerItem.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text).ToString

            DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = System.Math.Round(Val(TxtCostPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("OtherPrice").Value = System.Math.Round(Val(TxtPriceSalsman.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("TaxCode").Value = TxtTaxCode.Text

            ' Stores the TaxPerOld field, which ClearText resets, alongside the serial, notes and
            ' employee values held for the row.
            DGVINVOICE.Rows(ROW).Cells("AmountVan").Value = Val(TaxPerOld)

            DGVINVOICE.Rows(ROW).Cells("SerialNo").Value = SerialNoR
            DGVINVOICE.Rows(ROW).Cells("NotesItem").Value = NotesItemR

            DGVINVOICE.Rows(ROW).Cells("EmployeeID").Value = EmpID

            ' Replace mode. The line total is quantity times price, and the net is total minus
            ' discount plus tax, where the discount and tax come straight from the editor.
            If DeleteROW <> "" Then
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text).ToString
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = System.Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = System.Math.Round(Val(TxtDiscountItems.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = System.Math.Round(Val(TxtTaxItem.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = System.Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            Else
                ' Accumulate mode, with quantity rounded to 3 places. For example, a row with
                ' quantity 2, price 10 and discount 1 receives quantity 1 and discount 0.5. It
                ' becomes quantity 3, total 30 and discount 1.5.
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) + Val(TxtQty.Text), 3)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = System.Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = System.Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value + Val(TxtDiscountItems.Text)), 4)
                ' The tax is recomputed from the tax percent instead of taken from the editor.
                ' Continuing the example at 15 percent: (30 - 1.5) * 15 * 0.01 = 4.275, which
                ' gives a net of 32.775.
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = System.Math.Round(((Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)) * Val(TxtTaxPerItem.Text)) * 0.01, 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = System.Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            End If

            ' Shows the row's new net on the customer display, and then reloads the item's joined
            ' display for the row's total quantity.
            DisplayLEDCustomerWelcome("P", DGVINVOICE.Rows(ROW).Cells("NetDetails").Value)

            loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value), CmbWarehoseName.SelectedValue, "1", CmbBatchNo.SelectedValue)
            ' Moves the grid selection to the edited row. Any exception earlier leaves the cells
            ' already written as they are.
            DGVINVOICE.CurrentCell = DGVINVOICE(0, ROW)

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Resets the item editor and the row-level extras (serial, notes, employee, TaxPerOld) so that
    ''' the next item starts clean. The unit, warehouse and batch selections are left untouched.
    ''' </summary>
    Public Sub ClearText()

        TxtQty.Text = ""
        TxtPrice.Text = "0"
        TxtDiscountItems.Text = "0"
        TxtNetItems.Text = "0"
        TxtTaxItem.Text = ""
        TxtTaxPerItem.Text = ""

        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        TxtCostPrice.Text = ""
        TxtPriceSalsman.Text = ""
        TxtTaxCode.Text = ""
        SerialNoR = ""
        NotesItemR = ""
        EmpID = 0
        TaxPerOld = 0

    End Sub
    ''' <summary>
    ''' Fills the unit and warehouse display columns from their ID columns, and colours each real
    ''' row. The placeholder new row is skipped.
    ''' </summary>
    Private Sub FillData()
        Dim ROW As DataGridViewRow
        For Each ROW In DGVINVOICE.Rows
            If Not ROW.IsNewRow Then
                ROW.Cells("CmbUnitD").Value = ROW.Cells("UnitID").Value
                ROW.Cells("CmbWare").Value = ROW.Cells("WarehouseID").Value
                ' Offer rows get the first ImageList1 image in the Delete column and a light-green
                ' background. Product rows are pink, and all other rows are white.
                If ROW.Cells("OfferItem").Value <> "0" Then
                    ROW.Cells("Delete").Value = ImageList1.Images(0)
                    ROW.DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    If ROW.Cells("ProductItem").Value <> "0" Then
                        ROW.DefaultCellStyle.BackColor = Color.Pink
                    Else
                        ROW.DefaultCellStyle.BackColor = Color.White
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' In transfer mode, the Delete column's image is replaced by a greyed copy, taken from the
    ''' cell value or else from the column's default image.
    ''' </summary>
    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            If IsTransferMode() Then
                'Transfer mode: items cannot be deleted, so the delete button is shown disabled
                If e.RowIndex >= 0 AndAlso DGVINVOICE.Columns.Contains("Delete") AndAlso e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                    e.CellStyle.BackColor = Color.Gainsboro
                    e.CellStyle.SelectionBackColor = Color.Gainsboro
                    Dim originalImage = TryCast(e.Value, Image)
                    If originalImage Is Nothing Then originalImage = TryCast(DGVINVOICE.Columns("Delete"), DataGridViewImageColumn).Image
                    If originalImage IsNot Nothing Then
                        e.Value = ToolStripRenderer.CreateDisabledImage(originalImage)
                        e.FormattingApplied = True
                    End If
                End If
            End If
            ' Runs for every formatted cell and styles the "S" column dark blue with white text.
            ' For header cells, RowIndex is -1, so the row lookup throws and the exception is
            ' swallowed.
            DGVINVOICE(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
            DGVINVOICE(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.ForeColor = Color.White
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns the row index, as a string, of the first plain row whose item, unit, warehouse and
    ''' batch cells equal the four arguments. It returns "" when no row matches or on an exception.
    ''' </summary>
    Public Function IsValis(ByVal It As String, ByVal Un As String, ByVal Wr As String, ByVal Ba As String) As String
        Try
            IsValis = ""
            For Each Rows As DataGridViewRow In DGVINVOICE.Rows
                ' Only plain rows can match: not an offer, not a product, St not "1", and SNo
                ' equal to "0".
                If Rows.Cells("OfferItem").Value = "0" And Rows.Cells("ProductItem").Value = "0" And Rows.Cells("St").Value <> "1" And Rows.Cells("SNo").Value = "0" Then
                    If Rows.Cells("ItemID").Value = It And Rows.Cells("UnitID").Value = Un And
                       Rows.Cells("WareHouseID").Value = Wr _
                        And Rows.Cells("BatchNo").Value = Ba Then
                        ' The first match wins, so the lowest-indexed matching row is returned
                        ' when duplicates exist.
                        IsValis = Rows.Cells("ItemID").RowIndex.ToString
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

End Class
