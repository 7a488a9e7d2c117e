' Switches the sales invoice form between browse mode and edit mode, starts new invoices, and
' refreshes the lines of a repeated invoice against current costs and stock. NEWRECORD clears
' everything, including the detail table TbD. NEWRECORD1 keeps TbD's rows and only resets header
' labels. Both fetch new numbers, call BtnEnableFalse to enter edit mode, then GetTypeIn and
' GetDateTypeIn to set the invoice type and payment fields. NEWRECORD1 then re-prices the kept
' rows from UnitsItems and trims them to available stock. The shared field X, the permission
' checks and the POS-assigned salesman, cost center and fund decide which controls are preset or
' locked.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports EInvoiceZatca

Imports SpanapiWrapper
Imports ECRLIB

Partial Public Class FrmSalesInvoices
    Inherits System.Windows.Forms.Form

#Region "Enable_DesableFalse"
    ''' <summary>
    ''' Browse mode: only navigation and print buttons are usable, every text box and combo box is
    ''' disabled, and the grid fills the form. SetThisFormPermissions runs after the buttons are
    ''' enabled, so whatever it sets on them is their final state.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()

        TabControl1.SelectedIndex = 0
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnCashier.Enabled = True
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        BtnRepetInvoice.Enabled = True
        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        SetThisFormPermissions()
        ExpInvoice.Enabled = True
        TxtTime.Enabled = False
        TxtCostPrice.Visible = False
        TxtPriceSalsman.Visible = False
        LblPriceSalesman.Visible = False
        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        DeleteROW = ""
        Panel4.Enabled = True
        LblQtyBouns.Visible = False
        TxtBounsQty.Visible = False

        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        TxtPreparaNo.Enabled = False
        TxtQutNo.Enabled = False
        TxtBookID.Enabled = False
    End Sub

    ''' <summary>
    ''' Edit mode, the mirror of BTNENABLEDTRUE: only Save and Undo are usable, inputs are enabled
    ''' and then narrowed by permissions and POS assignments, and ClearText runs last.
    ''' </summary>
    Private Sub BtnEnableFalse()

        TabControl1.SelectedIndex = 0
        BtnSave.Enabled = True
        BtnUndo.Enabled = True

        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnCashier.Enabled = False
        BtnRepetInvoice.Enabled = False
        FrmCashierSendEmail.Enabled = False
        FrmInvoiceSendEmail.Enabled = False
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        BTNCONTRALFALSE()
        EnableTrueTextBox(Me)
        ExpInvoice.Enabled = False
        ' Without permission 497 the invoice type is locked to its first entry.
        If ClsPer.HasPermission(PermissionString, 497) = "False" Then
            CmbTypeInvoice.Enabled = False
            CmbTypeInvoice.SelectedIndex = 0
        End If
        ' Without permission 800 the price list is locked and the price cannot be typed.
        If ClsPer.HasPermission(PermissionString, 800) = False Then
            CmbPrice.Enabled = False
            TxtPrice.ReadOnly = True
        Else
            TxtPrice.ReadOnly = False
        End If


        If ClsPer.HasPermission(PermissionString, 608) = True Then
            TxtNetItems.ReadOnly = False
        Else
            TxtNetItems.ReadOnly = True
        End If

        If ClsPer.HasPermission(PermissionString, 413) = False Then
            TxtDiscountItems.ReadOnly = True
            TxtDiscountAmount.ReadOnly = True
            TxtDiscountPer.ReadOnly = True
        End If
        ' Bonus quantity and both dates are enabled exactly when the matching permission is
        ' present.
        TxtBounsQty.Enabled = ClsPer.HasPermission(PermissionString, 659)
        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, 764)
        DTDue.Enabled = ClsPer.HasPermission(PermissionString, 764)

        TxtInvoiceNo.Enabled = False
        TxtTime.Enabled = False
        TxtTaxPerItem.ReadOnly = True
        TxtCostPrice.Visible = False
        TxtPriceSalsman.Visible = False
        LblPriceSalesman.Visible = False
        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        Panel4.Enabled = False
        ' A POS-assigned salesman other than "0" is preselected only when X is False, and the
        ' combo stays locked even when X is True. Without an assignment the value is reset to 0
        ' and the combo stays editable. Cost center and fund below follow the same pattern.
        If SalesmanPosID <> "0" Then
            If X = False Then
                CmbNameSalesman.SelectedValue = SalesmanPosID
            End If

            CmbNameSalesman.Enabled = False
        Else
            If X = False Then
                CmbNameSalesman.SelectedValue = 0
            End If
        End If
        If CostCenterPosID <> "0" Then
            If X = False Then
                CmbCostCenter.SelectedValue = CostCenterPosID
            End If
            CmbCostCenter.Enabled = False
        Else
            If X = False Then
                CmbCostCenter.SelectedValue = 0
            End If
        End If
        If CashierPosID <> "0" Then
            If X = False Then
                CmbFund.SelectedValue = CashierPosID
            End If

            CmbFund.Enabled = False
        Else
            If X = False Then
                ' Unlike salesman and cost center, the fund falls back to its first entry rather
                ' than to value 0.
                CmbFund.SelectedIndex = 0
            End If
        End If
        LblQtyBouns.Visible = False
        TxtBounsQty.Visible = False

        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        TxtPreparaNo.Enabled = False
        TxtQutNo.Enabled = False
        TxtBookID.Enabled = False
        ClearText()

    End Sub
#End Region
#Region "Save"
    ''' <summary>
    ''' Any nonzero quotation number shows the quotation field and label; otherwise the preparation
    ''' number field is shown. Empty or non-numeric text gives Val = 0, which selects the
    ''' preparation field.
    ''' </summary>
    Public Sub ShowTypeDoc()
        If Val(TxtQutNo.Text) <> 0 Then
            LblDocType.Text = GetMsg("QuNo")
            TxtPreparaNo.Visible = False
            TxtQutNo.Visible = True
        Else
            LblDocType.Text = GetMsg("PerNo")
            TxtPreparaNo.Visible = True
            TxtQutNo.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Recursive and depth-first, so text boxes and combo boxes inside nested containers and tab
    ''' pages are also disabled. CmbPrice ends disabled whether or not it was reached.
    ''' </summary>
    Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctl As Control In root.Controls
            EnableFalseTextBox(ctl)
            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).Enabled = False
            End If
            If TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).Enabled = False
            End If
        Next

        CmbPrice.Enabled = False


    End Sub
    ''' <summary>
    ''' Enables every nested text box and combo box, then disables again the text boxes placed
    ''' directly on TabPage1. Combo boxes there stay enabled.
    ''' </summary>
    Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctl As Control In root.Controls
            EnableTrueTextBox(ctl)
            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).Enabled = True
            End If
            If TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).Enabled = True
            End If
        Next
        For Each o As Control In TabPage1.Controls

            If TypeOf o Is TextBox Then
                DirectCast(o, TextBox).Enabled = False
            End If


        Next
        ' With X True and the second invoice type selected, the payment method stays locked after
        ' the blanket enable.
        If X = True Then
            If CmbTypeInvoice.SelectedIndex = 1 Then
                CmbPayments.Enabled = False
            End If
        End If

    End Sub
    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub

    ''' <summary>
    ''' A TypeIn of 1 selects the first invoice type with payment TypeInPay. A TypeIn of 2 selects
    ''' the second type with the first payment entry. Any other value leaves the type as it is and
    ''' only sets the payment.
    ''' </summary>
    Sub GetTypeIn()
        If TypeIn = 1 Then
            CmbTypeInvoice.SelectedIndex = 0
            CmbPayments.SelectedIndex = TypeInPay

        ElseIf TypeIn = 2 Then
            CmbTypeInvoice.SelectedIndex = 1
            CmbPayments.SelectedIndex = 0
        Else
            CmbPayments.SelectedIndex = TypeInPay

        End If
    End Sub
    ''' <summary>
    ''' Acts only in edit mode, because it tests BtnSave.Enabled, so it must run after
    ''' BtnEnableFalse. Type index 0 uses a fund with a selectable payment method. Any other type
    ''' forces the first payment entry, calls DueDataCustomer, and shows the due date in place of
    ''' the fund.
    ''' </summary>
    Sub GetDateTypeIn()
        Try

            If BtnSave.Enabled = True Then
                If CmbTypeInvoice.SelectedIndex = 0 Then


                    If CashierPosID <> "0" Then
                        ' The assigned fund is written when X is False, or when the fund is still
                        ' blank.
                        If (X = False Or CmbFund.Text = "") Then

                            CmbFund.SelectedValue = CashierPosID
                        End If

                        CmbFund.Enabled = False
                    Else
                        CmbFund.Enabled = True
                        ' The count check is needed because setting SelectedIndex to 0 on an empty
                        ' combo box throws.
                        If CmbFund.Items.Count > 0 Then CmbFund.SelectedIndex = 0
                    End If


                    CmbPayments.Enabled = True
                Else

                    CmbPayments.SelectedIndex = 0
                    CmbPayments.Enabled = False
                    DueDataCustomer()

                End If
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    LblType.Text = GetMsg("Fund")
                    DTDue.Visible = False
                    CmbFund.Visible = True
                Else
                    LblType.Text = GetMsg("DateDue")
                    DTDue.Visible = True
                    CmbFund.Visible = False
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Full reset: control texts, TbD and header labels are cleared before new numbers are fetched.
    ''' The invoice number call is also given FrmValue 9 with the current BranchID and FinancialID.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            X = False

            CLEARDATA()
            TbD.Clear()
            TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")

            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 9, "BranchID", BranchID, "FinancialID", FinancialID)

            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")

            DTSalesman.Text = Format(Now, "yyyy/MM/dd")

            DTDue.Text = Format(Now, "yyyy/MM/dd")
            DtSupply.Text = Format(Now, "yyyy/MM/dd")

            ' Must come before GetTypeIn and GetDateTypeIn; GetDateTypeIn does nothing until
            ' BtnSave is enabled here.
            BtnEnableFalse()

            GetTypeIn()
            GetDateTypeIn()
            CmbTypeInvoice.Focus()


            SalesmanEnalb()
            CmbCarName.SelectedValue = 0
            CmbCarrirGoods.SelectedValue = 0
            CmbPolicy.SelectedValue = 0
            CmbTaxExempReason.SelectedValue = 0
            CmbNameCustomers.SelectedValue = 0


            ' The offer list is reloaded for every new invoice rather than kept from the previous
            ' one.
            OfferItems = GetOfferSales()

            GetDeflutCustomer()

            PostGaid(UserLoginID)
            FillCustomerBranch(0)

            PCQR.Image = Nothing
            ConfirmOutStockDisbursementMismatch = False
            HasOutStockDisbursementPreparationOrder = False

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Starts a new invoice that reuses the current lines: TbD is not cleared, and the customer is
    ''' kept, so focus goes to the customer combo. The salesman is set by BtnEnableFalse before the
    ''' refresh at the end, which reads the selected salesman when checking stock.
    ''' </summary>
    Private Sub NEWRECORD1()
        Try
            X = False
            ClearNew()
            TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 9, "BranchID", BranchID, "FinancialID", FinancialID)

            TxtTime.Text = Format(Now, "HH:mm")

            DTInvoice.Text = Format(Now, "yyyy/MM/dd")

            DTDue.Text = Format(Now, "yyyy/MM/dd")
            DTSalesman.Text = Format(Now, "yyyy/MM/dd")
            DtSupply.Text = Format(Now, "yyyy/MM/dd")

            BtnEnableFalse()
            GetTypeIn()

            GetDateTypeIn()


            CmbCarName.SelectedValue = 0
            CmbCarrirGoods.SelectedValue = 0
            CmbPolicy.SelectedValue = 0
            CmbTaxExempReason.SelectedValue = 0
            OfferItems = GetOfferSales()
            PostGaid(UserLoginID)
            CmbNameCustomers.Focus()
            PCQR.Image = Nothing
            ConfirmOutStockDisbursementMismatch = False
            HasOutStockDisbursementPreparationOrder = False
            ' Runs last so the lines are priced and trimmed using the new invoice's salesman and
            ' branch.
            RefreshRepeatedInvoiceAverageCost()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Refreshes CostPrice and OtherPrice from current UnitsItems for all rows in TbD.
    ''' </summary>
    Private Sub RefreshRepeatedInvoiceAverageCost()
        ' The OtherPrice column follows PriceSalesman: values 1, 2, 3, 4 and 6 pick their own
        ' column, and any other value, 5 included, uses UnitSalesPrice. The column name comes only
        ' from this fixed list.
        Try
            If TbD Is Nothing OrElse TbD.Rows.Count = 0 Then Exit Sub
            Dim otherPriceCol As String = "UnitSalesPrice"
            Select Case PriceSalesman
                Case 1 : otherPriceCol = "UnitPriceCost"
                Case 2 : otherPriceCol = "UnitPriceAverage"
                Case 3 : otherPriceCol = "UnitMinSalesPrice"
                Case 4 : otherPriceCol = "UnitWholePrice"
                Case 6 : otherPriceCol = "UnitPriceCostOpen"
            End Select
            Using con As New SqlClient.SqlConnection(SqlConstring)
                con.Open()
                ' One command is prepared once and reused for every row; only the parameter values
                ' change. ISNULL turns missing prices into 0.
                Using cmd As New SqlClient.SqlCommand("SELECT ISNULL(UnitPriceAverage,0) AS UnitPriceAverage, ISNULL(" & otherPriceCol & ",0) AS OtherPrice FROM UnitsItems WHERE ItemID=@ItemID AND UnitID=@UnitID AND BranchID=@BranchID", con)
                    cmd.Parameters.Add("@ItemID", SqlDbType.NVarChar)
                    cmd.Parameters.Add("@UnitID", SqlDbType.Int)
                    cmd.Parameters.Add("@BranchID", SqlDbType.Int)
                    For Each r As DataRow In TbD.Rows
                        If r.RowState = DataRowState.Deleted Then Continue For
                        cmd.Parameters("@ItemID").Value = r("ItemID").ToString
                        cmd.Parameters("@UnitID").Value = Val(r("UnitID").ToString)
                        cmd.Parameters("@BranchID").Value = BranchID
                        Using rd = cmd.ExecuteReader
                            Dim cp As Double = 0
                            Dim op As Double = 0
                            ' A row with no matching unit in this branch gets 0 for both CostPrice
                            ' and OtherPrice.
                            If rd.Read Then
                                cp = Val(rd("UnitPriceAverage").ToString)
                                op = Val(rd("OtherPrice").ToString)
                            End If
                            r("CostPrice") = Math.Round(cp, 4)
                            r("OtherPrice") = Math.Round(op, 4)
                        End Using
                    Next
                End Using
            End Using
            ' Stock trimming runs after re-pricing, and the footer totals are recomputed only
            ' after both.
            ApplyRepeatedInvoiceQuantityRules()
            If DGVINVOICE.DataSource IsNot Nothing Then DGVINVOICE.Refresh()
            SUMTotal()
            FillData()
            SumUnitItems()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies stock quantity rules to repeated invoice lines:
    ''' removes unavailable items and reduces partially available ones.
    ''' </summary>
    Private Sub ApplyRepeatedInvoiceQuantityRules()
        Try
            If TbD Is Nothing OrElse TbD.Rows.Count = 0 Then Exit Sub
            ' Users with permission 283 keep every line unchanged.
            If ClsPer.HasPermission(PermissionString, 283) Then Exit Sub
            Dim SalesmanID As String = "0"
            If CmbNameSalesman.SelectedValue IsNot Nothing Then SalesmanID = CmbNameSalesman.SelectedValue.ToString
            ' Stock is taken from the salesman's own goods when a salesman is selected and
            ' GetSalesmanHisGoods returns nonzero; otherwise it comes per warehouse and batch.
            Dim IsSalesmanInt As Boolean = (SalesmanID <> "0" AndAlso GetSalesmanHisGoods(SalesmanID, BranchID) <> 0)
            ' Holds the base-unit stock already taken by earlier rows with the same item,
            ' warehouse (0 for salesman stock) and batch (ignored for salesman stock), so two
            ' lines of one item cannot both claim the same stock.
            Dim accumUsed As New Dictionary(Of String, Double)
            Dim rowsToRemove As New List(Of DataRow)
            Dim NoteError As String = ""
            For Each r As DataRow In TbD.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                Dim ITM As String = r("ItemID").ToString
                ' Items for which GetCountTypeItems returns more than 0 are skipped and never
                ' trimmed.
                If GetCountTypeItems(ITM) > 0 Then Continue For
                Dim WarehouseID As String = r("WarehouseID").ToString
                Dim BatchNo As String = r("BatchNo").ToString
                Dim QtyFullExp As Double = Val(r("QuantityFull").ToString)
                ' QuantityFull converts the row's unit to base units; 0 or missing is treated as
                ' 1.
                If QtyFullExp <= 0 Then QtyFullExp = 1
                Dim OrigQty As Double = Val(r("Quantity").ToString)
                Dim OrigBouns As Double = Val(r("QuantityBouns").ToString)
                Dim TotalQty As Double = OrigQty + OrigBouns
                Dim ITMKey As String
                Dim availStock As Double
                If IsSalesmanInt Then
                    ITMKey = ITM & "|0|"
                    availStock = Val(TestQuantitySalesman(ITM, BranchID, SalesmanID))
                Else
                    ITMKey = ITM & "|" & WarehouseID & "|" & BatchNo
                    availStock = Val(GetQuantity(ITM, WarehouseID, BranchID, BatchNo))
                End If
                Dim alreadyUsedExp As Double = 0
                If accumUsed.ContainsKey(ITMKey) Then alreadyUsedExp = accumUsed(ITMKey)
                ' Example: 10 base units in stock, QuantityFull 4 and nothing used yet give
                ' availExp 2.5. With quantity 2 and bonus 1 (total 3), the row becomes quantity 2
                ' and bonus 0.5, with a loss of 0.5 reported. The key then records (2 + 0.5) × 4 =
                ' 10 used.
                Dim availExp As Double = Math.Round((availStock - alreadyUsedExp) / QtyFullExp, 4)
                If availExp < 0 Then availExp = 0
                ' With no stock left the whole line is dropped, and its full quantity plus bonus
                ' is reported.
                If availExp <= 0 Then
                    NoteError &= vbCrLf & ITM & ":" & r("CmbItemNameD").ToString() & vbCrLf & GetMsg("ItemNotTransferZero") & "=" & TotalQty
                    rowsToRemove.Add(r)
                ElseIf availExp < TotalQty Then
                    Dim newQty As Double, newBouns As Double
                    ' The shortage comes out of the bonus first; quantity is cut only when stock
                    ' is below the ordered quantity.
                    If availExp >= OrigQty Then
                        newQty = OrigQty : newBouns = Math.Round(availExp - OrigQty, 4)
                    Else
                        newQty = availExp : newBouns = 0
                    End If
                    RecalcRepeatedInvoiceLineTotals(r, OrigQty, newQty, newBouns)
                    NoteError &= vbCrLf & ITM & ":" & r("CmbItemNameD").ToString() & vbCrLf & GetMsg("ItemNotTransferdLoss") & "=" & Math.Round(TotalQty - (newQty + newBouns), 4)
                    accumUsed(ITMKey) = alreadyUsedExp + (newQty + newBouns) * QtyFullExp
                Else
                    accumUsed(ITMKey) = alreadyUsedExp + TotalQty * QtyFullExp
                End If
            Next
            ' Rows are removed after the loop, because removing them while enumerating TbD.Rows
            ' would break the For Each.
            For Each r As DataRow In rowsToRemove : TbD.Rows.Remove(r) : Next
            ' All dropped and reduced lines are reported together in one message.
            If NoteError <> "" Then
                MessageBox.Show(GetMsg("ItemNotTransferd") & vbCr & NoteError, GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>Recompute item row totals when quantity is partially available.</summary>
    Private Sub RecalcRepeatedInvoiceLineTotals(ByVal r As DataRow, ByVal oldQty As Double, ByVal newQty As Double, ByVal newBouns As Double)
        ' Only the paid quantity drives the total, so bonus units add nothing. The discount is
        ' scaled in proportion, and tax is TaxPerItem percent of the discounted total. Example:
        ' quantity 4→2 at price 5 with discount 2 and tax 15 gives total 10, discount 1, tax 1.35
        ' and net 10.35.
        r("Quantity") = Math.Round(newQty, 4)
        r("QuantityBouns") = Math.Round(newBouns, 4)
        r("TotalDetails") = Math.Round(newQty * Val(r("Price").ToString), 4)
        ' The zero check prevents a division by zero when the original quantity was 0; such a line
        ' loses its discount.
        If oldQty > 0 Then
            r("DiscountDetails") = Math.Round(Val(r("DiscountDetails").ToString) * newQty / oldQty, 4)
        Else
            r("DiscountDetails") = 0
        End If
        r("TaxDetails") = Math.Round((Val(r("TotalDetails").ToString) - Val(r("DiscountDetails").ToString)) * Val(r("TaxPerItem").ToString) * 0.01, 4)
        r("NetDetails") = Math.Round(Val(r("TotalDetails").ToString) - Val(r("DiscountDetails").ToString) + Val(r("TaxDetails").ToString), 4)
    End Sub

    ''' <summary>
    ''' Clears the text of text boxes and combo boxes placed directly on the form or directly on a
    ''' tab page of a top-level control; deeper nesting is not reached. Header labels are then reset
    ''' through ClearNew.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each c As Object In Me.Controls
            If TypeOf c Is TextBox Or TypeOf c Is ComboBox Then
                c.Text = ""
            End If
            For Each tb As Control In c.Controls
                If TypeOf tb Is TabPage Then
                    For Each dd As Control In tb.Controls
                        If TypeOf dd Is TextBox Or TypeOf dd Is ComboBox Then
                            dd.Text = ""
                        End If
                    Next
                End If

            Next
        Next
        ClearNew()
    End Sub

    ''' <summary>
    ''' Resets the e-invoice identifiers, customer credit figures and counters, and marks the status
    ''' as not done with no highlight. NEWRECORD1 calls it alone, so the detail lines survive.
    ''' </summary>
    Sub ClearNew()
        LblUUID.Text = ""
        LblHashXML.Text = ""
        TsPeriodCustomer.Text = 0
        TsMaxCreditCustomers.Text = 0
        TxtPerCu.Text = 0
        LblCustomerBalance.Text = 0
        LblRecieNo.Text = 0

        LblCountNo.Text = 0
        LbLItemQty.Text = 0
        LblCopyNo.Text = 0
        LblProfit.Text = 0
        LblReturnInNo.Text = 0
        LblQtyUnit.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        lblStatus.Text = GetMsg("NotDone")
        lblStatus.BackColor = Color.Transparent
    End Sub
#End Region


End Class
