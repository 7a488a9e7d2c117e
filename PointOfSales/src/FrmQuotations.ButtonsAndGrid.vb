' Drives the quotation form's line grid, keyboard shortcuts and toolbar modes. A grid click in
' edit mode either deletes the clicked line from the bound table TbD, together with its linked
' offer lines, and recalculates, or loads the line's values into the entry controls to be changed.
' The BrSer column opens a serial-number dialog, and its results come back through the shared
' SerialNoR, NotesItemR and EmpID fields. BTNENABLEDTRUE and BtnEnableFalse switch between browse
' and edit mode, and the other handlers read BtnSave.Enabled to tell which mode is active.
' NEWRECORD clears the form, fetches new numbers and enters edit mode.
Option Explicit On
Imports Classes
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar

Partial Public Class FrmQuotations
    Inherits System.Windows.Forms.Form

    'main


    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick


        ' Any exception in the handler ends it quietly, so a failure part way through leaves the
        ' fields loaded so far as they are.
        Try

            'edit
            If BtnSave.Enabled = True Then

                DeleteROW = ""
                ' The row index is kept as text in the shared DeleteROW field, converted back with
                ' CInt for the deletion, and reset to empty once the line is handled.
                DeleteROW = e.RowIndex.ToString
                'delete
                If e.ColumnIndex = DGVINVOICE.Columns.Item("Delete").Index Then
                    ' The line is removed only when the user answers Yes; any other answer leaves
                    ' the grid untouched.
                    If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                        ' The item, unit and batch keys are read before the row is removed because
                        ' the row and its cells are gone after the deletion. DeleteMulteRows then
                        ' works from these copied keys.
                        Dim itemNo As String = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                        Dim un As String = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                        Dim ba As String = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(CInt(DeleteROW)).DataBoundItem, DataRowView).Delete()

                        ' Runs after the main line is gone, so the offer and bundle lines keyed on
                        ' the same item and batch leave TbD too.
                        DeleteMulteRows(itemNo, un, ba)

                        ' Totals are recomputed from the lines that remain before FillData and
                        ' ClearText reset the entry area.
                        SUMTotal()
                        SumUnitItems()

                        FillData()
                        DeleteROW = ""
                        ClearText()
                        CmbItemNo.Focus()
                    End If
                Else
                    ' Loads the clicked line for editing. CmbItemNo_Leave is called directly so
                    ' its work for the item runs before the unit is chosen. The warehouse is set
                    ' before GetBatchNo because that call is given the item, branch and warehouse
                    ' and the batch box, and only then is the batch selected.
                    TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                    CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                    CmbItemNo_Leave(sender, e)

                    CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                    CmbUnitName_SelectionChangeCommitted(sender, e)

                    CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                    Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CStr(CmbWarehoseName.SelectedValue), CmbBatchNo)

                    CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                    TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString

                    TxtBounsQty.Text = DGVINVOICE.CurrentRow.Cells("QuantityBouns").Value.ToString
                    ' Val reads the leading number and gives 0 for text that is not numeric. For
                    ' example, 12.345678 shows as 12.3457 at four places, while TaxPerItem below
                    ' keeps two.
                    TxtPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Price").Value.ToString), 4)
                    TxtTaxItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxDetails").Value.ToString), 4)
                    TxtTaxPerItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxPerItem").Value.ToString), 2)
                    TxtDiscountItems.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("DiscountDetails").Value.ToString), 4)
                    TxtCostPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString), 4)
                    ' TaxPerOld keeps the line's AmountVan as it was before the edit. Unlike Val,
                    ' CDec throws on text that is not a number, and the Catch then ends the
                    ' handler with the later fields not loaded.
                    TaxPerOld = CDec(DGVINVOICE.CurrentRow.Cells("AmountVan").Value.ToString)
                    TxtTaxCode.Text = DGVINVOICE.CurrentRow.Cells("TaxCode").Value.ToString

                    ' Serial numbers, notes and employee are held in form fields rather than
                    ' controls, so the serial dialog path below works from the same values.
                    SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString
                    NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                    EmpID = DGVINVOICE.CurrentRow.Cells("EmployeeID").Value.ToString
                    TxtQty.Focus()
                End If

            End If


            ' This branch runs in both modes; only the dialog's editability depends on the mode.
            If e.ColumnIndex = DGVINVOICE.Columns.Item("BrSer").Index Then
                SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString
                NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                EmpID = DGVINVOICE.CurrentRow.Cells("EmployeeID").Value.ToString
                Dim f = New FrmInvoiceSerialNo()

                ' In edit mode the dialog's grid, note, employee box and save button are unlocked;
                ' in browse mode it opens read-only.
                If BtnSave.Enabled = True Then
                    f.DGVINVOICE.ReadOnly = False
                    f.TxtNote.ReadOnly = False
                    f.BtnSave.Enabled = True
                    f.CmbEmpName.Enabled = True
                    f.DGVINVOICE.AllowUserToAddRows = True
                Else
                    f.DGVINVOICE.ReadOnly = True
                    f.TxtNote.ReadOnly = True
                    f.BtnSave.Enabled = False
                    f.CmbEmpName.Enabled = False
                    f.DGVINVOICE.AllowUserToAddRows = False
                End If

                f.IID = DGVINVOICE.CurrentRow.Cells("ItemID").Value
                ' ShowDialog blocks until the dialog closes. Whatever SerialNoR, NotesItemR and
                ' EmpID hold afterwards is written back into the current row.
                f.ShowDialog()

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

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        ' Handling DataError at all stops the DataGridView from showing its default error dialog
        ' for a bad cell value; the error is then ignored.
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub



    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' 256 and 260 are the Windows key-down and system-key-down messages. Returning True marks
        ' the key as handled, so the focused control never sees it. This holds even when the
        ' matching button is disabled and nothing runs.
        If msg.Msg = 256 OrElse msg.Msg = 260 Then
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
                    ' BtnSave is enabled in edit mode and BtnExit in browse mode, so with the two
                    ' mode methods below Escape closes the form in either mode.
                    If BtnSave.Enabled = True Or BtnExit.Enabled = True Then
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
    ''' Browse mode: only Undo and Save are off, and the grid fills the form with its headers shown.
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
        BtnInventoryDevice.Visible = False
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        BTNCONTRALTRUE()
        ' Every text and combo box is disabled first, and SetThisFormPermissions runs after it, so
        ' any control that method turns back on is not undone here.
        EnableFalseTextBox(Me)
        SetThisFormPermissions()

        TxtTime.Enabled = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        LblPerTax.Visible = False
        TxtTaxPerItem.Visible = False
        LblQtyBouns.Visible = False
        TxtBounsQty.Visible = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False

    End Sub
    ''' <summary>
    ''' Edit mode: the grid docks at the bottom without headers so the entry controls above it are
    ''' visible.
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
        BtnInventoryDevice.Visible = True
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False

        ' Everything is enabled first, and the permission checks below then lock single controls.
        ' Running them in the other order would undo the locks.
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()

        TxtBounsQty.Enabled = ClsPer.HasPermission(PermissionString, 659)
        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, 689)
        TxtTaxPerItem.ReadOnly = True
        ' NEWRECORD sets the number box editable before calling this, so without this permission
        ' it is locked again.
        If ClsPer.HasPermission(PermissionString, 688) = False Then TxtInvoiceNo.ReadOnly = True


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

        TxtTime.Enabled = False

        ' A SalesmanPosID of "0" leaves the salesman free to choose; any other value preselects it
        ' and locks the box. Preselection happens only while X is False, which NEWRECORD sets.
        If SalesmanPosID <> "0" Then
            If X = False Then CmbNameSalesman.SelectedValue = SalesmanPosID
            CmbNameSalesman.Enabled = False
        Else
            If X = False Then CmbNameSalesman.SelectedValue = 0
        End If
        If CostCenterPosID <> "0" Then
            If X = False Then CmbCostCenter.SelectedValue = CostCenterPosID
            CmbCostCenter.Enabled = False
        Else
            If X = False Then CmbCostCenter.SelectedValue = 0
        End If

        ClearText()

        LblPerTax.Visible = False
        TxtTaxPerItem.Visible = False
        LblQtyBouns.Visible = False
        TxtBounsQty.Visible = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False


    End Sub
    ''' <summary>
    ''' Recurses before checking the control itself, so text and combo boxes nested in panels or
    ''' group boxes are reached too; other control types are left alone.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctl As Control In root.Controls
            EnableFalseTextBox(ctl)
            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).Enabled = False
            End If
            If TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).Enabled = False
            End If
        Next
    End Sub
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctl As Control In root.Controls
            EnableTrueTextBox(ctl)
            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).Enabled = True
            End If
            If TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).Enabled = True
            End If
        Next
    End Sub
    Public Sub PostGaid(ByVal UserIDR As String)
        Try
            ' The title with the user's name is set only when an invoice number exists. LblUserNo
            ' keeps the user ID that LblUserNo_Click reads.
            If TxtInvoiceNo.Text <> "" Then
                Text = Clsmain.GetMsg("QuotionInvoice") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
            End If
            LblGaidNo.Text = "====="
            LblUserNo.Text = UserIDR
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LblUserNo_Click(sender As Object, e As EventArgs) Handles LblUserNo.Click

        ' "0" means there is no user to report on. With the permission, the report opens as a
        ' child of the same MDI parent, filtered to form type 40 and this invoice number.
        If LblUserNo.Text = "0" Then Exit Sub
        If ClsPer.HasPermission(PermissionString, 477) Then
            Dim B = New BasicData.FrmReportOfAllTransUser
            B.FrmTypeID = 40
            B.FrmInINo = TxtInvoiceNo.Text
            B.MdiParent = Me.MdiParent
            B.Show()
        End If
    End Sub


    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
      NEWRECORD()
    End Sub


    Private Sub NEWRECORD()
        Try
            X = False

            ' Control state is cleared before new numbers are fetched, and TbD is emptied so the
            ' bound grid starts with no lines.
            CLEARDATA()
            TbD.Clear()

            ' The next InvoiceCode fills TxtID. The visible invoice number is counted among
            ' invoices with FrmValue 8 in the current branch and financial year.
            TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")

            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 8, "BranchID", BranchID, "FinancialID", FinancialID)

            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            DTSalesman.Text = Format(Now, "yyyy/MM/dd")
            DTEndDate.Text = Format(Now, "yyyy/MM/dd")
            TxtInvoiceNo.ReadOnly = False

            CmbTypeInvoice.SelectedIndex = 0
            CmbPolicy.SelectedValue = 0

            CmbNameCustomers.SelectedValue = 0


            ' BtnEnableFalse runs after X is set to False, so it also applies the fixed salesman
            ' and cost centre.
            BtnEnableFalse()

            ProTax = 1

            PostGaid(UserLoginID)
            OfferItems = Clsmain.GetOfferSales()


            TxtInvoiceNo.Focus()
            TxtInvoiceNo.SelectAll()


            FillCustomerBranch("0")


        Catch ex As Exception

        End Try
    End Sub

    Private Sub CLEARDATA()
        ' Only the form's direct child controls are walked, unlike the recursive enable methods.
        ' ClearNew then resets specific labels and boxes.
        For Each ctl As Control In Controls
            If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Then ctl.Text = ""
        Next
        ClearNew()
    End Sub

    Public Sub ClearNew()

        ' The numeric 0 becomes the text "0" by implicit conversion.
        TxtPerCu.Text = (0)
        LblCustomerBalance.Text = (0)
        LblCountNo.Text = (0)
        LbLItemQty.Text = 0
        LblCopyNo.Text = 0
        LblProfit.Text = 0
        LblQtyUnit.Text = ""

        CmbItemNo.Text = ""
        CmbItemName.Text = ""


        TxtSalesmanNo.Text = ""
        TxtContractNo.Text = ""
        CustOffer = "0"

    End Sub

    ''' <summary>
    ''' Removes the offer and bundle lines tied to a removed item: lines whose OfferItem or ProductItem is the item and whose ItemSpID is its batch.
    ''' Walks backward so a deletion does not shift the rows still to be visited.
    ''' </summary>
    Sub DeleteMulteRows(ByVal IteID As String, ByVal UniID As String, ByVal BatNo As String)
        For a = DGVINVOICE.Rows.Count - 1 To 0 Step -1
            Dim R As DataGridViewRow = DGVINVOICE.Rows(a)
            ' The placeholder new row is skipped because it has no bound DataRowView to delete.
            If R.IsNewRow Then Continue For
            ' Convert.ToString turns an empty cell into "", so such a cell matches only an empty
            ' key. For example, deleting item A12 of batch B1 removes each line whose OfferItem or
            ' ProductItem is A12 and whose ItemSpID is B1.
            If (Convert.ToString(R.Cells("OfferItem").Value) = IteID Or Convert.ToString(R.Cells("ProductItem").Value) = IteID) And Convert.ToString(R.Cells("ItemSpID").Value) = BatNo Then
                ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                CType(DGVINVOICE.Rows(a).DataBoundItem, DataRowView).Delete()
            End If
        Next
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
End Class
