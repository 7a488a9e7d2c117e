' Runs the job-order invoice form's entry grid, function-key shortcuts, browse and edit button
' modes, new-record setup, totals and deletion. Two modes drive the form. BtnEnableFalse opens
' editing and BTNENABLEDTRUE returns to browsing, and the other handlers test BtnSave.Enabled to
' know which mode is active. The invoice lines live in TbD, which the grid DGVINVOICE is bound to.
' Removing a line deletes its row from TbD and then the offer lines tied to it, and SumTotal
' rebuilds the totals afterwards. The serial-number dialog exchanges data with the grid through
' SerialNoR, NotesItemR and EmpID.
Imports Accounting.ClsMain.Enums
Imports BasicData.ClsMain
Imports BasicData.ClsMain.Temptables
Imports BasicData.FrmShowImage
Imports Classes
Imports Classes.ClsMain
Imports Classes.ClsMainSystem
Imports Classes.ClsMainSystem.FormsControl
Imports Inventory_Stocks.ClsMain.Temptables
Imports PointOfSales.ClsMain
Imports PointOfSales.ModPointOfSales
Imports PointOfSales.Printings
Imports Reports.FrmReportsViewer
Partial Public Class FrmInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lines whose OfferItem is not "0" cannot be edited or deleted here, and nothing is edited
    ''' unless BtnSave is enabled. The BrSer column opens the serial dialog in either mode. Any
    ''' exception is swallowed silently, including one thrown when CurrentRow is Nothing or a cell
    ''' value is Nothing.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If (DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString = "0") Then
                If BtnSave.Enabled Then
                    DeleteROW = ""
                    ' The row index is kept as text and converted back to an Integer when it
                    ' indexes Rows below.
                    DeleteROW = e.RowIndex.ToString()
                    ' The RowIndex check keeps a header click from being treated as a delete. Any
                    ' other cell click falls through to loading the line into the entry controls.
                    If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index AndAlso e.RowIndex >= 0 Then
                        If MessageBox.Show(GetMsg("DeleteN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                            ' Read the row's keys before the deletion, because after removal
                            ' CurrentRow points at a different row.
                            Dim ItemID As String = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                            Dim UnitID As String = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                            Dim BatchNo As String = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                            ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                            CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                            ' The line itself is deleted first and its dependents second, and the
                            ' recalculations run only after both, so the totals never count a row
                            ' that is about to go.
                            DeleteMulteRows(ItemID, UnitID, BatchNo)
                            SumTotal()
                            FillData()
                            SumUnitItems()
                            ' The index is cleared once the deletion is done, so no stale row
                            ' index remains.
                            DeleteROW = ""
                            ClearText()
                            CmbItemNo.Focus()
                        End If
                    Else
                        ' The item's Leave handler runs before the unit is chosen. GetBatchNo
                        ' receives the chosen warehouse and CmbBatchNo before the batch value is
                        ' set, so each selection is made after the one it depends on.
                        TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString()
                        CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString()
                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                        CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                        GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                        CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                        TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
                        ' Val reads the leading number of the cell text, and the value is rounded
                        ' for display: 12.345678 shows as 12.3457 here, and the tax per item is
                        ' rounded to 2 places instead.
                        TxtPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Price").Value.ToString), 4)
                        TxtTaxItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxDetails").Value.ToString), 4)
                        TxtTaxPerItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxPerItem").Value.ToString), 2)
                        TxtCostPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString), 4)
                        TxtTaxCode.Text = DGVINVOICE.CurrentRow.Cells("TaxCode").Value.ToString
                        ' The line's AmountVan value is kept in TaxPerOld, and the serial, note
                        ' and employee values go into the fields the serial dialog shares.
                        TaxPerOld = DGVINVOICE.CurrentRow.Cells("AmountVan").Value.ToString
                        SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString
                        NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                        EmpID = DGVINVOICE.CurrentRow.Cells("EmployeeID").Value.ToString
                        TxtQty.Focus()
                    End If
                End If
            End If
            ' This branch ignores OfferItem and the edit mode, so the dialog also opens for offer
            ' lines and when browsing, but read-only in that case.
            If e.ColumnIndex = DGVINVOICE.Columns("BrSer").Index Then
                SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString
                NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                EmpID = DGVINVOICE.CurrentRow.Cells("EmployeeID").Value.ToString
                Dim F As New FrmInvoiceSerialNo
                If BtnSave.Enabled Then
                    F.DGVINVOICE.ReadOnly = False
                    F.TxtNote.ReadOnly = False
                    F.BtnSave.Enabled = True
                    F.CmbEmpName.Enabled = True
                    F.DGVINVOICE.AllowUserToAddRows = True
                Else
                    F.DGVINVOICE.ReadOnly = True
                    F.TxtNote.ReadOnly = True
                    F.BtnSave.Enabled = False
                    F.CmbEmpName.Enabled = False
                    F.DGVINVOICE.AllowUserToAddRows = False
                End If
                ' The dialog is modal, so the three cells below are written back only after it
                ' closes, from whatever SerialNoR, NotesItemR and EmpID hold by then.
                F.CID = CmbCarName.SelectedValue
                F.IID = DGVINVOICE.CurrentRow.Cells("ItemID").Value
                F.ShowDialog()
                F.Dispose()
                DGVINVOICE.CurrentRow.Cells("SerialNo").Value = SerialNoR
                DGVINVOICE.CurrentRow.Cells("NotesItem").Value = NotesItemR
                DGVINVOICE.CurrentRow.Cells("EmployeeID").Value = EmpID
                ClearText()
                CmbItemNo.Focus()
                DeleteROW = ""
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Handling the event suppresses the grid's default data-error dialog; the error is otherwise
    ''' discarded.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    ''' <summary>The window messages of a key press (WM_KEYDOWN) and of one with Alt (WM_SYSKEYDOWN).</summary>
    Private Const WM_KEYDOWN As Integer = &H100, WM_SYSKEYDOWN As Integer = &H104
    ''' <summary>
    ''' Each mapped key returns True and is consumed even when its button is disabled. keyData
    ''' includes modifier bits, so Shift+F5 does not match Keys.F5 and passes to the base class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If msg.Msg = WM_KEYDOWN OrElse msg.Msg = WM_SYSKEYDOWN Then
            Select Case keyData
                Case Keys.F1
                    ShowCustomer()
                    Return True
                Case Keys.F2
                    If BtnNew.Enabled = True Then NEWRECORD()
                    Return True
                Case Keys.F3
                    If BtnEdit.Enabled = True Then BTNEDITRECORD()
                    Return True
                Case Keys.F4
                    If BtnPrint.Enabled = True Then BTNPRINTED()
                    Return True
                Case Keys.F5
                    If BtnSave.Enabled = True Then BTNSAVEANDUPDATERECORD()
                    Return True
                Case Keys.F6
                    If BtnUndo.Enabled = True Then BTNUNDORECORD()
                    Return True
                Case Keys.F7
                    If BtnFind.Enabled = True Then BTNFINDRECORD()
                    Return True
                Case Keys.F8
                    If BtnDelete.Enabled = True Then DELETERECORDmESSGE()
                    Return True
                Case Keys.Escape
                    ' In browse mode Exit is enabled and in edit mode Save is, so Escape closes
                    ' the form in either of the states those two methods set.
                    If BtnSave.Enabled = True OrElse BtnExit.Enabled = True Then Me.Close()
                    Return True
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' Switches to browse mode: Save and Undo are off, the other buttons are on, the grids fill the
    ''' form with headers shown, and every text box and combo is disabled.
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
        BtnCashier.Enabled = True
        BtnTransfer.Enabled = True
        BtnSendSMS.Enabled = True
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        DGVINVOICER.Dock = DockStyle.Fill
        DGVINVOICER.ColumnHeadersVisible = True
        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        ' It runs after the buttons are enabled, so anything it sets on them is not overwritten by
        ' the lines above.
        SetThisFormPermissions()
        TxtTime.Enabled = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        LblBatchNoR.Visible = False
        CmbBatchNoR.Visible = False
    End Sub
    ''' <summary>
    ''' Switches to edit mode, the mirror of BTNENABLEDTRUE. The grids dock at the bottom without
    ''' headers and the inputs are enabled.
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
        BtnCashier.Enabled = False
        BtnTransfer.Enabled = False
        BtnSendSMS.Enabled = False
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        DGVINVOICER.Dock = DockStyle.Bottom
        DGVINVOICER.ColumnHeadersVisible = False
        EnableTrueTextBox(Me)
        ' EnableTrueTextBox enables every combo, so the salesman, cost-center and fund locks below
        ' must come after it to stay disabled.
        BTNCONTRALFALSE()
        If HasPermission(PermissionString, 758) = "False" Then
            TxtInvoiceNo.ReadOnly = True
        End If
        DTInvoice.Enabled = HasPermission(PermissionString, 759)
        TxtTaxPerItem.ReadOnly = True
        TxtTime.Enabled = False
        ' A POS salesman other than "0" is locked in. The default is written only while X is
        ' False, as NEWRECORD leaves it; otherwise the combo keeps its loaded value. The cost
        ' center and fund follow the same pattern.
        If Not SalesmanPosID = "0" Then
            If X = False Then
                CmbNameSalesman.SelectedValue = SalesmanPosID
            End If
            CmbNameSalesman.Enabled = False
        Else
            If X = False Then
                CmbNameSalesman.SelectedValue = 0
            End If
        End If
        If Not CostCenterPosID = "0" Then
            If X = False Then
                CmbCostCenter.SelectedValue = CostCenterPosID
            End If
            CmbCostCenter.Enabled = False
        Else
            If X = False Then
                CmbCostCenter.SelectedValue = 0
            End If
        End If
        If Not CashierPosID = "0" Then
            If X = False Then
                CmbFund.SelectedValue = CashierPosID
            End If
            CmbFund.Enabled = False
        Else
            If X = False Then
                ' The fund is reset by index rather than by value, which selects its first entry.
                CmbFund.SelectedIndex = 0
            End If
        End If
        ClearText()
        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        LblBatchNoR.Visible = False
        CmbBatchNoR.Visible = False
    End Sub
    ''' <summary>
    ''' Walks the control tree depth first, so text boxes and combos nested inside containers are
    ''' reached as well. TIBook is switched by name after the walk.
    ''' </summary>
    Public Sub EnableFalseTextBox(root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                TryCast(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                TryCast(ctrl, ComboBox).Enabled = False
            End If
        Next
        TIBook.Enabled = False
    End Sub
    Public Sub EnableTrueTextBox(root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                TryCast(ctrl, TextBox).Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                TryCast(ctrl, ComboBox).Enabled = True
            End If
        Next
        TIBook.Enabled = True
    End Sub
    ''' <summary>
    ''' Looks up the posting of this invoice as document type 30. A nonzero result goes into the
    ''' title and LblGaidNo and enables BtnBrowseGaid; LblGaidNo_Click later treats "0" as not
    ''' posted. An empty invoice number leaves everything unchanged.
    ''' </summary>
    Public Sub PostGaid(UserIDR As String)
        Try
            If TxtInvoiceNo.Text = "" Then
                Exit Sub
            End If
            Dim ResultPost As String = DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 30)
            If ResultPost <> 0 Then
                Text = GetMsg("BookingInvoice") & " | " & GetMsg("PostInvoice") & " : " & ResultPost & " | " & GetMsg("UserName") & " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                BtnBrowseGaid.Enabled = True
            Else
                Text = GetMsg("BookingInvoice") & " | " & GetMsg("NotPostInvoice") & " | " & GetMsg("UserName") & " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                BtnBrowseGaid.Enabled = False
            End If
            LblGaidNo.Text = ResultPost
            LblUserNo.Text = UserIDR
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
    ''' <summary>
    ''' Emptying TbD clears the bound grid before the new codes are drawn. The invoice number from
    ''' MaxRecord8 is scoped by form value 30, BranchID and FinancialID.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            TabControl1.SelectedIndex = 0
            X = False
            CLEARDATA()
            TbD.Clear()
            TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 30, "BranchID", BranchID, "FinancialID", FinancialID)
            FillGridSalesInvoice()
            FillGridMat()
            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            TIBook.Text = Format(Now, "HH:mm")
            DTBook.Text = Format(Now, "yyyy/MM/dd")
            DTSalesman.Text = Format(Now, "yyyy/MM/dd")
            TxtInvoiceNo.ReadOnly = False
            CmbTypeInvoice.SelectedIndex = 0
            ' BtnEnableFalse runs after these resets with X False, so a configured POS salesman,
            ' cost center or fund replaces the zero written here.
            CmbCostCenter.SelectedValue = 0
            CmbPolicy.SelectedValue = 0
            CmbCarName.SelectedValue = 0
            CmbNameCustomers.SelectedValue = 0
            BtnEnableFalse()
            ProTax = 1
            ' Runs after the new invoice number is set, so the posting lookup uses that number
            ' instead of exiting on an empty one.
            PostGaid(UserLoginID)
            TxtInvoiceNo.Focus()
            TxtInvoiceNo.SelectAll()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try

    End Sub

    ''' <summary>
    ''' Only the form's direct children are visited, not controls inside containers, so the item
    ''' combos are cleared by name afterwards.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each ctrl As Control In Me.Controls
            Try
                If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Then
                    ctrl.Text = ""
                End If
            Catch ex As Exception
            End Try
        Next
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        CmbItemNoMr.Text = ""
        CmbItemNameMr.Text = ""

        LblCustomerBalance.Text = 0
        LblCountNo.Text = 0
        LbLItemQty.Text = 0
        LblCopyNo.Text = 0
        LblProfit.Text = 0
        LblReturnInNo.Text = 0
        LblQtyUnit.Text = ""

        TxtTotals.Text = "0"
        TxtPayment.Text = "0"
        TxtLoan.Text = "0"
        TxtRemain.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtContractNo.Text = ""
        TxtSalesmanNo.Text = ""
    End Sub
    ''' <summary>
    ''' Each running sum lives in its control's text and is re-read with Val on every row. For
    ''' example, quantity 2 at price 10 with tax 3, cost 6 and bonus 1 gives a total of 20, tax 3,
    ''' cost 6*(2+1)=18, a quantity of 2 and a profit of 20-18=2.
    ''' </summary>
    Private Sub SumTotal()
        LblCountNo.Text = DGVINVOICE.Rows.Count
        TxtTotals.Text = "0"
        TxtTaxTotal.Text = "0"
        LblProfit.Text = "0"
        LbLItemQty.Text = "0"
        For Each r As DataGridViewRow In DGVINVOICE.Rows
            TxtTotals.Text = (Val(r.Cells("Quantity").Value) * Val(r.Cells("Price").Value)) + Val(TxtTotals.Text)
            TxtTaxTotal.Text = Val(r.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            LblProfit.Text = (Val(r.Cells("CostPrice").Value) * (Val(r.Cells("Quantity").Value) + Val(r.Cells("QuantityBouns").Value))) + Val(LblProfit.Text)
            LbLItemQty.Text = Val(r.Cells("Quantity").Value) + Val(LbLItemQty.Text)
        Next
        LbLItemQty.Text = GetDis(Math.Round(Val(LbLItemQty.Text), 2))
        ' Profit is taken from TxtTotals before the next line passes that value through GetDis,
        ' while it still holds the plain sum.
        LblProfit.Text = Math.Round(Val(TxtTotals.Text) - Val(LblProfit.Text), 2)
        TxtTotals.Text = GetDis(Math.Round(Val(TxtTotals.Text), 2))
        TxtTaxTotal.Text = GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))
        ' Without permission 337 the profit figure is masked.
        If Not HasPermission(PermissionString, 337) Then
            LblProfit.Text = "****"
        End If
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click

        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Saves only when Validations passes and the grid has at least one line; otherwise it shows a
    ''' message.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                SaveRecord()
            Else
                MessageBox.Show(GetMsg("ENTREITEMN"), GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' The return number is refreshed first. Without permission 581 a PIN prompt is shown, and a
    ''' result P of 0 cancels the deletion.
    ''' </summary>
    Private Sub DELETERECORDmESSGE()
        GetReturnNo()
        If BtnDelete.Enabled = True Then
            If Not TxtID.Text = "" Then
                If MessageBox.Show(GetMsg("DeleteDocN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                    If HasPermission(PermissionString, 581) = False Then
                        Using PinForm As New Classes.FrmConfimPasswordPIN
                            PinForm.ShowDialog()
                            If PinForm.P = 0 Then Exit Sub
                        End Using
                    End If
                    DeleteRecord()
                End If
            Else
                MessageBox.Show(GetMsg("SelectDeleteDocN"), GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the journal entry for a posted invoice as a non-modal MDI sibling, with permission 44
    ''' required.
    ''' </summary>
    Private Sub LblGaidNo_Click(sender As Object, e As EventArgs) Handles LblGaidNo.Click
        If LblGaidNo.Text <> "0" Then
            If HasPermission(PermissionString, 44) = True Then
                Dim F As New Accounting.FrmMovementsEntry
                F.DocNoR = LblGaidNo.Text
                F.DocDetailNoR = TxtInvoiceNo.Text
                F.DocDetailTypeR = 30
                F.MdiParent = Me.MdiParent
                F.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the user-transactions report for this invoice number, with permission 477 required.
    ''' </summary>
    Private Sub LblUserNo_Click(sender As Object, e As EventArgs) Handles LblUserNo.Click
        If LblUserNo.Text <> "0" Then
            If HasPermission(PermissionString, 477) = True Then
                Dim F As New BasicData.FrmReportOfAllTransUser
                F.FrmTypeID = 204
                F.FrmInINo = TxtInvoiceNo.Text
                F.MdiParent = Me.MdiParent
                F.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' GetReturnNo runs before the label is read, so the check sees the current return number. The
    ''' return form's width comes from the stored "RBook" size unless that is "0".
    ''' </summary>
    Private Sub LblReturnInNo_Click(sender As Object, e As EventArgs) Handles LblReturnInNo.Click
        GetReturnNo()
        If LblReturnInNo.Text <> "0" Then
            If HasPermission(PermissionString, 600) = True Then
                Dim F As New FrmReturnInvoiceJobOrder
                If GetSizeWForm("RBook") <> "0" Then
                    F.Width = GetSizeWForm("RBook")
                End If
                F.GetTypeAddj("", LblReturnInNo.Text)
                F.MdiParent = Me.MdiParent
                F.Show()
            End If
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub

    ''' <summary>
    ''' Removes the offer and bundle lines tied to a removed item: lines whose OfferItem or ProductItem is the item and whose ItemSpID is its batch.
    ''' Walks backward so a deletion does not shift the rows still to be visited.
    ''' </summary>
    Sub DeleteMulteRows(ByVal IteID As String, ByVal UniID As String, ByVal BatNo As String)
        ' UniID is not used in the match. Rows are matched on ItemSpID, so a line tied to the same
        ' item but a different batch is kept.
        For a = DGVINVOICE.Rows.Count - 1 To 0 Step -1
            Dim R As DataGridViewRow = DGVINVOICE.Rows(a)
            If R.IsNewRow Then Continue For
            ' Convert.ToString tolerates Nothing and DBNull cells, where the .Value.ToString calls
            ' in the click handler would throw.
            If (Convert.ToString(R.Cells("OfferItem").Value) = IteID Or Convert.ToString(R.Cells("ProductItem").Value) = IteID) And Convert.ToString(R.Cells("ItemSpID").Value) = BatNo Then
                ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                CType(DGVINVOICE.Rows(a).DataBoundItem, DataRowView).Delete()
            End If
        Next
    End Sub
End Class
