' Handles the invoice grid, the toolbar buttons, the keyboard shortcuts and the running totals of
' the preparation order form. Grid clicks either delete a line together with the offer lines tied
' to it, or load the line into the entry controls for editing. NEWRECORD, BtnEnableFalse and
' BTNENABLEDTRUE switch the form between edit and browse mode, and the BtnSave.Enabled flag they
' set is what the other handlers check to decide whether editing is allowed. SUMTotal rebuilds
' every total text box from the grid rows, so it must run after any change to the grid's lines.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports PointOfSales.Ciprinting

Partial Public Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    Private Sub DGVINVOICE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            ' Lines whose OfferItem is not "0" cannot be edited or deleted from here; a click on
            ' one only clears the entry controls. DeleteMulteRows removes such lines together with
            ' the line they refer to.
            If DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString = "0" Then
                If BtnSave.Enabled = True Then
                    DeleteROW = ""
                    ' DeleteROW keeps the clicked row index as text and is reset to "" after each
                    ' branch that uses it, so stale indexes do not carry over to the next click.
                    DeleteROW = e.RowIndex.ToString
                    If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                            ' Item, unit and batch are read before the deletion, because CurrentRow
                            ' moves to another row once this one is removed.
                            Dim ItemID As String = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                            Dim unitID As String = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                            Dim Batchno As String = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                            ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                            CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                            ' The unit is passed, but only the item and batch decide which tied
                            ' offer or bundle lines are removed.
                            DeleteMulteRows(ItemID, unitID, Batchno)
                            ItemID = ""
                            ' Totals, unit counts and the refill run only after both the line and
                            ' its tied lines are gone, because SUMTotal reads the grid rows that
                            ' remain.
                            SUMTotal()
                            SumUnitItems()
                            FillData()
                            DeleteROW = ""
                            ClearText()
                            CmbItemNo.Focus()
                        End If
                    Else
                        TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                        CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                        ' The item's Leave handler runs before the unit, warehouse and batch are
                        ' set, so those later selections apply to the item that was just loaded.
                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                        CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                        ' The batch list is refilled for this item, branch and warehouse before
                        ' the row's batch is selected, so that SelectedValue can find the batch in
                        ' the list.
                        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                        CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                        TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
                        TxtPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Price").Value.ToString), 4)
                        TxtTaxItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxDetails").Value.ToString), 4)
                        TxtTaxPerItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxPerItem").Value.ToString), 2)
                        TxtDiscountItems.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("DiscountDetails").Value.ToString), 4)
                        TxtCostPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString), 4)
                        ' The row's AmountVan value is stored in TaxPerOld, so the value as it was
                        ' before editing stays available after the controls are changed.
                        TaxPerOld = DGVINVOICE.CurrentRow.Cells("AmountVan").Value.ToString

                        TxtTaxCode.Text = DGVINVOICE.CurrentRow.Cells("TaxCode").Value.ToString

                        SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString
                        NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                        EmpID = DGVINVOICE.CurrentRow.Cells("EmployeeID").Value.ToString
                        TxtQty.Focus()
                    End If
                End If
            Else
                ClearText()
            End If


            ' The serial-number column is handled whether or not the line is an offer line, and in
            ' browse mode as well, where the dialog opens read-only.
            If e.ColumnIndex = DGVINVOICE.Columns("BrSer").Index Then
                SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString
                NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                EmpID = DGVINVOICE.CurrentRow.Cells("EmployeeID").Value
                Dim FrmInvoiceSerial As New FrmInvoiceSerialNo
                ' The serial dialog allows changes only while the invoice itself is in edit mode.
                If BtnSave.Enabled = True Then
                    FrmInvoiceSerial.DGVINVOICE.ReadOnly = False
                    FrmInvoiceSerial.TxtNote.ReadOnly = False
                    FrmInvoiceSerial.BtnSave.Enabled = True
                    FrmInvoiceSerial.CmbEmpName.Enabled = True
                    FrmInvoiceSerial.DGVINVOICE.AllowUserToAddRows = True
                Else
                    FrmInvoiceSerial.DGVINVOICE.ReadOnly = True
                    FrmInvoiceSerial.TxtNote.ReadOnly = True
                    FrmInvoiceSerial.BtnSave.Enabled = False
                    FrmInvoiceSerial.CmbEmpName.Enabled = False
                    FrmInvoiceSerial.DGVINVOICE.AllowUserToAddRows = False
                End If
                FrmInvoiceSerial.CID = CmbCarName.SelectedValue
                FrmInvoiceSerial.IID = DGVINVOICE.CurrentRow.Cells("ItemID").Value
                FrmInvoiceSerial.ShowDialog()
                ' After the dialog closes, whatever SerialNoR, NotesItemR and EmpID hold at that
                ' point is written back into the current row.
                DGVINVOICE.CurrentRow.Cells("SerialNo").Value = SerialNoR
                DGVINVOICE.CurrentRow.Cells("NotesItem").Value = NotesItemR
                DGVINVOICE.CurrentRow.Cells("EmployeeID").Value = EmpID
                ClearText()
                CmbItemNo.Focus()

                DeleteROW = ""
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub CmbWarehoseName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub
    ''' <summary>
    ''' Handling DataError replaces the grid's default error dialog, so bad cell values are ignored
    ''' without any message.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try


    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' &H100 and &H104 are the Windows key-down and system key-down messages. Other messages go
        ' to the base class untouched.
        If msg.Msg = &H100 OrElse msg.Msg = &H104 Then
            Select Case (keyData)

                ' Each function key runs the action of its toolbar button only while that button
                ' is enabled. It still returns True when the button is disabled, so the key is
                ' treated as handled and goes no further.
                Case Keys.F1

                    ShowCustomer()
                    Return True
                Case Keys.F2
                    If BtnNew.Enabled = True Then
                        NEWRECORD()
                    End If
                    Return True
                Case Keys.F3
                    If BtnEdit.Enabled = True Then
                        BTNEDITRECORD()
                    End If
                    Return True
                Case Keys.F4
                    If BtnPrint.Enabled = True Then
                        BTNPRINTED()
                    End If
                    Return True
                Case Keys.F5
                    If BtnSave.Enabled = True Then
                        BTNSAVEANDUPDATERECORD()
                    End If
                    Return True

                Case Keys.F6
                    If BtnUndo.Enabled = True Then
                        BTNUNDORECORD()
                    End If
                    Return True
                Case Keys.F7
                    If BtnFind.Enabled = True Then
                        BTNFINDRECORD()
                    End If
                    Return True
                Case Keys.F8
                    If BtnDelete.Enabled = True Then
                        DELETERECORDmESSGE()
                    End If
                    Return True
                Case Keys.Escape
                    ' Escape closes the form in edit mode (Save enabled) and in browse mode (Exit
                    ' enabled).
                    If BtnSave.Enabled = True OrElse BtnExit.Enabled = True Then
                        Me.Close()
                    End If
                    Return True
                Case Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
            End Select
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function
    ''' <summary>
    ''' Puts the form into browse mode: Save and Undo are disabled, navigation buttons are enabled,
    ''' the grid fills the form with headers shown, and every text box and combo box is disabled.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()

        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnTransfer.Enabled = True
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        ' Form permissions are applied after the bulk disabling, so they can change the state it
        ' leaves.
        SetThisFormPermissions()
        TxtTime.Enabled = False

        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False

    End Sub


    ''' <summary>
    ''' Puts the form into edit mode, the mirror of BTNENABLEDTRUE. Every input is enabled first and
    ''' the permission checks then narrow it down. The order matters: if EnableTrueTextBox ran last,
    ''' it would re-enable controls such as CmbPrice that a permission had disabled.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnTransfer.Enabled = False
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        BTNCONTRALFALSE()
        EnableTrueTextBox(Me)
        If ClsPer.HasPermission(PermissionString, 810) = "False" Then
            TxtInvoiceNo.ReadOnly = True
        End If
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

        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, 811)


        TxtTaxPerItem.ReadOnly = True
        TxtTime.Enabled = False
        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        ' For salesman, cost center and fund, a value set for this POS is selected and its combo
        ' locked. The selection is applied only when X is False, as NEWRECORD sets it, so an
        ' existing invoice keeps its own values, though the combo is still locked.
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
                If CmbFund.Items.Count > 0 Then CmbFund.SelectedIndex = 0
            End If


        End If

        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        ClearText()
    End Sub
    ''' <summary>
    ''' Walks the control tree depth-first, so text boxes and combo boxes inside panels and group
    ''' boxes are disabled too. CmbPrice is disabled again at the end of each call.
    ''' </summary>
    Public Sub EnableFalseTextBox(root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                CType(ctrl, ComboBox).Enabled = False
            End If
        Next
        CmbPrice.Enabled = False

    End Sub
    ''' <summary>
    ''' Works like EnableFalseTextBox but enables the controls, and has no exception for CmbPrice.
    ''' </summary>
    Public Sub EnableTrueTextBox(root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                CType(ctrl, ComboBox).Enabled = True
            End If
        Next
    End Sub


    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
    ''' <summary>
    ''' TypeIn 1 selects the first invoice type and 2 the second. Any other value leaves the current
    ''' selection unchanged.
    ''' </summary>
    Public Sub GetTypeIn()
        If TypeIn = 1 Then
            CmbTypeInvoice.SelectedIndex = 0
        ElseIf TypeIn = 2 Then
            CmbTypeInvoice.SelectedIndex = 1
        End If
    End Sub
    ''' <summary>
    ''' Acts only in edit mode. For the first invoice type, the fund is locked to the POS cashier
    ''' when one is configured. When the POS cashier is set, the cashier's value is assigned only
    ''' for a new record or when the fund is blank. Every other type disables the fund. Any
    ''' exception is swallowed.
    ''' </summary>
    Public Sub GetDateTypeIn()
        Try


            If BtnSave.Enabled = True Then
                If CmbTypeInvoice.SelectedIndex = 0 Then

                    If CashierPosID <> "0" Then
                        If X = False Or CmbFund.Text = "" Then
                            CmbFund.SelectedValue = CashierPosID
                        End If

                        CmbFund.Enabled = False
                    Else
                        CmbFund.Enabled = True
                    End If
                Else
                    CmbFund.Enabled = False
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NEWRECORD()

        Try
            ' X is set to False before BtnEnableFalse runs, so that the POS defaults are applied
            ' to the new record.
            X = False
            CLEARDATA()
            ' Clearing TbD empties the bound grid, so the new invoice starts with no lines.
            TbD.Clear()

            TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
            ' The next invoice number is counted within the given form value, the current branch
            ' and the current financial period, unlike TxtID, which comes from the whole table.
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", "38", "BranchID", BranchID, "FinancialID", FinancialID)
            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            DTSalesman.Text = Format(Now, "yyyy/MM/dd")
            TxtInvoiceNo.ReadOnly = False
            ' Edit mode must be on before GetDateTypeIn, because that method does nothing unless
            ' Save is enabled.
            BtnEnableFalse()
            GetTypeIn()
            GetDateTypeIn()
            SalesmanEnalb()
            ProTax = 1


            CmbCarName.SelectedValue = 0

            CmbPolicy.SelectedValue = 0
            CmbCarrirGoods.SelectedValue = 0
            If CmbNameCustomers.Items.Count > 0 Then CmbNameCustomers.SelectedIndex = 0

            PostGaid(UserLoginID)
            OfferItems = Clsmain.GetOfferSales()


            FillCustomerBranch(0)

            TxtInvoiceNo.Focus()
            TxtInvoiceNo.SelectAll()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The loop visits only the form's direct children and leaves controls inside containers alone.
    ''' The explicit resets after it set the fields that need a specific value.
    ''' </summary>
    Private Sub CLEARDATA()
        Dim c As Control
        For Each c In Me.Controls
            If TypeOf c Is TextBox Or TypeOf c Is ComboBox Then
                c.Text = ""
            End If
        Next
        TxtPerCu.Text = 0
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        LblCustomerBalance.Text = 0
        LblQtyUnit.Text = ""
        TxtContractNo.Text = ""
        TxtSalesmanNo.Text = ""
        CustOffer = "0"
    End Sub

    ''' <summary>
    ''' Rebuilds every total from the grid rows, using the text boxes themselves as running sums
    ''' after resetting them to "0". VAT-free lines (TaxPerItem 0) go to TxtVat0 and T0, and taxed
    ''' lines to TxtVat1 and T1. The TxtVat boxes hold the gross amount; T0 and T1 hold the amount
    ''' after discount. Example: quantity 2 × price 50 with discount 10 adds 100 to TxtTotals and
    ''' TxtVat1, and 90 to T1.
    ''' </summary>
    Private Sub SUMTotal()
        TxtTotals.Text = "0"
        TxtDiscountAmount.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtBefNet.Text = "0"
        TxtNet.Text = "0"
        TxtVat0.Text = "0"
        TxtVat1.Text = "0"
        ProfitAllItems = ""
        T0 = "0"
        T1 = "0"

        For Each row As DataGridViewRow In DGVINVOICE.Rows

            TxtTotals.Text = Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value) + Val(TxtTotals.Text)
            TxtDiscountAmount.Text = Val(row.Cells("DiscountDetails").Value) + Val(TxtDiscountAmount.Text)
            TxtTaxTotal.Text = Val(row.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            TxtNet.Text = Val(row.Cells("NetDetails").Value) + Val(TxtNet.Text)
            If Val(row.Cells("TaxPerItem").Value) = 0 Then
                T0 = Val(T0) + (Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value) - Val(row.Cells("DiscountDetails").Value))
                TxtVat0.Text = Val(TxtVat0.Text) + Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value)
            Else
                T1 = Val(T1) + (Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value) - Val(row.Cells("DiscountDetails").Value))
                TxtVat1.Text = Val(TxtVat1.Text) + Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value)
            End If

            ' Profit is the net minus tax minus cost of all units, bonus units included. Example:
            ' net 103.5, tax 13.5, cost 25 × (2 + 1) gives 103.5 − 13.5 − 75 = 15.
            Dim NetPro As String = (Val(row.Cells("NetDetails").Value) - Val(row.Cells("TaxDetails").Value) - (Val(row.Cells("CostPrice").Value) * (Val(row.Cells("Quantity").Value) + Val(row.Cells("QuantityBouns").Value))))

            ' A zero cost base would divide by zero, so the line reports 0%. Otherwise, from the
            ' example above, 15 × 100 / 75 = 20%.
            If (Val(row.Cells("CostPrice").Value) * (Val(row.Cells("Quantity").Value) + Val(row.Cells("QuantityBouns").Value))) = 0 Then
                ProfitAllItems = ProfitAllItems & vbCrLf & "أسم الصنف : " & row.Cells("ItemID").Value & "|" & row.Cells("CmbItemNameD").Value & " , ربح الصنف : " & Math.Round(Val(NetPro), 2) & " , نسبة الربح : % " & "0"
            Else
                ProfitAllItems = ProfitAllItems & vbCrLf & "أسم الصنف : " & row.Cells("ItemID").Value & "|" & row.Cells("CmbItemNameD").Value & " , ربح الصنف : " & Math.Round(Val(NetPro), 2) & " , نسبة الربح : % " & Math.Round(Val(NetPro) * 100 / (Val(row.Cells("CostPrice").Value) * (Val(row.Cells("Quantity").Value) + Val(row.Cells("QuantityBouns").Value))), 2) & ""
            End If

        Next
        If Val(TxtTotals.Text) = 0 Then
            TxtDiscountPer.Text = 0
        Else
            ' The discount percent is measured against the gross total. Example: 10 × 100 / 100 =
            ' 10.
            TxtDiscountPer.Text = Math.Round(Val(TxtDiscountAmount.Text) * 100 / Val(TxtTotals.Text), 2)
        End If
        If Val(T1) = 0 Then
            TxtTaxPer.Text = 0
        Else
            ' The tax percent is measured against the discounted taxable base T1 and rounded to
            ' one decimal. Example: 13.5 × 100 / 90 = 15.
            TxtTaxPer.Text = Math.Round(Val(TxtTaxTotal.Text) * 100 / Val(T1), 1)
        End If

        ' The amount before net is computed from the raw sums before TxtTotals is overwritten with
        ' GetDis's rounded text.
        TxtBefNet.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text) - Val(TxtDiscountAmount.Text), 2))

        TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text), 2))


        TxtDiscountAmount.Text = Math.Round(Val(TxtDiscountAmount.Text), 2)
        TxtTaxTotal.Text = Clsmain.GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))

        TxtNet.Text = Clsmain.GetDis(Math.Round(Val(TxtNet.Text), 2))
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    ''' <summary>
    ''' Removes the offer and bundle lines tied to a removed item: lines whose OfferItem or ProductItem is the item and whose ItemSpID is its batch.
    ''' Walks backward so a deletion does not shift the rows still to be visited.
    ''' </summary>
    Sub DeleteMulteRows(ByVal IteID As String, ByVal UniID As String, ByVal BatNo As String)
        ' Rows are visited backward from the last to the first. Deleting the row behind the
        ' current index leaves the lower indexes still to be visited in place.
        For a = DGVINVOICE.Rows.Count - 1 To 0 Step -1
            Dim R As DataGridViewRow = DGVINVOICE.Rows(a)
            ' The grid's placeholder row for new entries is not a bound invoice line, so it is
            ' skipped.
            If R.IsNewRow Then Continue For
            ' The Or pair is bracketed so that the batch condition applies to both matches: an
            ' offer line or a product line of the item counts only when its ItemSpID equals the
            ' batch.
            If (Convert.ToString(R.Cells("OfferItem").Value) = IteID Or Convert.ToString(R.Cells("ProductItem").Value) = IteID) And Convert.ToString(R.Cells("ItemSpID").Value) = BatNo Then
                ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                CType(DGVINVOICE.Rows(a).DataBoundItem, DataRowView).Delete()
            End If
        Next
    End Sub
End Class
