' Runs the purchase-invoice form's record navigation, its browsing and editing modes, the setup of
' a new invoice, and the editing of invoice lines in DGVINVOICE. Navigation moves the selection in
' LisNo and then calls GetInvoiceShow. RecordCount turns LisNo's position into the counter label
' and the enabled state of the four navigation buttons. BTNENABLEDTRUE and BtnEnableFalse switch
' between browsing and editing, and BtnSave.Enabled is the flag the grid click and the Escape key
' read to tell which mode is active. Invoice lines live in TbD, and removing one rebuilds the
' totals, the unit summary in LblQtyUnit and the entry fields.
Imports System.Data.SqlClient
Imports System.Math
Imports Classes.Class_Permissions
Imports BasicData.ModelsGridView
Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form

    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub

    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub

    ''' <summary>
    ''' LisNo must hold at least one item, because index 0 is out of range on an empty list.
    ''' </summary>
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' RecordCount disables BtnFirst and BtnPrevious on the first record, and BtnNext and BtnLast
    ''' on the last one, so these one-step moves are expected to run only while a neighbour exists.
    ''' </summary>
    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex -= 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex += 1
        GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' The last index is Count - 1. For example, 7 invoices give index 6.
    ''' </summary>
    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = (LisNo.Items.Count - 1)
        GetInvoiceShow()
    End Sub


    Private Sub RecordCount()
        Try
            Dim CountRec As Integer ''Count Number of Record
            Dim CurRec As Integer ''Current  Record
            Dim BnPvt As Boolean = False
            Dim BnNEx As Boolean = False
            CountRec = LisNo.Items.Count
            ' The label is 1-based. With SelectedIndex 2 and 5 items, CurRec is 3 and the label
            ' reads FromN 3 ToN 5, using the message texts.
            CurRec = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = GetMsg("FromN") & CurRec.ToString() & GetMsg("ToN") & CountRec.ToString()

            ' Backward buttons are enabled only past the first record, and forward buttons only
            ' before the last. With a single item, both flags stay False.
            If LisNo.SelectedIndex > 0 Then : BnPvt = True : Else : BnPvt = False : End If
            If LisNo.SelectedIndex < (LisNo.Items.Count - 1) Then : BnNEx = True : Else : BnNEx = False : End If

            BtnFirst.Enabled = BnPvt
            BtnPrevious.Enabled = BnPvt
            BtnNext.Enabled = BnNEx
            BtnLast.Enabled = BnNEx
            ' On an empty list, SelectedIndex is -1, so CurRec shows 0, both tests fail, all four
            ' buttons are disabled and CLEARDATA blanks the form.
            If CountRec = 0 Then : CLEARDATA() : End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' BtnEnableFalse calls this so that nothing can be browsed while an invoice is being edited.
    ''' BTNCONTRALTRUE turns all four back on without checking position, and RecordCount narrows
    ''' them again.
    ''' </summary>
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub

    ''' <summary>
    ''' Only the digits 0 to 9 (codes 48 to 57), the period (46) and backspace (8) get through.
    ''' Every other key is marked Handled, so it never reaches the text box.
    ''' </summary>
    Private Sub TxtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQty.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then

        Else
            If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then

            Else

                e.Handled = True

            End If
        End If
    End Sub
    ''' <summary>
    ''' Tb2 is cleared before filling, so repeated calls do not stack duplicate unit rows.
    ''' SumUnitItems looks up unit names in Tb2, so this fill must happen before the summary can
    ''' show any names.
    ''' </summary>
    Private Sub FillGridUnit()
        Try
            Ad2 = New SqlDataAdapter("Select MDCode,MName,MNameEng from MainData where MFrmValue= 1", SqlConstring) ''Unit 
            cmd2 = New SqlCommandBuilder(Ad2)
            Tb2.Clear()
            Ad2.Fill(Tb2)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Groups the grid lines by UnitID and sums their Quantity, then writes one line per unit as
    ''' the rounded total followed by the unit name. For example, lines (unit 3, qty 2), (unit 3,
    ''' qty 1.5) and (unit 5, qty 4) give 3.5 with unit 3's name and 4 with unit 5's name.
    ''' </summary>
    Public Sub SumUnitItems()
        Try
            Dim unitJoined As String = ""
            ' Only the exact string en-Us selects the English name column. Any other value reads
            ' MName.
            Dim columnName As String = If(currentLanguage = "en-Us", "MNameEng", "MName")
            ' Dictionary to hold unique UnitIDs and their cumulative quantity
            Dim unitSums As New Dictionary(Of Integer, Decimal)

            ' Iterate through the DataGridView rows, summing up quantity for each unique UnitID
            For row As Integer = 0 To DGVINVOICE.Rows.Count - 1
                ' The grid's placeholder row for new entries has no data, so it is left out of the
                ' sums.
                If Not DGVINVOICE.Rows(row).IsNewRow Then
                    ' Val turns empty or non-numeric text into 0, so such cells count under unit 0
                    ' or add nothing to a quantity.
                    Dim unitId As Integer = Val(DGVINVOICE.Rows(row).Cells("UnitID").Value)
                    Dim quantity As Decimal = Val(DGVINVOICE.Rows(row).Cells("Quantity").Value)

                    If unitSums.ContainsKey(unitId) Then
                        unitSums(unitId) += quantity
                    Else
                        unitSums.Add(unitId, quantity)
                    End If
                End If
            Next

            ' Concatenate unit names and their total quantities
            For Each unitId As Integer In unitSums.Keys
                Dim unitName As String = ""
                ' When Tb2 holds no rows, the name stays blank and only the quantity is shown.
                If Tb2.Rows.Count > 0 Then
                    ' Min picks a single name even if a code appears more than once. A code with
                    ' no match yields DBNull, whose ToString is empty.
                    unitName = Tb2.Compute("Min(" & columnName & ")", "MDCode='" & unitId & "'").ToString()
                End If
                ' Math.Round uses banker's rounding at midpoints. For example, 3.456 becomes 3.46,
                ' and 2.345 becomes 2.34.
                Dim unitSum As String = Math.Round(unitSums(unitId), 2) & " " & unitName

                ' A line break is placed only between entries, so the label has no trailing
                ' newline.
                If unitJoined = "" Then
                    unitJoined = unitSum
                Else
                    unitJoined &= vbNewLine & unitSum
                End If
            Next

            ' Update the label text
            LblQtyUnit.Text = unitJoined
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads the price data for the chosen item, unit and branch into ClsItem, then copies it into
    ''' the entry fields. TaxPerOld keeps the item's own tax percent. The shown percent is that
    ''' value times ProTax, so 15 with ProTax 1 shows 15, and with ProTax 0 shows 0.
    ''' </summary>
    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 1, 5)
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        TaxPerOld = Val(ClsItem.ItemTaxPer)
        TxtTaxPerItem.Text = Val(ClsItem.ItemTaxPer) * Val(ProTax)
    End Sub

    ''' <summary>
    ''' Grid clicks act on lines only in edit mode. There, the Delete column removes a line after
    ''' confirmation, and any other column loads the line into the entry fields. The BrSer column
    ''' opens the serial dialog in either mode. In edit mode, clicking BrSer first loads the line,
    ''' because it is not the Delete column.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try


            '-------------------Edit InvoiceDetail--------------------
            If BtnSave.Enabled = True Then
                DeleteROW = ""
                ' The clicked row index is kept as text in DeleteROW. It is cleared again after a
                ' blocked delete, a completed delete and the serial dialog.
                DeleteROW = e.RowIndex.ToString()

                If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                    ' While HasInStockReceiptPurchaseOrder is True, no line can be deleted.
                    ' NEWRECORD and NEWRECORD1 reset it to False.
                    If HasInStockReceiptPurchaseOrder Then
                        DeleteROW = ""
                        Return
                    End If
                    If MessageBox.Show(GetMsg("DeleteN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                        ' DeleteROW holds the row index as text and is converted on use. Totals,
                        ' the unit summary and the entry fields are rebuilt only after the row is
                        ' gone.
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        SUMTotal()
                        FillData()
                        SumUnitItems()
                        ClearText()
                        DeleteROW = ""
                        FocusPurchaseItemEntry()   'Focus on Item Name after Deleting A row

                    End If
                Else
                    ' The order matters here. CmbItemNo_Leave runs first for the item. The unit
                    ' handler is called directly because setting SelectedValue in code does not
                    ' raise SelectionChangeCommitted. Only after that are the stored line values
                    ' copied in, overwriting the current item prices the handler just loaded.
                    TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString()
                    CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString()
                    CmbItemNo_Leave(sender, e)
                    CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString()
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString()
                    'fill BatchNo To Combo
                    GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                    CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                    TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString()
                    TxtBounsQty.Text = DGVINVOICE.CurrentRow.Cells("QuantityBouns").Value.ToString()
                    TxtPriceCurr.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("PriceF").Value.ToString()), 4)
                    TxtPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Price").Value.ToString()), 4)
                    TxtDiscountItems.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("DiscountDetails").Value.ToString()), 4)
                    TxtTaxItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxDetails").Value.ToString()), 4)
                    TxtTaxPerItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxPerItem").Value.ToString()), 2)
                    ' SerialNoR and NotesItemR take the line's serial and notes text. The serial
                    ' path below writes them back into the row after its dialog closes.
                    SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString()
                    NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString()
                    TxtCostPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString()), 4)
                    TxtTaxCode.Text = DGVINVOICE.CurrentRow.Cells("TaxCode").Value.ToString()
                    SetInStockPurchaseOrderItemLock()
                    TxtQty.Focus()

                End If
            End If
            '-----Edit Serial No--------
            If e.ColumnIndex = DGVINVOICE.Columns("BrSer").Index Then

                SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString()
                NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString()
                Dim FrmInvoiceSerialNo As New PointOfSales.FrmInvoiceSerialNo
                ' The dialog's controls are Friend to PointOfSales, so they are reached by name.
                Dim SerialGrid As DataGridView = FrmInvoiceSerialNo.Controls.Find("DGVINVOICE", True)(0)
                Dim SerialNote As TextBox = FrmInvoiceSerialNo.Controls.Find("TxtNote", True)(0)
                Dim SerialSave As Button = FrmInvoiceSerialNo.Controls.Find("BtnSave", True)(0)
                ' In edit mode the dialog's grid, note and save button are editable. Otherwise
                ' they are read-only, with saving off and no new rows.
                If BtnSave.Enabled = True Then 'Edit Serial No in Edit Mode
                    SerialGrid.ReadOnly = False
                    SerialNote.ReadOnly = False
                    SerialSave.Enabled = True
                    SerialGrid.AllowUserToAddRows = True
                Else
                    SerialGrid.ReadOnly = True
                    SerialNote.ReadOnly = True
                    SerialSave.Enabled = False
                    SerialGrid.AllowUserToAddRows = False
                End If
                FrmInvoiceSerialNo.ShowDialog()
                ' After the modal dialog returns, the current values of SerialNoR and NotesItemR
                ' are written back into the clicked row.
                DGVINVOICE.CurrentRow.Cells("SerialNo").Value = SerialNoR
                DGVINVOICE.CurrentRow.Cells("NotesItem").Value = NotesItemR
                ClearText()
                CmbItemNo.Focus()
                DeleteROW = ""
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Because this handler exists, the grid does not show its default error dialog when a cell
    ''' value cannot be formatted or parsed.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' &amp;H100 and &amp;H104 are the Windows key-down and system-key-down messages. keyData
    ''' includes modifiers, so Shift+F2, for example, matches no case and goes to the base class.
    ''' Each function key runs its action only when the matching button is enabled, but still
    ''' returns True, so the key is not passed on to the focused control. F1 always opens the
    ''' provider list.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If msg.Msg = &H100 OrElse msg.Msg = &H104 Then
            Select Case keyData
                Case Keys.F1
                    ShowProvider()
                    Return True
                Case Keys.F2
                    If BtnNew.Enabled Then
                        NEWRECORD()

                    End If
                    Return True
                Case Keys.F3
                    If BtnEdit.Enabled Then
                        BTNEDITRECORD()
                    End If
                    Return True
                Case Keys.F4
                    If BtnPrint.Enabled Then
                        BTNPRINTED()
                    End If
                    Return True
                Case Keys.F5
                    If BtnSave.Enabled Then
                        BTNSAVEANDUPDATERECORD()
                    End If
                    Return True
                Case Keys.F6
                    If BtnUndo.Enabled Then
                        BTNUNDORECORD()
                    End If
                    Return True
                Case Keys.F7
                    If BtnFind.Enabled Then
                        BTNFINDRECORD()
                    End If
                    Return True
                Case Keys.F8
                    If BtnDelete.Enabled Then
                        DELETERECORDmESSGE()
                    End If
                    Return True
                Case Keys.Escape
                    ' BtnExit is enabled while browsing and BtnSave while editing, so under the
                    ' two mode routines Escape closes the form in either mode.
                    If BtnSave.Enabled Or BtnExit.Enabled Then
                        Me.Close()
                    End If
                    Return True
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' Browsing mode: only the record-level buttons are on, the grid fills the form with headers
    ''' shown, and the entry fields are disabled. SetThisFormPermissions runs after the buttons are
    ''' switched on, so any change it makes to them wins.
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
        BtnEditPrice.Enabled = True
        ChkBons.Enabled = False
        DGVINVOICE.Dock = System.Windows.Forms.DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        ToolStripMenuItem8.Enabled = True
        SetThisFormPermissions()
        TxtTime.Enabled = False
        Label26.Visible = False
        TxtPriceCurr.Visible = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        Panel4.Enabled = True
        LblQtyBouns.Visible = False
        TxtBounsQty.Visible = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        ChPayTax.Enabled = False
    End Sub
    ''' <summary>
    ''' Editing mode: only Save and Undo stay on, navigation is off, and the grid is docked to the
    ''' bottom with headers hidden. The bonus quantity and the two date pickers are enabled only
    ''' when PermissionString holds the listed permission codes.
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
        BtnEditPrice.Enabled = False
        TxtInvoiceNo.ReadOnly = True
        ChkBons.Enabled = True
        DGVINVOICE.Dock = System.Windows.Forms.DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = 0
        BTNCONTRALFALSE()
        EnableTrueTextBox(Me)
        ToolStripMenuItem8.Enabled = False
        TxtBounsQty.Enabled = ClsPer.HasPermission(PermissionString, 660)
        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, 716)
        DTDue.Enabled = ClsPer.HasPermission(PermissionString, 716)
        TxtTime.Enabled = False
        Panel4.Enabled = False
        ChPayTax.Enabled = False
        ' A value other than "0" fixes the cost center and locks the combo. The default is applied
        ' only while X is False, which NEWRECORD and NEWRECORD1 set before calling here.
        If CostCenterPosID <> "0" Then
            If X = False Then : CmbCostCenter.SelectedValue = CostCenterPosID : End If
            CmbCostCenter.Enabled = False
        Else
            If X = False Then : CmbCostCenter.SelectedValue = 0 : End If
        End If

        If CashierPosID <> "0" Then
            If X = False Then : CmbFund.SelectedValue = CashierPosID : End If
            CmbFund.Enabled = False
        Else
            ' Without a fixed cashier, the fund falls back to the first entry in the list.
            If X = False Then : CmbFund.SelectedIndex = 0 : End If
        End If
        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        LblQtyBouns.Visible = False
        TxtBounsQty.Visible = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        ' The entry fields are cleared and TypePayment runs last, after all field states above are
        ' set.
        ClearText()
        TypePayment()
    End Sub
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
    ''' <summary>
    ''' TypeIn 1 selects the first invoice type and 2 the second. Any other value leaves the current
    ''' selection as it is.
    ''' </summary>
    Public Sub GetTypeIn()
        If TypeIn = 1 Then
            CmbTypeInvoice.SelectedIndex = 0
        ElseIf TypeIn = 2 Then
            CmbTypeInvoice.SelectedIndex = 1
        End If
    End Sub
    ''' <summary>
    ''' Starts a fresh invoice. The fields and TbD lines are cleared, the next codes are fetched,
    ''' dates are set to today, and edit mode is entered after X is set to False so the cost center
    ''' and fund defaults apply. Any exception stops the remaining steps without notice.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            X = False
            CLEARDATA() ''Clear Data
            TbD.Clear() ''Clear Tbl 3
            TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 12, "BranchID", BranchID, "FinancialID", FinancialID)
            ' HH is the 24-hour clock, so 3:07 pm is written as 15:07.
            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            DtProvdDate.Text = Format(Now, "yyyy/MM/dd")
            DTDue.Text = Format(Now, "yyyy/MM/dd")
            CmbUpdatePrice.SelectedIndex = 0
            CmbPayments.SelectedIndex = 0
            CmbNameProvider.SelectedValue = 0
            BtnEnableFalse()
            GetTypeIn()
            GetDateTypeIn()
            TxtInvoiceNo.Focus()
            TxtInvoiceNo.SelectAll()
            ' With ProTax at 1, line tax percents are shown in full by the unit handler.
            ChPayTax.Checked = True
            ProTax = 1
            PostGaid(UserLoginID)
            GetCurrencyDefult()
            ConfirmInStockReceiptMismatch = False
            HasInStockReceiptPurchaseOrder = False


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Unlike NEWRECORD, this keeps the TbD lines and most fields, resetting only what ClearNew
    ''' covers. The previous invoice's lines therefore carry into the new one, and their cost prices
    ''' are refreshed. Focus ends on the provider, because the last Focus call wins.
    ''' </summary>
    Private Sub NEWRECORD1()
        Try
            X = False
            ClearNew()

            TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 12, "BranchID", BranchID, "FinancialID", FinancialID)
            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            CmbUpdatePrice.SelectedIndex = 0
            CmbPayments.SelectedIndex = 0
            BtnEnableFalse()
            GetTypeIn()
            GetDateTypeIn()
            TxtInvoiceNo.Focus()
            TxtInvoiceNo.SelectAll()
            ProTax = 1
            ChPayTax.Checked = True
            PostGaid(UserLoginID)
            GetCurrencyDefult()
            ConfirmInStockReceiptMismatch = False
            HasInStockReceiptPurchaseOrder = False
            RefreshRepeatedInvoiceAverageCost()
            CmbNameProvider.Focus()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For each line, reads UnitPriceAverage for its item, unit and branch, and writes it to
    ''' CostPrice rounded to 4 places, so 12.345678 becomes 12.3457. One open connection and one
    ''' command are reused, with parameter values reset per row.
    ''' </summary>
    Private Sub RefreshRepeatedInvoiceAverageCost()
        Try
            If TbD Is Nothing OrElse TbD.Rows.Count = 0 Then Return

            Using MyConn3 As New SqlConnection(SqlConstring)
                MyConn3.Open()
                Using CMD = New SqlCommand("SELECT ISNULL(UnitPriceAverage,0) FROM UnitsItems WHERE ItemID=@ItemID AND UnitID=@UnitID AND BranchID=@BranchID", MyConn3)
                    CMD.Parameters.Add("@ItemID", SqlDbType.NVarChar)
                    CMD.Parameters.Add("@UnitID", SqlDbType.Int)
                    CMD.Parameters.Add("@BranchID", SqlDbType.Int)
                    For Each DRow As DataRow In TbD.Rows
                        ' Reading fields of a Deleted DataRow throws, so deleted lines are
                        ' skipped.
                        If DRow.RowState = DataRowState.Deleted Then Continue For
                        CMD.Parameters("@ItemID").Value = DRow("ItemID").ToString
                        CMD.Parameters("@UnitID").Value = Val(DRow("UnitID").ToString)
                        CMD.Parameters("@BranchID").Value = BranchID
                        Dim priceObj As Object = CMD.ExecuteScalar()
                        Dim unitPrice As Double = 0
                        ' ISNULL maps a NULL price to 0. When no row matches, ExecuteScalar
                        ' returns Nothing, and unitPrice stays 0.
                        If priceObj IsNot Nothing AndAlso Not IsDBNull(priceObj) Then unitPrice = Val(priceObj.ToString)
                        DRow("CostPrice") = Math.Round(unitPrice, 4)
                    Next
                End Using
            End Using

            ' The refresh repaints the grid so the changed CostPrice values show.
            If DGVINVOICE.DataSource IsNot Nothing Then
                DGVINVOICE.Refresh()
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Me.Controls holds only the form's direct children, so text boxes and combos inside panels
    ''' are not blanked here. ClearNew then resets its listed controls wherever they sit.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Then
                ctl.Text = ""
            End If
        Next
        ClearNew()
    End Sub
    ''' <summary>
    ''' The integer 0 assigned to Text is converted to the string "0". TbD is left untouched, which
    ''' is what lets NEWRECORD1 keep its lines.
    ''' </summary>
    Public Sub ClearNew()
        TsPeriodProvider.Text = 0
        LblProviderBalance.Text = 0
        TsMaxCreditProvider.Text = 0
        TxtPerCu.Text = 0
        LblID.Text = 0
        LblCountNo.Text = 0
        LbLItemQty.Text = 0
        LblCopyNo.Text = 0
        LblReturnInNo.Text = 0
        LblQtyUnit.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        DtProvdDate.Text = ""
        DtCheck.Text = ""
        TxtCheckNo.Text = ""
        TxtContractNo.Text = ""

    End Sub

End Class
