' Drives the production-order form's toolbar and grids: it switches between browse mode
' (BTNENABLEDTRUE) and edit mode (BtnEnableFalse), maps function keys to the toolbar actions, and
' loads or deletes lines in DGVINVOICE. It also keeps the item, quantity and net totals and the
' summary rows of the other grids up to date. NEWRECORD clears the form, fetches the next codes
' and enters edit mode. Saving runs validation and a non-empty-lines check before pricing,
' quantities and SaveRecord. The methods share form state: DeleteROW holds the clicked row index,
' X controls the cost-centre preset, and TbR and TbE hold the summary grid rows.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Partial Public Class FrmOrderProduction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the 1-based position in LisNo, e.g. 5 items with index 2 selected gives "3" of "5".
    ''' With no selection the index is -1, so it shows 0 and only the forward buttons can be
    ''' enabled. Any exception is swallowed.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim RecCount As Integer
            Dim CurrRec As Integer
            Dim FirstRecord As Boolean = False
            Dim LastRecord As Boolean = False
            RecCount = LisNo.Items.Count
            CurrRec = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") & CurrRec.ToString & Clsmain.GetMsg("ToN") & RecCount.ToString
            ' FirstRecord is true when a record exists before the current one, so it enables the
            ' backward buttons; LastRecord does the same for the forward buttons.
            If LisNo.SelectedIndex > 0 Then FirstRecord = True
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
                LastRecord = True
            End If
            BtnFirst.Enabled = FirstRecord
            BtnPrevious.Enabled = FirstRecord
            BtnNext.Enabled = LastRecord
            BtnLast.Enabled = LastRecord
            If RecCount = 0 Then CLEARDATA()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub

    ''' <summary>
    ''' Edit mode locks all four navigation buttons so the user cannot move off the record being
    ''' edited.
    ''' </summary>
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    ''' <summary>
    ''' Enables all four buttons whatever the position; only RecordCount narrows them to the current
    ''' record.
    ''' </summary>
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub

    ''' <summary>
    ''' Shared by five numeric boxes: accepts digits (codes 48-57), '.' (46) and backspace (8); any
    ''' other key is marked handled and never reaches the box. Only single characters are checked,
    ''' so the text as a whole is not parsed.
    ''' </summary>
    Private Sub TxtQty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtQty.KeyPress, TxtPriceCost.KeyPress, TxtAmount.KeyPress, TxtPer.KeyPress, TxtQtymr.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub CmbUnitName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        ' Val turns a missing or non-numeric lookup into 0, so an unknown item/unit/branch pair
        ' shows a quantity of 0 rather than failing.
        TxtQtyFill.Text = Val(Clsmain.GetEnter8("UnitsItems", "Qty", "ItemID", CmbItemNo.Text, "UnitID", CmbUnitName.SelectedValue, "BranchID", BranchID))
        TxtPriceCost.Text = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 2)), 4)
    End Sub

    ''' <summary>
    ''' Acts only in edit mode, signalled by BtnSave being enabled. A click on the Delete column
    ''' removes the line after a confirmation that defaults to No; any other column loads that line
    ''' into the entry fields.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If BtnSave.Enabled Then
                DeleteROW = ""
                ' A header click gives RowIndex -1, so the row lookup below throws and is
                ' swallowed by the Catch.
                DeleteROW = e.RowIndex.ToString
                If e.ColumnIndex = DGVINVOICE.Columns.Item("Delete").Index Then
                    Dim result As String = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                    If result = DialogResult.Yes Then
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        ' After the bound row is deleted, the grid is refilled, the entry fields
                        ' cleared, material prices refreshed and totals recomputed, in that order.
                        FillData()
                        DeleteROW = ""
                        ClearText()
                        CmbItemNo.Focus()
                        FillPriceMatrila()
                        SUMTotal()
                    End If
                Else
                    TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                    CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                    ' The item's Leave handler runs before the unit is set, so the unit choice is
                    ' applied after the item has been loaded.
                    CmbItemNo_Leave(sender, e)
                    CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                    ' The unit handler fills TxtPriceCost from the price list; the line's stored
                    ' cost price replaces it below.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                    ' The batch list depends on item, branch and warehouse, so it is refilled
                    ' before the line's batch is selected.
                    Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                    CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                    TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
                    TxtPriceCost.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString), 4)
                    TxtQty.Focus()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Having a handler at all stops the grid from showing its default data-error dialog; the Try
    ''' block itself holds nothing that can throw.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()

        End Try
    End Sub

    '#################################################################################
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean


        ' Maps F2 new, F3 edit, F4 print, F5 save, F6 undo, F7 find, F8 delete and Esc close. Each
        ' key acts only when its toolbar button is enabled, so the keys follow the same mode rules
        ' as the buttons. Every path returns the default False, so the key is still reported as
        ' unhandled.
        If keyData = Keys.F8 Then
            If BtnDelete.Enabled Then
                DELETERECORDmESSGE()
            Else
                Exit Function
            End If

        End If
        If keyData = Keys.F2 Then
            If BtnNew.Enabled Then
                NEWRECORD()
            Else
                Exit Function
            End If

        End If
        If keyData = Keys.F6 Then
            If BtnUndo.Enabled Then
                BTNUNDORECORD()
            Else
                Exit Function
            End If

        End If
        If keyData = Keys.F7 Then
            If BtnFind.Enabled Then
                BTNFINDRECORD()
            Else
                Exit Function
            End If

        End If
        If keyData = Keys.F3 Then
            If BtnEdit.Enabled Then
                BTNEDITRECORD()
            Else
                Exit Function
            End If

        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled Then
                BTNPRINTED()
            Else
                Exit Function
            End If

        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled Then
                BTNSAVEANDUPDATERECORD()
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled Then
                Me.Close()
            Else
                Exit Function
            End If
        End If

    End Function
    '#################################################################################
    Private Sub BTNENABLEDTRUE()
        ' Browse mode: only the record-level actions are available, and save, undo and cost
        ' editing are off.
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnPrintDe.Enabled = True
        BtnAddCostPrice.Enabled = False
        ' Browse mode gives the grids the whole area with headers; edit mode docks them at the
        ' bottom without headers to leave room for the entry fields.
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        DGVINVOICER.Dock = DockStyle.Fill
        DGVINVOICER.ColumnHeadersVisible = True
        BtbJobOrderNo.Enabled = False
        BtnRepetInvoice.Enabled = True
        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        ' Runs after the generic enable and disable calls, so whatever it sets overrides them.
        SetThisFormPermissions()
        TxtTime.Enabled = False
        TxtPriceCost.Visible = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        DGVINVOICEE.Columns("Amount").ReadOnly = True
        DGVINVOICEE.Columns("Notes").ReadOnly = True
        DGVINVOICER.Columns("QuantityR").ReadOnly = True
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        LblBatchNoR.Visible = False
        CmbBatchNoR.Visible = False
    End Sub
    Private Sub BtnEnableFalse()
        ' Edit mode is the mirror of BTNENABLEDTRUE, except that it unlocks the expense grid's
        ' Amount and Notes columns and locks navigation.
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnPrintDe.Enabled = False
        BtnAddCostPrice.Enabled = True
        BtnRepetInvoice.Enabled = False
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        DGVINVOICER.Dock = DockStyle.Bottom
        DGVINVOICER.ColumnHeadersVisible = False
        BtbJobOrderNo.Enabled = True
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        ' NEWRECORD unlocks the invoice number just before calling here, so without permission 742
        ' it is locked again.
        If ClsPer.HasPermission(PermissionString, 742) = "False" Then
            TxtInvoiceNo.ReadOnly = True
        End If
        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, 743)
        TxtTime.Enabled = False
        TxtPriceCost.Visible = False
        DGVINVOICEE.Columns("Amount").ReadOnly = False
        DGVINVOICEE.Columns("Notes").ReadOnly = False
        ' A configured POS cost centre (not "0") is preset and locked. X being True skips the
        ' preset, and both new-record paths set X to False first.
        If CostCenterPosID <> "0" Then
            If Not X Then CmbCostCenter.SelectedValue = CostCenterPosID
            CmbCostCenter.Enabled = False
        Else
            If Not X Then CmbCostCenter.SelectedValue = 0
        End If
        ClearText()
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        LblBatchNoR.Visible = False
        CmbBatchNoR.Visible = False
    End Sub
    ''' <summary>
    ''' Walks the control tree depth first, so text and combo boxes inside nested containers are
    ''' reached too; other control types are left alone.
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
    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub

    ''' <summary>
    ''' Differs from NEWRECORD: it does not run CLEARDATA or FillGridAdju, and it resets the cost
    ''' centre, main account and customer selections.
    ''' </summary>
    Private Sub NEWRECORD1()
        Try
            X = False
            TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
            ' The invoice number is the next value of InvoiceID within FrmValue 23, the current
            ' branch and the financial period. TxtID is the next InvoiceCode over the whole table.
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 23, "BranchID", BranchID, "FinancialID", FinancialID)
            ' Date uses yyyy/MM/dd and time uses 24-hour HH:mm.
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            TxtTime.Text = Format(Now, "HH:mm")
            TxtInvoiceNo.ReadOnly = False
            BtnEnableFalse()
            FillGridEx("N")
            CmbStats.SelectedValue = 0
            TabControl1.SelectedIndex = 0
            TxtInvoiceNo.Focus()
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            TxtInvoiceNo.SelectAll()
            PostGaid(UserLoginID)
            CmbTypeInvoice.SelectedIndex = 0
            If CostCenterPosID = "0" Then CmbCostCenter.SelectedValue = 0
            CmbBranchName.SelectedValue = CInt(BranchID)
            CmbMainAcc.SelectedValue = 0
            CmbNameCustomers.SelectedValue = 0
            TypeProduction()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub NEWRECORD()
        Try
            X = False
            ' Clearing comes first so that the fresh codes set below are not wiped. A failure
            ' part-way is swallowed and leaves the form half-initialised.
            CLEARDATA()
            TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 23, "BranchID", BranchID, "FinancialID", FinancialID)
            FillGridAdju()
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            TxtTime.Text = Format(Now, "HH:mm")
            TxtInvoiceNo.ReadOnly = False
            BtnEnableFalse()
            FillGridEx("N")
            CmbStats.SelectedValue = 0
            TabControl1.SelectedIndex = 0
            TxtInvoiceNo.Focus()
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            TxtInvoiceNo.SelectAll()
            PostGaid(UserLoginID)
            CmbTypeInvoice.SelectedIndex = 0
            CmbBranchName.SelectedValue = CInt(BranchID)
            TypeProduction()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears only text and combo boxes that are direct children of the form; boxes inside panels
    ''' or tabs keep their text. The counter labels reset to 0.
    ''' </summary>
    Private Sub CLEARDATA()
        Dim ctrl As System.Windows.Forms.Control
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Then
                ctrl.Text = ""
            End If
        Next
        LblCustomerBalance.Text = 0
        LblCountNo.Text = 0
        LbLItemQty.Text = 0
        LblCopyNo.Text = 0
        LblReturnInNo.Text = 0
        LblQtyUnit.Text = ""
    End Sub
    Private Sub SUMTotal()
        ' Item quantities are summed through the label text, e.g. lines of 2.5 and 3 give 5.5,
        ' rounded to 2 places at the end. Net is the NetDetails sum rounded to 2 places and then
        ' passed to GetDis.
        LblCountNo.Text = DGVINVOICE.Rows.Count
        LbLItemQty.Text = "0"
        For Each CurrentRow As DataGridViewRow In DGVINVOICE.Rows()
            LbLItemQty.Text = Val(CurrentRow.Cells("Quantity").Value) + Val(LbLItemQty.Text)
        Next
        TxtNet.Text = Clsmain.GetDis(Math.Round(Val(SUMTotalN("NetDetails")), 2))
        LbLItemQty.Text = Math.Round(Val(LbLItemQty.Text), 2)
        FillGridUnit()
    End Sub
    ''' <summary>
    ''' Sums column T of DGVINVOICER and skips rows whose ItemIDR is DBNull. ADDTotal never sets
    ''' ItemIDR on its separator and total rows, so they stay out of the sum unless that column has
    ''' a default.
    ''' </summary>
    Public Function SUMTotal(ByVal T As String)
        Dim SUMT As Object = 0
        For Each row As DataGridViewRow In DGVINVOICER.Rows()
            If IsDBNull(row.Cells("ItemIDR").Value) Then Continue For
            SUMT = Val(row.Cells(If(T, "")).Value) + Val(SUMT)
        Next
        Return SUMT
    End Function
    ''' <summary>
    ''' Sums Amount over every row of the expense grid with no row skipped.
    ''' </summary>
    Public Function SUMTotalE()
        Dim SUMT As Object = 0
        For Each row As DataGridViewRow In DGVINVOICEE.Rows()
            SUMT = Val(row.Cells("Amount").Value) + Val(SUMT)
        Next
        Return (SUMT)
    End Function
    ''' <summary>
    ''' Skips rows whose summed cell is DBNull, e.g. 10, DBNull and 2.5 give 12.5.
    ''' </summary>
    Public Function SUMTotalN(ByVal T As String)
        Dim SUMT As Object
        SUMT = 0
        For Each row As DataGridViewRow In DGVINVOICE.Rows()
            If IsDBNull(row.Cells(If(T, "")).Value) Then Continue For
            SUMT = Val(row.Cells(If(T, "")).Value) + Val(SUMT)
        Next
        SUMTotalN = SUMT
    End Function
    ''' <summary>
    ''' ADDTotalEx's separator row has a DBNull Amount and is skipped, but its total row holds a
    ''' number, so summing after it is added counts that row too.
    ''' </summary>
    Public Function SUMTotalNE(ByVal T As String)
        Dim SUMT As Object
        SUMT = 0
        For Each row As DataGridViewRow In DGVINVOICEE.Rows()
            If IsDBNull(row.Cells(If(T, "")).Value) Then Continue For
            SUMT = Val(row.Cells(If(T, "")).Value) + Val(SUMT)
        Next
        SUMTotalNE = SUMT
    End Function
    ''' <summary>
    ''' Each sum is taken while the new row is being built, before it is added, so the total never
    ''' includes itself. The quantity is rounded to 2 places and the value to 4.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim dr As DataRow = TbR.NewRow
            dr("ItemName") = "================"
            dr("Unit") = "====="
            TbR.Rows.Add(dr)
            dr = TbR.NewRow
            dr("ItemName") = Clsmain.GetMsg("TotalN")
            dr("QuantityR") = Math.Round(Val(SUMTotal("QuantityR")), 2)
            dr("TotalDetailsR") = Math.Round(Val(SUMTotal("TotalDetailsR")), 4)
            TbR.Rows.Add(dr)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ADDTotalEx()
        Try
            ' Summary rows are added only in browse mode, so they never enter a table being edited
            ' and saved.
            If Not BtnSave.Enabled Then
                Dim dr As DataRow = TbE.NewRow
                dr("CostName") = "================"
                TbE.Rows.Add(dr)
                dr = TbE.NewRow
                dr("CostName") = Clsmain.GetMsg("TotalN")
                dr("Amount") = Math.Round(Val(SUMTotalNE("Amount")), 2)
                TbE.Rows.Add(dr)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    Private Sub BTNSAVEANDUPDATERECORD()
        ' Validation and the non-empty-lines check both run before any pricing or quantity step,
        ' so a rejected save changes nothing.
        If Validations() = True Then
            If Not DGVINVOICE.Rows.Count > 0 Then
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            Else
                FillPriceExpress()
                FillQuantity()

                SaveRecord()
            End If
        End If
    End Sub

    Private Sub DELETERECORDmESSGE()
        If BtnDelete.Enabled Then
            ' An empty TxtID means no document is loaded. Deleting needs a confirmation that
            ' defaults to No, and users without permission 581 must also pass the PIN dialog with
            ' a nonzero P.
            If Not TxtID.Text = "" Then
                Dim result As String = MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                If result = DialogResult.Yes Then
                    If Not ClsPer.HasPermission(PermissionString, 581) Then
                        Dim F = New Classes.FrmConfimPasswordPIN()
                        F.ShowDialog()
                        If F.P = 0 Then Exit Sub
                    End If
                    DeleteRecord()

                Else
                    Exit Sub
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub

End Class
