' Partial form code for a document whose grid rows hold item, unit, warehouse, batch, quantity and
' price. It handles the header controls, the edit and undo buttons, and upkeep of the line-item
' grid. When an item is added, BtnAddItem_Click runs ValidationsData, then EditInvoice writes the
' entry controls into the grid row whose index is held in DeleteROW. FillData and SUMTotal then
' refresh the combo columns and the totals. DeleteROW, X and the DateBefer, AmountBefer and
' RecordBefer snapshots are form-level state shared with the rest of the class, and several
' methods branch on whether DeleteROW is empty.
Imports BasicData
Imports PointOfSales.Basic_Forms
Imports PointOfSales.ClsData
Imports PointOfSales.ClsDataInvoices
Imports PointOfSales.ClsRepairDevices
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmReceiptProduction
    Inherits Form

    ''' <summary>
    ''' Opens the movements entry form for the linked document number. It does nothing when the
    ''' label shows "0" or when the user lacks permission 44.
    ''' </summary>
    Private Sub LblGaidNo_Click(sender As Object, e As EventArgs) Handles LblGaidNo.Click
        If LblGaidNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 44) = True Then
                Dim FrmInvoicesPaymentType As Accounting.FrmMovementsEntry = New Accounting.FrmMovementsEntry
                FrmInvoicesPaymentType.DocNoR = LblGaidNo.Text
                FrmInvoicesPaymentType.MdiParent = Me.MdiParent
                FrmInvoicesPaymentType.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the keyboard layout to match currentLanguage. Any culture other than "ar-Sa" or
    ''' "en-Us" leaves the layout as it is.
    ''' </summary>
    Private Sub CmbNameCustomers_GotFocus(sender As Object, e As EventArgs) Handles CmbNameCustomers.GotFocus
        If currentLanguage = "ar-Sa" Then
            SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            SetKeyboardLanguage("EN")
        End If
    End Sub
    Private Sub CmbNameCustomers_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameCustomers.KeyUp
        ' Errors are suppressed for the whole handler, including any raised while applying the
        ' value returned by the search dialog.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbStats.Focus()
            ' Ctrl opens the search dialog in mode "20". A returned NOR of "0" means nothing was
            ' picked, so the current selection is kept.
            Case Keys.ControlKey
                Dim FrmSearch As New BasicData.FrmSearchData
                FrmSearch.Frm = "20"
                FrmSearch.ShowDialog()
                If FrmSearch.NOR <> "0" Then
                    CmbNameCustomers.SelectedValue = FrmSearch.NOR
                End If
        End Select

    End Sub
    Private Sub CmbNameCustomers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameCustomers.SelectedIndexChanged
        Try
            If CmbNameCustomers.SelectedValue Is Nothing Then
                LblCustomerBalance.Text = 0
            Else
                ' GetAccountsTree fills the ClsCust fields used below: CustomerBal, CustomerAccID,
                ' and CustomerStats, which the Leave handler also reads.
                Call ClsCust.GetAccountsTree(CmbNameCustomers.SelectedValue, "0", BranchID)
                LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
                ' The label colour follows the GetBalanceAcc result for the customer's account
                ' under PermissionStringAcc: white when it returns True, navy otherwise.
                If GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) = True Then
                    LblCustomerBalance.ForeColor = Color.White
                Else
                    LblCustomerBalance.ForeColor = Color.Navy
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs only when text was typed. For invoice type index 1, an unmatched name is cleared and
    ''' the combo refocused, and an inactive customer is reported.
    ''' </summary>
    Private Sub CmbNameCustomers_Leave(sender As Object, e As EventArgs) Handles CmbNameCustomers.Leave
        If CmbNameCustomers.Text.Trim() <> "" Then
            If CmbTypeInvoice.SelectedIndex = 1 Then
                If CmbNameCustomers.SelectedValue Is Nothing Then
                    MessageBox.Show(GetMsg("CustomerNoFoundN"), GetMsg("HeaderRepN"))
                    CmbNameCustomers.Text = ""
                    CmbNameCustomers.Focus()
                End If
                ' CustomerStats comes from the most recent GetAccountsTree call, because this
                ' check runs even when no value is selected.
                If ClsCust.CustomerStats = False Then
                    MessageBox.Show(GetMsg("CustomerNotActive"), GetMsg("HeaderRepN"))
                    CmbNameCustomers.Focus()
                End If
            End If

            If CmbNameCustomers.SelectedValue Is Nothing Then
                LblCustomerBalance.Text = 0
            End If

        End If

    End Sub
    ''' <summary>
    ''' Opens the per-user action report with form type 93, filtered to the current invoice number.
    ''' It needs permission 477 and a non-"0" user label.
    ''' </summary>
    Private Sub LblUserNo_Click(sender As Object, e As EventArgs) Handles LblUserNo.Click
        If LblUserNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 477) = True Then
                Dim FrmReportActionUser As BasicData.FrmReportOfAllTransUser = New BasicData.FrmReportOfAllTransUser
                FrmReportActionUser.FrmTypeID = 93
                FrmReportActionUser.FrmInINo = TxtInvoiceNo.Text
                FrmReportActionUser.MdiParent = Me.MdiParent
                FrmReportActionUser.Show()
            End If
        End If
    End Sub
    Private Sub CmbUpdatePrice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbUpdatePrice.SelectedIndexChanged
        ' Item editing is only enabled when the first price-update option is selected.
        If CmbUpdatePrice.SelectedIndex = 0 Then
            TSEditItems.Enabled = True
        Else
            TSEditItems.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Reloads the document list and then refreshes the record count, in that order.
    ''' </summary>
    Public Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()
    End Sub
#Region "Event-Button"
    ''' <summary>
    ''' Puts the form into edit mode. It requires an invoice number, and a user without permission
    ''' 581 must pass the PIN dialog, where P = 0 aborts.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(GetMsg("SelectEditDocN"), GetMsg("HeaderRepN"))
            Exit Sub
        Else
            If ClsPer.HasPermission(PermissionString, 581) = False Then
                Dim FrmConPin As New Classes.FrmConfimPasswordPIN
                FrmConPin.ShowDialog()
                If FrmConPin.P = 0 Then
                    Exit Sub
                End If
            End If
            ' X marks edit mode. BTNUNDORECORD sets it back to False.
            X = True
            BtnEnableFalse()
            ClearText()
            ' Takes a snapshot of the date, the net total and the grid row count as they stood
            ' before editing.
            DateBefer = DTInvoice.Text
            AmountBefer = TxtNet.Text
            RecordBefer = DGVINVOICE.Rows.Count
        End If
    End Sub
    ''' <summary>
    ''' Checks the header fields in sequence and stops at the first failure. Each failure except an
    ''' invalid date shows a message. The function returns True only if every check passes.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True
        If IsNumeric(TxtInvoiceNo.Text) = False Then
            MessageBox.Show(GetMsg("SelectDocNoN"), GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            Validations = False
        Else
            If IsDate(DTInvoice.Text) = False Then
                DTInvoice.Focus()
                Validations = False
                Exit Function
            Else
                ' The date must fall between the start and end dates of the current financial
                ' year, both read through GetEnter4.
                If DTInvoice.Text > GetEnter4("FinancialYear", "EndingFYGr", "FinancialID", FinancialID) Or DTInvoice.Text < GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID) Then
                    MessageBox.Show(GetMsg("DateNotInYearN"), GetMsg("HeaderRepN"))
                    DTInvoice.Focus()
                    Validations = False
                Else
                    ' The duplicate check applies only while the number is editable. A non-"0"
                    ' count of AllInvoices rows with FrmValue 24, the same branch, the same year
                    ' and this InvoiceID means the number is already taken.
                    If TxtInvoiceNo.ReadOnly = False Then
                        If GetCount9("AllInvoices", "FrmValue", 24, "BranchID", BranchID, "FinancialID", FinancialID, "InvoiceID", TxtInvoiceNo.Text) <> "0" Then
                            MessageBox.Show(GetMsg("NoFoundDocN"), GetMsg("HeaderRepN"))
                            TxtInvoiceNo.Focus()
                            Validations = False
                            Exit Function
                        End If
                    End If
                    ' When SelectCostCenterID is "True", a cost center other than "0" must be
                    ' chosen.
                    If SelectCostCenterID = "True" And CmbCostCenter.SelectedValue = "0" Then
                        MessageBox.Show(GetMsg("SelectCostCenter"), GetMsg("HeaderRepN"))
                        CmbCostCenter.Focus()
                        Validations = False
                    Else
                    End If
                End If
            End If
        End If
    End Function

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub

    Private Sub BTNUNDORECORD()
        Dim Result1 As String
        ' The question defaults to No. Only Yes leaves edit mode, re-enables the buttons and
        ' reloads the last record.
        Result1 = MessageBox.Show(GetMsg("UndoDocNo"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
        If Result1 = vbYes Then
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
#End Region
#Region "Event-Add-Item"
    ''' <summary>
    ''' Resets the item entry controls and the per-line serial and notes buffers, SerialNoR and
    ''' NotesItemR.
    ''' </summary>
    Sub ClearText()
        TxtQty.Text = ""
        TxtQtyLoss.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        SerialNoR = ""
        NotesItemR = ""
    End Sub
    ''' <summary>
    ''' Copies the stored UnitID and WarehouseID into the combo columns CmbUnitD and CmbWare so they
    ''' show the matching entries. The new-row placeholder is skipped.
    ''' </summary>
    Private Sub FillData()
        For Each DGR As DataGridViewRow In DGVINVOICE.Rows
            If DGR.IsNewRow = False Then
                DGR.Cells("CmbUnitD").Value = DGR.Cells("UnitID").Value
                DGR.Cells("CmbWare").Value = DGR.Cells("WarehouseID").Value
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns, as a string, the index of the first row matching item, unit, warehouse and batch,
    ''' or "" if none matches. Its parameter order (unit, then warehouse) differs from SumQty's.
    ''' </summary>
    Function IsValis(ByVal i As String, ByVal i1 As String, ByVal i2 As String, ByVal i3 As String) As String
        IsValis = ""
        Try
            For Each DGR As DataGridViewRow In DGVINVOICE.Rows
                If DGR.Cells("ItemID").Value = i And DGR.Cells("UnitID").Value = i1 And DGR.Cells("WareHouseID").Value = i2 And DGR.Cells("BatchNo").Value = i3 Then
                    IsValis = DGR.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Refreshes the footer figures. LblCountNo gets the row count, and LbLItemQty gets the summed
    ''' quantities rounded to 2 places (for example 2.5 + 1.333 gives 3.83).
    ''' </summary>
    Private Sub SUMTotal()
        LblCountNo.Text = DGVINVOICE.Rows.Count
        LbLItemQty.Text = "0"
        For Each DGR1 As DataGridViewRow In DGVINVOICE.Rows
            LbLItemQty.Text = Val(DGR1.Cells("Quantity").Value) + Val(LbLItemQty.Text)
        Next
        LbLItemQty.Text = Math.Round(Val(LbLItemQty.Text), 2)

        ' The net total sums NetDetails, rounds it to 2 places and passes it through GetDis before
        ' display.
        TxtNet.Text = GetDis(Math.Round(Val(SUMTotalN("NetDetails")), 2))
        FillGridUnit()
    End Sub
    ''' <summary>
    ''' Sums column T across all rows. DBNull cells are skipped and Val turns non-numeric text into
    ''' 0, so NetDetails values 10, DBNull and 4.5 give 14.5.
    ''' </summary>
    Function SUMTotalN(ByVal T As String)
        SUMTotalN = 0
        For Each DGR1 As DataGridViewRow In DGVINVOICE.Rows
            If IsDBNull(DGR1.Cells(If(T, "")).Value) Then
            Else
                SUMTotalN = Val(DGR1.Cells(If(T, "")).Value) + Val(SUMTotalN)
            End If
        Next
        SUMTotalN = SUMTotalN
    End Function


    ''' <summary>
    ''' Totals the quantity in base units, Quantity × QuantityFull, over rows matching item,
    ''' warehouse, unit and batch. Rows of 2 × 12 and 3 × 1 give 27. Errors return the partial sum.
    ''' </summary>
    Function SumQty(ByVal i As String, ByVal i1 As String, ByVal i2 As String, ByVal i3 As String)
        SumQty = 0
        Try
            For Each DGR As DataGridViewRow In DGVINVOICE.Rows
                If DeleteROW = "" Then
                    If DGR.Cells("ItemID").Value = i And DGR.Cells("WareHouseID").Value = i1 And DGR.Cells("UnitID").Value = i2 And DGR.Cells("BatchNo").Value = i3 Then
                        SumQty = Val(DGR.Cells("Quantity").Value) * Val(DGR.Cells("QuantityFull").Value) + Val(SumQty)
                    End If
                Else
                    If DGR.Cells("ItemID").RowIndex.ToString <> DGVINVOICE.CurrentRow.Cells("ItemID").RowIndex.ToString Then
                        If DGR.Cells("ItemID").Value = i And DGR.Cells("WareHouseID").Value = i1 And DGR.Cells("UnitID").Value = i2 And DGR.Cells("BatchNo").Value = i3 Then
                            SumQty = Val(DGR.Cells("Quantity").Value) * Val(DGR.Cells("QuantityFull").Value) + Val(SumQty)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Writes the entry controls into grid row ROW. A set DeleteROW replaces the quantities, while
    ''' an empty one adds to the existing quantities. Errors are swallowed.
    ''' </summary>
    Function EditInvoice(ByVal ROW As Integer)
        Try
            If DeleteROW <> "" Then
                DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
                ' When a batch is chosen, its number is appended to the displayed name after " #
                ' ".
                If CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
                Else
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                End If
                DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text)
                ' The loss quantity from TxtQtyLoss is stored in the OtherPrice column.
                DGVINVOICE.Rows(ROW).Cells("OtherPrice").Value = Val(TxtQtyLoss.Text)

                ' TotalDetails is Quantity × Price rounded to 4 places. With quantity 3 and price
                ' 2.5 it is 7.5. The discount is forced to 0, so NetDetails equals the same
                ' product.
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = 0
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value) + Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)), 4)

                DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
                DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = 0
            Else
                DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
                If CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
                Else
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                End If
                DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
                ' Accumulates into the row: an existing 2 plus an entered 3 gives 5. OtherPrice
                ' accumulates the loss quantity the same way.
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = DGVINVOICE.Rows(ROW).Cells("Quantity").Value + Val(TxtQty.Text)
                DGVINVOICE.Rows(ROW).Cells("OtherPrice").Value = DGVINVOICE.Rows(ROW).Cells("OtherPrice").Value + Val(TxtQtyLoss.Text)

                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = 0
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value) + Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)), 4)

                DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
                DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = 0

            End If
            ' Clears the entry controls only after a successful write, because an exception skips
            ' this step.
            ClearText()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Validates the item entry before a grid write. It stops at the first failure, shows a
    ''' message, focuses a control and returns False.
    ''' </summary>
    Public Function ValidationsData() As Boolean
        ValidationsData = True
        If TxtInvoiceSalesNo.Text.Trim() = "" Then
            MessageBox.Show(GetMsg("SelectSalesInvoicesNo"), GetMsg("HeaderRepN"))
            TxtInvoiceSalesNo.Focus()
            ValidationsData = False
            Exit Function
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''Validation-Data''''''''''''''''''''''''''''
        If GetEnter4("Items", "ItemID", "ItemID", CmbItemNo.Text) = "" Then
            MessageBox.Show(GetMsg("CmbItemNameNotN"), GetMsg("HeaderRepN"))
            CmbItemName.Focus()
            ValidationsData = False
            Exit Function
        End If
        ' A StatsItems value of "1" blocks the item as inactive.
        If GetEnter4("Items", "StatsItems", "ItemID", CmbItemNo.Text) = "1" Then
            MessageBox.Show(GetMsg("NotActive"), GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
            Exit Function
        End If
        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbItemNameN"), GetMsg("HeaderRepN"))
            CmbItemName.Focus()
            ValidationsData = False
            Exit Function
        End If
        If Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbUnitN"), GetMsg("HeaderRepN"))
            CmbUnitName.Focus()
            ValidationsData = False
            Exit Function
        End If
        If CmbWarehoseName.Text = "" Then
            MessageBox.Show(GetMsg("CmbWareN"), GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            ValidationsData = False
            Exit Function
        End If
        ' GetActiveItemsW returning "1" blocks the item as stopped for this warehouse, branch and
        ' batch.
        If GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) = "1" Then
            MessageBox.Show(GetMsg("ItemStop"), GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
            Exit Function
        End If
        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(GetMsg("EnterQunatityN"), GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            ValidationsData = False
            Exit Function
        Else
            ' A True result from CheckQty blocks the entry.
            If CheckQty() = True Then
                TxtQty.Focus()
                ValidationsData = False
                Exit Function
            End If
        End If

    End Function
    ''' <summary>
    ''' Handles the add button. A blank item number only refocuses that field. After validation, the
    ''' grid is written only when DeleteROW holds a row index.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        Dim ROW As Integer = 0

        If CmbItemNo.Text.Trim() = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If

        Try
            If ValidationsData() = True Then
                If DeleteROW <> "" Then
                    EditInvoice(DeleteROW)
                End If

                ' The combo columns and totals are refreshed after every validated click, even
                ' when no row was written.
                FillData()
                SUMTotal()
                ' Clearing DeleteROW ends row editing, which changes how SumQty and EditInvoice
                ' behave on the next call. The batch controls are hidden again.
                DeleteROW = ""
                LblBatchNo.Visible = False
                CmbBatchNo.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
