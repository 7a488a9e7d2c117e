' Manages the detail grid and keyboard flow of the salesman incoming-stock entry form.
' BtnAddItem_Click checks the entry fields. It then either edits an existing line, when DeleteROW
' is set or IsValis finds a match, or appends a new row to Tb, the table behind DGVINVOICE, and
' recomputes the totals. The KeyUp handlers move focus from field to field on Enter and open
' search dialogs on Ctrl, feeding multi-row search results through the add routine one row at a
' time. ApplyTypeOutStock reads GetPayType to switch the form between salesman, preparation and
' other modes, and printing hands a branch-filtered invoice query to the report viewer.
Imports Accounting.ClsMain
Imports BasicData.ClsMain
Imports Classes.ClsMain
Imports CrystalDecisions.Shared
Imports Inventory_Stocks.ModInventory
Imports Reports.ClsMain
Imports PointOfSales.ClsMain
Imports PointOfSales.MainPOS
Imports PointOfSales.MainPOS.Cls

Partial Public Class FrmSalemanIncomingStocks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the entered item as a grid line or merges it into an existing one. The serial-number
    ''' dialog runs before ValidationsData, so its result is available to validation and to the new
    ''' row. Exceptions are caught silently, so a failure partway through shows no message and skips
    ''' the clean-up steps at the end.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        Dim iindex As Integer = 0
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If
        ' In pay type 2, which ApplyTypeOutStock treats as preparation mode, no new line can be
        ' added; only a row already selected through DeleteROW can be edited.
        If GetPayType() = 2 And DeleteROW = "" Then Exit Sub
        Try
            ' GetEnter4 returns the item's StatusSerialNo as text, and only the exact string
            ' "True" opens the serial-number dialog.
            If GetEnter4("Items", "StatusSerialNo", "ItemID", CmbItemNo.Text) = "True" Then
                Dim frm As New PointOfSales.FrmInvoiceSerialNo
                frm.ShowDialog()
            End If
            If ValidationsData() = True Then

                If DeleteROW <> "" Then
                    EditInvoice(DeleteROW)
                End If
                ' DeleteROW is tested again after EditInvoice has run, so the new-row block runs
                ' only when no row was selected for editing.
                If DeleteROW = "" Then

                    ' IsValis returns "" when no line has the same item, unit, warehouse and
                    ' batch. A non-empty result is passed to EditInvoice instead, so a repeated
                    ' combination updates that line rather than adding a duplicate row.
                    If IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue) = "" Then


                        Dim DR As DataRow = Tb.NewRow
                        DR("ItemID") = CmbItemNo.Text
                        ' With a batch selected, the display name gets " # " and the batch number
                        ' appended, so lines from different batches of one item can be told apart.
                        If CmbBatchNo.SelectedValue = "" Then
                            DR("CmbItemNameD") = CmbItemName.Text
                        Else
                            DR("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                        End If
                        DR("UnitID") = CmbUnitName.SelectedValue
                        DR("WarehouseID") = CmbWarehoseName.SelectedValue
                        DR("QuantityBouns") = 0
                        ' Val yields 0 for blank or non-numeric text, so an empty quantity box
                        ' produces a zero-quantity line.
                        DR("Quantity") = Val(TxtQty.Text)
                        DR("Price") = Math.Round(Val(TxtPrice.Text), 4)
                        ' The total uses the unrounded price. For example, quantity 3 and price
                        ' 1.23456 store Price 1.2346 but TotalDetails 3.7037 (3 × 1.23456
                        ' rounded), not 3 × 1.2346.
                        DR("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                        DR("DiscountDetails") = 0
                        ' NetDetails equals TotalDetails because DiscountDetails is set to 0 on
                        ' every line added here.
                        DR("NetDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                        DR("QuantityFull") = Val(TxtQtyFill.Text)
                        ' CostPrice comes from PricsItems for the item, unit and branch, with 2 as
                        ' the last argument, and is rounded to 4 decimals like the other amounts.
                        DR("CostPrice") = Math.Round(Val(PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 2)), 4)
                        DR("OfferItem") = 0
                        DR("ProductItem") = 0
                        DR("SerialNo") = SerialNoR
                        DR("NotesItem") = NotesItemR
                        DR("BatchNo") = CmbBatchNo.SelectedValue
                        Tb.Rows.Add(DR)
                        DGVINVOICE.DataSource = Tb
                        ClearText()
                        CmbItemNo.Focus()
                        ' Places the current cell on the newly added last row.
                        MoveRow()
                    Else
                        EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))
                    End If
                End If
                ' This block runs after both an add and an edit. It refreshes totals and data, and
                ' it clears DeleteROW so the next click adds instead of editing. It also hides the
                ' batch controls until CmbUnitName_KeyUp shows them again.
                CmbItemNo.Focus()
                SUMTotal()
                FillData()
                DeleteROW = ""
                LblBatchNo.Visible = False
                CmbBatchNo.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Moves the current cell to column 0 of the last grid row; an empty grid is left alone.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim xI As Integer = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(0, xI)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Renumbers column S from 1 across all rows except the placeholder row each time rows are
    ''' added, so three lines always read 1, 2, 3. The whole grid is walked each time.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim I As Integer = 1
            For Each row As System.Windows.Forms.DataGridViewRow In Me.DGVINVOICE.Rows()
                If (Not row.IsNewRow) Then
                    row.Cells("S").Value = I
                    I = I + 1
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Opens the outgoing-stock report form as a sibling in the same MDI parent, with CmbTypeEdit
    ''' at index 1. This form is hidden rather than closed, so its entered state is kept.
    ''' </summary>
    Public Sub BTNFINDRECORD()

        Dim frm As New FrmReportOutStocks
        frm.CmbTypeEdit.SelectedIndex = 1
        frm.MdiParent = Me.MdiParent
        frm.Show()
        Me.Hide()
    End Sub
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()

    End Sub
    ''' <summary>
    ''' Increments the on-screen copy counter before building the report. The print button is
    ''' disabled during the work and re-enabled on both the success and the exception path.
    ''' </summary>
    Public Function BTNPRINTED()
        Try
            Dim SqlS As String = ""

            Dim Rpt As New Reports.DSReport
            LblCopyNo.Text = Val(LblCopyNo.Text) + 1
            BtnPrint.Enabled = False

            ' Val turns TxtID into a number, so non-numeric text queries invoice code 0. Single
            ' quotes in BranchID are doubled so the branch value stays inside its string literal.
            SqlS = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & Val(TxtID.Text) & " and BranchID='" & Replace(BranchID, "'", "''") & "' Order By ID"
            Dim RepName As String = ""
            ' Only "ar-Sa" and "en-Us" pick a report file; any other language leaves RepName
            ' empty.
            If currentLanguage = "ar-Sa" Then
                RepName = Application.StartupPath & "\OutItemsOrIncomingStocks.rpt"
            ElseIf currentLanguage = "en-Us" Then
                RepName = Application.StartupPath & "\OutItemsOrIncomingStocksEng.rpt"

            End If
            Dim CRD As New Reports.ClsReport
            CRD.SetvaluesForReport(SqlS, Rpt, RepName, "ViewAllInvoice_InvoiceDetails")
            Dim Discus As New Reports.FrmMainReport
            Discus.CopyNo = Val(LblCopyNo.Text)
            ' Whether TxtTotal masks its text with "*" decides the flag passed as the third
            ' argument to GetValueHi.
            If TxtTotal.PasswordChar = "*" Then
                Discus.GetValueHi(2, "", False)
            Else
                Discus.GetValueHi(2, "", True)
            End If
            Discus.Show()
            ' The copy count is recorded only after the viewer is shown, so an exception while
            ' setting up the report skips this update.
            UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, "4")
            BtnPrint.Enabled = True

        Catch ex As Exception
            BtnPrint.Enabled = True
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the entered quantity must be refused. Available stock is
    ''' Clsmain.GetQuantity minus SumQty for the same item, warehouse and batch. When X is True,
    ''' GetQuantityCurrentInvoice for this invoice ID is added back. The result is divided by
    ''' TxtQtyFill and rounded to 2 decimals; for example, 100 available with a fill of 12 gives
    ''' 8.33, so entering 9 exceeds it.
    ''' </summary>
    Public Function GetQuantity() As Boolean
        Dim Qty As String = ""
        Dim Qty1 As String = ""
        Dim Qty2 As String = "0"
        Dim InQty As Boolean = False
        If X = False Then
            Qty = Clsmain.GetQuantity(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) - Val(SumQty(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))
        ElseIf X = True Then
            Qty = Clsmain.GetQuantity(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) - Val(SumQty(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue)) + GetQuantityCurrentInvoice(CmbItemNo.Text, CmbWarehoseName.SelectedValue, TxtID.Text, CmbBatchNo.SelectedValue)
        End If
        Try
            ' A fill of 0 leaves Qty2 at "0", so any positive quantity counts as exceeding the
            ' stock.
            If Val(TxtQtyFill.Text) = 0 Then
            Else
                Qty2 = Math.Round(Val(Val(Qty) / Val(TxtQtyFill.Text)), 2)
            End If

            If Val(TxtQty.Text) > Val(Qty2) Then
                Dim clsP As New Classes.ClsPermissions
                ' With permission 283, the user may answer Yes to accept the shortfall (returns
                ' False) or No to refuse it. Without that permission the quantity is always
                ' refused after a message.
                If clsP.HasPermission(PermissionString, 283) = True Then
                    If MessageBox.Show(GetMsg("NotQtyINWarN") & vbNewLine & GetMsg("AtualQtyN") & Qty2, GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                        InQty = False
                    Else
                        InQty = True
                    End If
                Else
                    InQty = True
                    MessageBox.Show(GetMsg("NotQtyINWarN") & vbNewLine & GetMsg("AtualQtyN") & Qty2, GetMsg("HeaderRepN"))
                End If
            End If
        Catch ex As Exception

        End Try
        Return InQty
    End Function

    ''' <summary>
    ''' Shared by the invoice-number and preparation-number boxes. It lets through Enter (13), NUL
    ''' (0) and Backspace (8) and blocks any other key that IsNumeric rejects.
    ''' </summary>
    Private Sub TxtAdjuNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress, TxtPreparationNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 Then
            If Not IsNumeric(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub TxtQty_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtQty.Leave
        ' Rounds the quantity text to 6 decimals when leaving the box; non-numeric text becomes 0.
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
    End Sub

    Private Sub TxtPrice_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPrice.Leave
        ' Rounds the price text to 4 decimals when leaving the box.
        TxtPrice.Text = Math.Round(Val(TxtPrice.Text), 4)
    End Sub

    ''' <summary>
    ''' Both quantity and price edits recompute the line value shown before the line is added,
    ''' rounded to 4 decimals.
    ''' </summary>
    Private Sub TxtQty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtQty.TextChanged, TxtPrice.TextChanged
        Try
            TxtNetItems.Text = Math.Round(Val(TxtPrice.Text) * Val(TxtQty.Text), 4)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub CmbUnitName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbUnitName.SelectedIndexChanged

    End Sub

    Private Sub CmbItemNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemNo.SelectedIndexChanged

    End Sub

    Private Sub BtnNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' When the date picker is disabled, Enter skips it and goes to CmbPrice, or to CmbCostCenter
    ''' when the price combo is disabled too.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyUp

        If DTInvoice.Enabled = False Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    If CmbPrice.Enabled = False Then
                        CmbCostCenter.Focus()
                    Else
                        CmbPrice.Focus()
                    End If
            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    DTInvoice.Focus()

            End Select

        End If
    End Sub


    Private Sub TxtInvoiceNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtInvoiceNo.TextChanged

    End Sub

    ''' <summary>
    ''' Enter skips the cost centre when it is disabled and goes straight to the stock type.
    ''' </summary>
    Private Sub CmbPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbCostCenter.Enabled = False Then
                    CmbTypeOutStock.Focus()
                Else
                    CmbCostCenter.Focus()
                End If
        End Select
    End Sub
    Private Sub TxtPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddItem.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' On Ctrl, the item search is opened with the typed name. Each returned row in table "T" is
    ''' loaded into the fields and pushed through BtnAddItem_Click, so a multi-selection adds
    ''' several lines in one go.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                If Trim(CmbItemName.Text) = "" Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If
            Case Keys.ControlKey
                If CmbItemName.Text.Trim <> "" Then
                    Dim frm As New BasicData.FrmSearchItemsAll
                    frm.GETITEMSNO(Me.CmbItemName.Text, "")
                    frm.ShowDialog()
                    If frm.TbI.Tables("T").Rows.Count() > 0 Then

                        For i As Integer = 0 To frm.TbI.Tables("T").Rows.Count() - 1
                            Me.CmbItemNo.Text = frm.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            ' CmbItemNo_Leave runs right after the item number is set and before
                            ' the unit, warehouse, batch and quantity assignments. Those later
                            ' values are therefore what BtnAddItem_Click sees.
                            CmbItemNo_Leave(sender, e)
                            Me.CmbUnitName.SelectedValue = frm.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            Me.CmbWarehoseName.SelectedValue = frm.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            Me.CmbBatchNo.Text = frm.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            Me.TxtQty.Text = Val(frm.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next

                    Else
                        ' With no result rows, a single pick comes back through ItemSearchNo. An
                        ' empty value keeps focus on the name box.
                        If Trim(frm.ItemSearchNo) = "" Then
                            CmbItemName.Focus()

                        Else
                            Me.CmbItemNo.Text = frm.ItemSearchNo
                            Me.CmbItemName.Text = frm.ItemSearchName
                            CmbUnitName.Focus()
                            Me.CmbWarehoseName.SelectedValue = frm.WareSearchNo
                            Me.CmbBatchNo.SelectedValue = frm.BacthSearchNo
                        End If
                    End If

                End If


        End Select
    End Sub

    ''' <summary>
    ''' Enter with a quantity of zero or less keeps focus here. In pay type 2 the line is submitted
    ''' at once, because ApplyTypeOutStock disables TxtPrice in that mode.
    ''' </summary>
    Private Sub TxtQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else

                    If GetPayType() = 2 Then
                        BtnAddItem_Click(sender, e)
                    Else

                        TxtPrice.Focus()
                    End If
                End If
        End Select

    End Sub

    Private Sub CmbItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode


            Case Keys.Enter
                ' Focus stays on the item box only when GetUnitBarcode is not 1 and the box is
                ' empty; in every other case Enter moves on to the unit.
                If GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                Else
                    If Trim(CmbItemNo.Text) = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbUnitName.Focus()
                    End If
                End If


            ' Same multi-row and single-pick search flow as CmbItemName_KeyUp, but the search is
            ' seeded with the item number instead of the name.
            Case Keys.ControlKey
                If CmbItemNo.Text.Trim <> "" Then
                    Dim frm As New BasicData.FrmSearchItemsAll
                    frm.GETITEMSNO("", Me.CmbItemNo.Text)
                    frm.ShowDialog()
                    If frm.TbI.Tables("T").Rows.Count() > 0 Then

                        For i As Integer = 0 To frm.TbI.Tables("T").Rows.Count() - 1
                            Me.CmbItemNo.Text = frm.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)

                            Me.CmbUnitName.SelectedValue = frm.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            Me.CmbWarehoseName.SelectedValue = frm.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            Me.CmbBatchNo.Text = frm.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            Me.TxtQty.Text = Val(frm.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)

                        Next

                    Else
                        If Trim(frm.ItemSearchNo) = "" Then
                            CmbItemNo.Focus()

                        Else
                            Me.CmbItemNo.Text = frm.ItemSearchNo
                            Me.CmbItemName.Text = frm.ItemSearchName
                            CmbUnitName.Focus()
                            Me.CmbWarehoseName.SelectedValue = frm.WareSearchNo
                            Me.CmbBatchNo.SelectedValue = frm.BacthSearchNo

                        End If
                    End If

                End If
        End Select

    End Sub

    ''' <summary>
    ''' With the warehouse combo disabled, the batch picker is shown only when CmbBatchNo does not
    ''' hold exactly one entry. With exactly one entry it stays hidden and focus jumps to the
    ''' quantity.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbWarehoseName.Enabled = False Then
                    If CmbBatchNo.Items.Count = 1 Then
                        LblBatchNo.Visible = False
                        CmbBatchNo.Visible = False
                        TxtQty.Focus()
                    Else
                        LblBatchNo.Visible = True
                        CmbBatchNo.Visible = True
                        CmbBatchNo.Focus()
                    End If
                Else
                    CmbWarehoseName.Focus()
                End If

        End Select
    End Sub

    Private Sub CmbNameSalesman_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
            Case Keys.ControlKey
                ' A returned NOR of "0" leaves the salesman selection unchanged.
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "26"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    Me.CmbNameSalesman.SelectedValue = frm.NOR
                End If
        End Select
    End Sub

    Private Sub CmbTypeOutStock_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeOutStock.SelectedIndexChanged
        ApplyTypeOutStock()
    End Sub

    ''' <summary>
    ''' Pay type 2 is handled as preparation and 0 as salesman; only mode 0 shows the salesman label
    ''' and combo. The preparation number box is always visible but editable only in preparation
    ''' mode while saving is enabled.
    ''' </summary>
    Public Sub ApplyTypeOutStock()
        Dim payType As Integer = GetPayType()
        Dim isPrep As Boolean = (payType = 2)
        Dim isSalesman As Boolean = (payType = 0)

        LblPreparationNo.Visible = True
        TxtPreparationNo.Visible = True
        TxtPreparationNo.Enabled = (isPrep AndAlso BtnSave.Enabled)

        Label1.Visible = isSalesman
        CmbNameSalesman.Visible = isSalesman

        ' Leaving preparation mode clears the preparation number, the customer, TxtPrCuId (to
        ' "0"), LastLoadedPrepNo and PrepMaxQty, so returning to that mode starts without any
        ' prior preparation data.
        If Not isPrep Then
            TxtPreparationNo.Text = ""
            TxtCustomerName.Text = ""
            TxtPrCuId.Text = "0"
            LastLoadedPrepNo = ""
            PrepMaxQty.Clear()
        End If

        ' Controls are enabled or disabled only while BtnSave is enabled. Otherwise only
        ' visibility changes. Salesman and account are mutually exclusive, and whichever is
        ' disabled is reset to 0.
        If BtnSave.Enabled Then
            If isSalesman Then
                CmbNameSalesman.Enabled = True
                CmbAccountName.Enabled = False
                If CmbAccountName.SelectedValue IsNot Nothing Then
                    CmbAccountName.SelectedValue = 0
                End If
            Else
                CmbNameSalesman.Enabled = False
                If CmbNameSalesman.SelectedValue IsNot Nothing Then
                    CmbNameSalesman.SelectedValue = 0
                End If
                CmbAccountName.Enabled = True
            End If

            ' Preparation mode forces price index 2 when it exists and locks item, unit, warehouse
            ' and price, leaving the quantity as the only editable line field.
            If isPrep Then
                SetPrepDefaultAccount()
                If CmbPrice.Items.Count > 2 Then CmbPrice.SelectedIndex = 2
                CmbPrice.Enabled = False
                TxtPreparationNo.ReadOnly = X
                CmbItemNo.Enabled = False
                CmbItemName.Enabled = False
                CmbUnitName.Enabled = False
                BtnAddItem.Enabled = True
                CmbWarehoseName.Enabled = False
                TxtQty.Enabled = True
                TxtPrice.Enabled = False
            Else
                ' In modes other than salesman and preparation, and when X is False, the account
                ' is reset and its balance refreshed. The price combo follows permission 690.
                If Not isSalesman And Not X Then
                    If CmbAccountName.SelectedValue IsNot Nothing Then
                        CmbAccountName.SelectedValue = 0
                    End If
                    BalanceAccount()

                End If
                If Not ClsPer.HasPermission(PermissionString, 690) Then
                    CmbPrice.Enabled = False
                Else
                    CmbPrice.Enabled = True
                End If
                TxtPreparationNo.ReadOnly = True
                CmbItemNo.Enabled = True
                CmbItemName.Enabled = True
                CmbUnitName.Enabled = True
                BtnAddItem.Enabled = True
                CmbWarehoseName.Enabled = True
                TxtQty.Enabled = True
                TxtPrice.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the account stored in MainAccCompany under AccountValue 24. An empty or "0" result
    ''' keeps the current account, and the balance is refreshed either way.
    ''' </summary>
    Public Sub SetPrepDefaultAccount()
        Try
            Dim prepAcc As String = GetEnter4("MainAccCompany", "AccountID", "AccountValue", 24)
            If prepAcc <> "" And prepAcc <> "0" Then
                CmbAccountName.SelectedValue = prepAcc
            End If
            BalanceAccount()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' In salesman mode, the account is the salesman's AccID from SalesManInfo; otherwise it is the
    ''' account combo's value. The balance comes from ViewChartOfAccount for the branch and
    ''' FinancialID and is formatted by GetDis. The label turns white when GetBalanceAcc returns
    ''' True and navy otherwise.
    ''' </summary>
    Public Function BalanceAccount()
        Try
            Dim AccNo As String = ""
            If IsSalesmanOutStock() = True Then
                AccNo = GetEnter4("SalesManInfo", "AccID", "SalesManCode", Me.CmbNameSalesman.SelectedValue)
                Me.LblCustomerBalance.Text() = GetDis(Val(GetEnter8("ViewChartOfAccount", "Balance", "AccID", AccNo, "BranchID", BranchID, "FinancialID", FinancialID)))
            Else
                AccNo = Me.CmbAccountName.SelectedValue
                Me.LblCustomerBalance.Text() = GetDis(Val(GetEnter8("ViewChartOfAccount", "Balance", "AccID", Me.CmbAccountName.SelectedValue, "BranchID", BranchID, "FinancialID", FinancialID)))
            End If
            If GetBalanceAcc(AccNo, PermissionStringAcc) = True Then
                Me.LblCustomerBalance.ForeColor = Color.White
            Else
                Me.LblCustomerBalance.ForeColor = Color.Navy
            End If
        Catch ex As Exception

        End Try
    End Function

    Private Sub CmbPrice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbPrice.SelectedIndexChanged
        ' Each price-type change reapplies PriceType.
        PriceType()
    End Sub

    Private Sub CmbCostCenter_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbTypeOutStock.Focus()
            ' On Ctrl, the cost-centre search is opened with Frm "1". A returned NOR of "0" keeps
            ' the current selection.
            Case Keys.ControlKey
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "1"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    Me.CmbCostCenter.SelectedValue = frm.NOR
                End If


        End Select

    End Sub


End Class
