' Fills and edits the line items of a sales-return invoice, and switches the form between browse
' mode and edit mode. Choosing a unit fills the line inputs with price, cost and tax. These come
' from item data, or from the original sales invoice for a normal return. Clicking a grid row
' either deletes it, along with its linked offer lines, or loads it back into the inputs for
' editing. BTNENABLEDTRUE and BtnEnableFalse set the two modes, and the Save button's Enabled
' state is the flag the grid handlers read to decide whether rows may change. Handlers share state
' through form fields such as DeleteROW, TaxPerOld, SerialNoR, NotesItemR, EmpID and X, and
' through the TbD table that NEWRECORD clears.
Imports System.Data.SqlClient
Imports Classes
Imports ECRLIB
Imports EInvoiceZatca
Imports SpanapiWrapper
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.Cryptography.X509Certificates
Imports System.Drawing.Printing

Partial Public Class FrmReturnSalesInvoices
    Inherits System.Windows.Forms.Form

#Region "Defines"
#End Region

    ''' <summary>
    ''' Fills the line inputs for the chosen item and unit. Master data comes first, and the
    ''' return-type branch then overrides part of it.
    ''' </summary>
    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        ' Loads the values into ClsItem's properties, which the following lines read back.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, CmbPrice.SelectedIndex, PriceSalesman)
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        TaxPerOld = Val(ClsItem.ItemTaxPer)
        ' The item's tax rate is scaled by ProTax and BranchProTax. A rate of 15 with both at 1
        ' stays 15, and either factor at 0 gives 0. TaxPerOld keeps the unscaled rate.
        TxtTaxPerItem.Text = (Val(ClsItem.ItemTaxPer) * Val(ProTax) * Val(BranchProTax))
        TxtPriceSalsman.Text = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
        ' Return type 1 keeps the master-data values with no discount. Any other type replaces
        ' price, cost, tax and discount with the values stored on the sales invoice in
        ' TxtInvoiceSalesNo.
        If CmbTypeReturn.SelectedIndex = 1 Then
            If CmbPrice.SelectedIndex = 5 Then
                ' Price list index 5 swaps in the price set for the selected customer.
                TxtPrice.Text = Math.Round(Val(Clsmain.PricsCustomerItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, CmbNameCustomers.SelectedValue)), 4)
            End If
            TxtDiscountItems.Text = 0
        Else
            ClsReturn.GetInvoiceReturnNotWarehouseItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, "9")
            TxtPrice.Text = Math.Round(Val(ClsReturn.ItemReturnSales), 4)
            TxtCostPrice.Text = Math.Round(Val(ClsReturn.ItemReturnCost), 4)
            TxtPriceSalsman.Text = Math.Round(Val(ClsReturn.ItemReturnSalesman), 4)
            TxtTaxPerItem.Text = Math.Round(Val(ClsReturn.ItemReturnTaxPer), 4)
            ' The stored discount is a percentage of quantity × price. With 10, a quantity of 2
            ' and a price of 50 this gives 10 × (2 × 50 × 0.01) = 10. It uses whatever quantity is
            ' in TxtQty at this moment.
            TxtDiscountItems.Text = Math.Round(Val(ClsReturn.ItemReturnDiscount) * (Val(TxtQty.Text) * Val(TxtPrice.Text) * 0.01), 4)
            TaxPerOld = Math.Round(Val(ClsReturn.ItemReturnTaxPer), 4)
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks on invoice lines: delete, load for edit, or open the serial-number dialog for
    ''' the BrSer column.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try

            ' Only rows with OfferItem "0" can be edited or deleted, and only while Save is
            ' enabled. Other rows just clear the inputs. Any exception, such as a row with an
            ' empty cell, ends the handler and shows its message.
            If DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString = "0" Then
                ' Save is enabled only in edit mode, so in browse mode a click on an ordinary line
                ' changes nothing.
                If BtnSave.Enabled = True Then
                    DeleteROW = ""
                    DeleteROW = e.RowIndex.ToString
                    If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                            DeleteROW = e.RowIndex.ToString
                            ' Item, unit and batch are read before the delete, because afterwards
                            ' the current row may refer to a different line.
                            Dim ItemID As String = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                            Dim UnitID As String = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                            Dim BatchNo As String = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                            ' The row index is held as text and converted to Integer here.
                            ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                            CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                            ' The batch number is matched against ItemSpID on the linked lines.
                            ' The totals are recomputed and the inputs cleared only after every
                            ' linked line is gone.
                            DeleteMulteRows(ItemID, UnitID, BatchNo)
                            SUMTotal()
                            FillData()
                            SumUnitItems()
                            ClearText()
                            DeleteROW = ""
                            CmbItemNo.Focus()
                        End If
                    Else
                        ' CmbItemNo_Leave and the unit handler run before the row's own cells are
                        ' copied. They overwrite price, cost and tax from item data, so the later
                        ' assignments make the saved line's values win.
                        TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                        CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                        CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                        ' The batch list is rebuilt for the row's warehouse before the batch is
                        ' selected; otherwise the row's batch may not be in the list.
                        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                        CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                        TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
                        TxtBounsQty.Text = DGVINVOICE.CurrentRow.Cells("QuantityBouns").Value.ToString
                        TxtPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Price").Value.ToString), 4)
                        TxtDiscountItems.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("DiscountDetails").Value.ToString), 4)
                        TxtTaxItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxDetails").Value.ToString), 4)
                        TxtTaxPerItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxPerItem").Value.ToString), 4)
                        TxtCostPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString), 4)
                        TxtPriceSalsman.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("OtherPrice").Value.ToString), 4)
                        ' TaxPerOld is restored from the AmountVan cell, not from the tax-rate
                        ' column.
                        TaxPerOld = DGVINVOICE.CurrentRow.Cells("AmountVan").Value.ToString
                        TxtTaxCode.Text = DGVINVOICE.CurrentRow.Cells("TaxCode").Value.ToString
                        SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString
                        NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                        EmpID = DGVINVOICE.CurrentRow.Cells("EmployeeID").Value.ToString
                        TxtQty.Focus()
                    End If
                End If
            Else
                ' A line whose OfferItem is not "0" cannot be loaded, so the inputs are only
                ' cleared.
                ClearText()
            End If
            ' Runs for any line and in either mode. Only the dialog's editability depends on Save
            ' being enabled.
            If e.ColumnIndex = DGVINVOICE.Columns("BrSer").Index Then
                SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString
                NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                EmpID = DGVINVOICE.CurrentRow.Cells("EmployeeID").Value
                ' The three fields are primed from the row before the dialog opens, and written
                ' back to the row after it closes. Whatever they hold then becomes the row's
                ' serial, notes and employee.
                Dim frm As New FrmInvoiceSerialNo()
                If BtnSave.Enabled = True Then
                    frm.DGVINVOICE.ReadOnly = False
                    frm.TxtNote.ReadOnly = False
                    frm.BtnSave.Enabled = True
                    frm.CmbEmpName.Enabled = True
                    frm.DGVINVOICE.AllowUserToAddRows = True
                Else
                    frm.DGVINVOICE.ReadOnly = True
                    frm.TxtNote.ReadOnly = True
                    frm.BtnSave.Enabled = False
                    frm.CmbEmpName.Enabled = False
                    frm.DGVINVOICE.AllowUserToAddRows = False
                End If
                frm.CID = CmbCarName.SelectedValue
                frm.IID = DGVINVOICE.CurrentRow.Cells("ItemID").Value
                frm.ShowDialog()
                frm.Dispose()
                DGVINVOICE.CurrentRow.Cells("SerialNo").Value = SerialNoR
                DGVINVOICE.CurrentRow.Cells("NotesItem").Value = NotesItemR
                DGVINVOICE.CurrentRow.Cells("EmployeeID").Value = EmpID
                ClearText()
                CmbItemNo.Focus()
                DeleteROW = ""
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' Handling the event suppresses the grid's default data-error dialog, so bad cell values are
    ''' ignored silently.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the batch list in step with the chosen warehouse.
    ''' </summary>
    Private Sub CmbWarehoseName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub

    ''' <summary>
    ''' Maps function keys to the toolbar commands. Each mapped key is consumed, returning True,
    ''' even when its button is disabled, so it never reaches the focused control.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' &H100 and &H104 are the Windows key-down and system-key-down messages. Other messages go
        ' straight to the base class.
        If msg.Msg = &H100 OrElse msg.Msg = &H104 Then
            '****************************************************
            Select Case keyData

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
                    ' Exit is enabled in browse mode and Save in edit mode, so after either mode
                    ' method has run, Escape closes the form.
                    If BtnSave.Enabled = True OrElse BtnExit.Enabled = True Then
                        Me.Close()
                    End If
                    Return True

            End Select
            '********************************************
        End If
        ' Unmapped keys keep their normal handling.
        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    ''' <summary>
    ''' Browse mode: toolbar commands on, Save and Undo off, every input disabled. The grid fills
    ''' the form with its headers shown.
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
        FrmCashierSendEmail.Enabled = True
        FrmInvoiceSendEmail.Enabled = True
        FrmQrCode.Enabled = True

        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        EnableFalseTextBox(Me)
        BTNCONTRALTRUE()
        ' Runs after the buttons are enabled, so whatever it sets has the last word.
        SetThisFormPermissions()
        TxtTime.Enabled = False
        DeleteROW = ""
        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        LblQtyBouns.Visible = False
        TxtBounsQty.Visible = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub

    ''' <summary>
    ''' Edit mode: the opposite of BTNENABLEDTRUE. Several inputs are then narrowed by permission
    ''' and by the POS defaults.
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
        FrmCashierSendEmail.Enabled = False
        FrmInvoiceSendEmail.Enabled = False
        FrmQrCode.Enabled = False

        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        ' Each number is a permission code checked against PermissionString.
        TxtBounsQty.Enabled = ClsPer.HasPermission(PermissionString, 659)
        CmbTypePay.Enabled = ClsPer.HasPermission(PermissionString, 544)
        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, 766)
        If ClsPer.HasPermission(PermissionString, 595) Then
            TxtTaxPerItem.ReadOnly = False
        Else
            TxtTaxPerItem.ReadOnly = True
        End If

        TxtInvoiceNo.Enabled = False
        TxtTime.Enabled = False
        ' Invoice type 1 locks the fund and the payment type, forcing payment type 0.
        If CmbTypeInvoice.SelectedIndex = 1 Then

            CmbFund.Enabled = False
            CmbTypePay.Enabled = False
            CmbTypePay.SelectedIndex = 0
        End If
        ' A POS value of "0" means none is set. A set value is selected only when X is False, but
        ' the combo is locked either way. So when X is True, the existing selection stays and is
        ' locked.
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
                CmbFund.SelectedIndex = 0
            End If
        End If
        ' ClearText and typeReturn run after the combos are set. The optional fields are then
        ' hidden again before PriceType.
        ClearText()
        typeReturn()
        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        LblQtyBouns.Visible = False
        TxtBounsQty.Visible = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        PriceType()
        FrmInventortEditQty.Enabled = False
    End Sub

    ''' <summary>
    ''' Recurses into children before testing the control itself, so boxes inside panels and tab
    ''' pages are reached. Labels, buttons and grids are left as they are.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = False
            End If

        Next ctrl

    End Sub

    ''' <summary>
    ''' Mirror of EnableFalseTextBox, enabling every nested text box and combo box.
    ''' </summary>
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = True
            End If

        Next ctrl

    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub

    ''' <summary>
    ''' Order matters here. CmbTypeInvoice is set to 0 before BtnEnableFalse so the type-1 lock does
    ''' not apply, and X is False so the POS defaults are filled in. Any exception leaves the form
    ''' partly reset and shows its message.
    ''' </summary>
    Private Sub NEWRECORD()
        Try

            ' X is cleared so that BtnEnableFalse fills in the POS defaults.
            X = False
            CLEARDATA()
            ' Empties the invoice lines held in TbD.
            TbD.Clear()
            TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
            ' The invoice number is looked up in AllInvoices, scoped by FrmValue 10, BranchID and
            ' FinancialID.
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 10, "BranchID", BranchID, "FinancialID", FinancialID)
            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            DTSalesman.Text = Format(Now, "yyyy/MM/dd")
            CmbTypeInvoice.SelectedIndex = 0
            CmbTypeReturn.SelectedIndex = 0
            BtnEnableFalse()
            ' These combos are reset after BtnEnableFalse, so its ClearText and typeReturn calls
            ' cannot leave earlier values in them.
            CmbCarrirGoods.SelectedValue = 0
            CmbPolicy.SelectedValue = 0
            CmbCarName.SelectedValue = 0
            CmbTypePay.SelectedIndex = 0
            CmbWhyRet.SelectedValue = 0
            CmbNameCustomers.SelectedValue = 0
            GetDeflutCustomer()
            CmbTypeReturn.Focus()
            PostGaid(UserLoginID)
            FillCustomerBranch(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' Clears text and combo boxes placed directly on the form, plus those inside tab pages one
    ''' level down. Boxes nested deeper are not reached by the loops.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each ctrl In Me.Controls
            With ctrl
                If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Then
                    ctrl.Text = ""
                End If
                For Each c As Control In ctrl.Controls
                    If TypeOf c Is TabPage Then
                        For Each obj As Control In c.Controls
                            If TypeOf obj Is TextBox Or TypeOf obj Is ComboBox Then
                                With obj
                                    .Text = ""

                                End With
                            End If
                        Next
                    End If
                Next
            End With
        Next
        LblUUID.Text = ""
        LblHashXML.Text = ""
        ' Counters and balances restart at 0, and the status returns to the not-done message with
        ' no highlight.
        LblCustomerBalance.Text = 0
        LblCountNo.Text = 0
        LbLItemQty.Text = 0
        LblCopyNo.Text = 0

        LblProfit.Text = 0
        LblSalesInNo.Text = 0
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        LblQtyUnit.Text = ""
        lblStatus.Text = Clsmain.GetMsg("NotDone")
        lblStatus.BackColor = Color.Transparent
        SalesInvoicePreparationID = 0
    End Sub

    ''' <summary>
    ''' Removes the offer and bundle lines tied to a removed item: lines whose OfferItem or ProductItem is the item and whose ItemSpID is its batch.
    ''' Walks backward so a deletion does not shift the rows still to be visited.
    ''' </summary>
    Sub DeleteMulteRows(ByVal IteID As String, ByVal UniID As String, ByVal BatNo As String)
        For a = DGVINVOICE.Rows.Count - 1 To 0 Step -1
            Dim R As DataGridViewRow = DGVINVOICE.Rows(a)
            ' The grid's empty new-entry row has no data row behind it.
            If R.IsNewRow Then Continue For
            ' Convert.ToString turns empty cells into "", so lines with missing values compare
            ' without throwing.
            If (Convert.ToString(R.Cells("OfferItem").Value) = IteID Or Convert.ToString(R.Cells("ProductItem").Value) = IteID) And Convert.ToString(R.Cells("ItemSpID").Value) = BatNo Then
                ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                CType(DGVINVOICE.Rows(a).DataBoundItem, DataRowView).Delete()
            End If
        Next
    End Sub
End Class
