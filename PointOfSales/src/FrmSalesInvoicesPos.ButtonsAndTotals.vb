' Handles the point-of-sale invoice form's keys, buttons, grid deletions, totals, discount limits
' and new-invoice setup, and blocks most of these actions while a transferred order is loaded. The
' TransferOrder fields set transfer mode, which greys the grid's Delete column and makes clicks,
' most shortcut keys and the New and Close buttons do nothing; HandleOrderAlreadySaved leaves that
' mode and starts a new invoice. Deleting a line removes its bound row and the linked offer lines,
' then re-runs coupon, discount and offer handling before SUMTotal rebuilds the totals from the
' grid. NEWRECORD resets the fields, fetches the next invoice and order numbers and re-enables
' input, while DeletePermission and ArchiveFiles decide whether Save stays enabled. Saving
' compares the invoice discount percentage with a limit taken from the cash discount, the customer
' percent or the login user's percent.
Partial Public Class FrmSalesInvoicesPos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only the first open FrmReportOfElectronicOrders among the MDI siblings is refreshed. Nothing
    ''' happens when this form has no MDI parent or no such report is open, and any exception is
    ''' swallowed so the caller carries on.
    ''' </summary>
    Private Sub RefreshElectronicOrdersReport()
        Try
            If Me.MdiParent Is Nothing Then
                Return
            End If

            For Each frmChild As Form In Me.MdiParent.MdiChildren
                If TypeOf frmChild Is FrmReportOfElectronicOrders Then
                    CType(frmChild, FrmReportOfElectronicOrders).RefreshElectronicOrders()
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Invalidate makes the grid repaint, so CellFormatting runs again for the visible cells with
    ''' the transfer fields cleared.
    ''' </summary>
    Private Sub ClearTransferMode()
        TransferOrderCode = ""
        TransferOrderID = ""
        TransferOrderPayType = 0
        DGVINVOICE.Invalidate()
    End Sub

    ''' <summary>
    ''' When the global setting is 0, the order's own type is flipped: 0 gives 1 and any other value
    ''' gives 0. Otherwise the setting is kept if it lies in 1 to 5, so 3 stays 3 while 7 or -2
    ''' becomes 1.
    ''' </summary>
    Private Function GetTransferPaymentType() As Integer
        Dim PayType = Clsmain.ElectronicOrdersPaymentType

        If PayType = 0 Then
            If TransferOrderPayType = 0 Then
                Return 1
            Else
                Return 0
            End If
        End If

        If PayType < 1 Or PayType > 5 Then PayType = 1

        Return PayType

    End Function

    ''' <summary>
    ''' Val turns an empty or non-numeric order ID into 0, which returns "0" without querying.
    ''' Otherwise it returns the highest InvoiceID among FrmValue=9 rows of this branch and
    ''' financial year whose DeliveryID is the order; isnull makes that 0 when none exist.
    ''' </summary>
    Private Function GetTransferredOrderInvoiceNo() As String
        Dim TRNFID As Double = Val(TransferOrderID)
        If TRNFID = 0 Then Return "0"

        Return Clsmain.MaxAccount("Select isnull(Max(InvoiceID),0) from AllInvoices where FrmValue=9 and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and DeliveryID=" & Val(TransferOrderID) & " and DeliveryID<>0").ToString
    End Function

    ''' <summary>
    ''' True only in transfer mode with a non-zero order ID that an invoice already carries as its
    ''' DeliveryID.
    ''' </summary>
    Private Function IsElectronicOrderAlreadySaved() As Boolean
        If Not IsTransferMode() Then Return False

        If Val(TransferOrderID) = 0 Then Return False

        Return Val(GetTransferredOrderInvoiceNo()) > 0
    End Function

    Private Sub HandleOrderAlreadySaved()
        PlayBackgroundSoundFile()
        ' The invoice number is read before ClearTransferMode, because that call empties
        ' TransferOrderID and the lookup would then return "0".
        Dim strInvID As String = GetTransferredOrderInvoiceNo()
        MessageBox.Show(Clsmain.GetMsg("QuTrnsferBook") & " " & strInvID, Clsmain.GetMsg("HeaderRepN"))
        RefreshElectronicOrdersReport()
        ClearTransferMode()
        NEWRECORD()
    End Sub

    Public Sub GetPerCus()
        ' A percent of 5 shows as "5%"; zero or non-numeric text shows 0.
        If Val(TxtPerCu.Text) <> 0 Then
            TxtDiscountItems.Text = Val(TxtPerCu.Text) & "%"
        Else
            TxtDiscountItems.Text = 0
        End If

    End Sub

    ' Keep transfer-order rows visible in grid, but force delete image to appear disabled.
    Private Sub DGVINVOICE_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            ' Formatting changes only in transfer mode, only for data rows (the header has
            ' RowIndex -1) and only for the Delete column.
            If Not IsTransferMode() Then Return
            If e.RowIndex < 0 OrElse Not DGVINVOICE.Columns.Contains("Delete") Then Return
            If e.ColumnIndex <> DGVINVOICE.Columns("Delete").Index Then Return

            e.CellStyle.BackColor = Color.Gainsboro
            e.CellStyle.SelectionBackColor = Color.Gainsboro

            ' The cell value may not be an Image, so the column's own image is used instead;
            ' CreateDisabledImage returns a greyed copy, and FormattingApplied tells the grid to
            ' draw that value as it is.
            Dim img As Image = TryCast(e.Value, Image)
            If img Is Nothing Then
                img = DirectCast(DGVINVOICE.Columns("Delete"), DataGridViewImageColumn).Image
            End If
            If img IsNot Nothing Then
                e.Value = ToolStripRenderer.CreateDisabledImage(img)
                e.FormattingApplied = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            ' Clicks do nothing in transfer mode, when TypeCloseOrder is not "0", or while Save is
            ' disabled.
            If IsTransferMode() Then
                Return
            End If

            If TypeCloseOrder = "0" Then
                If BtnSave.Enabled Then
                    DeleteROW = ""
                    DeleteROW = e.RowIndex.ToString
                    ' Users without permission 346 must pass FrmDeleteItemCashier; the delete goes
                    ' ahead only if DeleteDone is non-empty after the dialog, and resetting it
                    ' makes the next delete ask again.
                    If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index AndAlso Not ClsPer.HasPermission(PermissionString, 346) Then
                        Dim FrmCashier As New FrmDeleteItemCashier
                        FrmCashier.ShowDialog()
                        If DeleteDone = "" Then Exit Sub
                        DeleteDone = ""
                    End If
                    ' Clicks on other columns only record the row index in DeleteROW.
                    If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then

                        ' Capture the keys before the deletion, because the row is gone afterwards.
                        Dim ID As String = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                        Dim BatchNo As String = DGVINVOICE.CurrentRow.Cells("SGroNo").Value.ToString

                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        ' Removes the offer and bundle lines that share the deleted line's SGroNo
                        ' and point at its ItemID.
                        DeleteMulteRows(ID, "", BatchNo)

                        ' SUMTotal runs after the coupon, discount and offer calls, so it sums
                        ' whatever those leave in the grid.
                        CouponDelete()
                        DiscountDelete("U")
                        GetOfferPrice("D")
                        SUMTotal()
                        FillData()
                        DeleteROW = ""
                        ' DeletePermission disables Save once the grid is empty.
                        DeletePermission()
                        ClearText()
                        CmbItemNo.Focus()

                    End If
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handling DataError at all stops the DataGridView from showing its default error dialog for
    ''' bad cell values.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError

        Try

        Catch ex As Exception
            ex.ToString()
        End Try

    End Sub

    Public Sub ArchiveFiles()
        ' Outside Demo "1", a branch holding more than 100 FrmValue=9 invoices in any financial
        ' year sets FYear, so 101 invoices disables Save. FYear is never reset here, and
        ' DeletePermission calls this after each permission check.
        If Demo <> "1" Then
            If Val(Clsmain.MaxAccount("Select Count(*) from AllInvoices where FrmValue =9 and BranchID=" & BranchID & "")) > 100 Then
                FYear = True
            End If

        End If
        If FYear = True Then
            BtnSave.Enabled = False
        End If

    End Sub

    ' ======================Start Codes For Keys Button ==============================
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' &H100 and &H104 are the key-down and system-key-down messages. Returning True marks a
        ' key handled, so the focused control never receives it.
        If msg.Msg = &H100 OrElse msg.Msg = &H104 Then
            If keyData = (Keys.Control Or Keys.D) Then
                ' Transfer mode swallows Ctrl+D, F12, F4, F2, F9 and F1, while F5 and Escape still
                ' act.
                If IsTransferMode() Then Return True
                BtnGetDiscountUser()
            End If
            If keyData = Keys.F12 Then
                If IsTransferMode() Then Return True
                OpenCashDrower()
            End If
            If keyData = Keys.F4 Then
                If IsTransferMode() Then Return True
                BTNPRINTLASTINVOICE()
            End If
            If keyData = Keys.F2 Then
                If IsTransferMode() Then Return True
                If BtnNew.Enabled = True Then
                    NEWRECORD()
                End If
            End If
            If keyData = Keys.F9 Then
                If IsTransferMode() Then Return True
                If BtnCloseInvoice.Enabled = True Then
                    UpdateCloseInvoiceOnly()
                End If
            End If
            If keyData = Keys.F1 Then
                If IsTransferMode() Then Return True
                ShowCustomer()
            End If
            If keyData = Keys.F5 Then
                If BtnSave.Enabled = True Then
                    BTNSAVEANDUPDATERECORD()
                End If
            End If
            If keyData = Keys.Escape Then
                If BtnExit.Enabled = True Then
                    Me.Close()
                End If
            End If
            ' The listed keys are consumed even when a disabled button meant nothing ran; all
            ' other keys go to the base handler.
            Select Case keyData
                Case Keys.Escape, Keys.F1, Keys.F2, Keys.F4, Keys.F5, Keys.F9, Keys.F12, Keys.Control Or Keys.D
                    Return True
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ' The New and Close invoice buttons do what F2 and F9 do.
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        If IsTransferMode() Then Return
        NEWRECORD()
    End Sub
    Private Sub BtnCloseInvoice_Click(sender As Object, e As EventArgs) Handles BtnCloseInvoice.Click
        If IsTransferMode() Then Return
        UpdateCloseInvoiceOnly()
    End Sub
    ' ======================End Codes For Keys Button ==============================

    Private Sub BTNENABLEDTRUE()
        ' Disables Save and, through recursion, every TextBox and ComboBox on the form.
        BtnSave.Enabled = False
        EnableFalseTextBox(Me)
    End Sub
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        ' The inputs are enabled first, then permissions narrow them: credit sales need 497, and
        ' without 413 the three discount boxes become read-only while staying enabled. New stays
        ' disabled while an invoice is open.
        EnableTrueTextBox(Me)
        RBCredit.Enabled = ClsPer.HasPermission(PermissionString, 497)
        If Not ClsPer.HasPermission(PermissionString, 413) Then
            TxtDiscountItems.ReadOnly = True
            TxtDiscountAmount.ReadOnly = True
            TxtDiscountPer.ReadOnly = True
        End If
        PanelGroup.Enabled = True
        PanelItem.Enabled = True
        BtnNew.Enabled = False
        DGVINVOICE.Enabled = True
        DataGridView2.Visible = False
        DGVINVOICE.Dock = DockStyle.Bottom
    End Sub

    Public Sub EnableFalseTextBox(ByVal root As Control)
        ' The recursion runs before the type check, so boxes nested inside panels and group boxes
        ' are reached as well.
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                CType(ctrl, ComboBox).Enabled = False
            End If
        Next
    End Sub

    Public Sub EnableTrueTextBox(ByVal root As Control)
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

#Region "NewRecord"
    Private Sub NEWRECORD()
        Try

            CLEARDATA()
            FillGridAdju("N")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            ' The next invoice number is scoped to FrmValue 9, this branch and this financial
            ' year; the number field stays editable.
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 9, "BranchID", BranchID, "FinancialID", FinancialID)
            TxtInvoiceNo.ReadOnly = False
            BtnEnableFalse()
            TxtInvoiceNo.SelectAll()
            PostGaid(UserLoginID)
            GetOrderNo()
            ' OrderNo "1", "2" or "3" selects RBON, RBOFF or RBDE, "4" clears all three, and any
            ' other value leaves them as they were.
            If My.Settings.OrderNo = "1" Then
                RBON.Checked = True
                RBOFF.Checked = False
                RBDE.Checked = False
            ElseIf My.Settings.OrderNo = "2" Then
                RBOFF.Checked = True
                RBON.Checked = False
                RBDE.Checked = False
            ElseIf My.Settings.OrderNo = "3" Then
                RBDE.Checked = True
                RBOFF.Checked = False
                RBON.Checked = False
            ElseIf My.Settings.OrderNo = "4" Then
                RBON.Checked = False
                RBOFF.Checked = False
                RBDE.Checked = False
            End If
            RBCash.Checked = True

            DeletePermission()
            ColorButton()
            PanelItem.Controls.Clear()
            GetDeflutCustomer()
            OfferItems = Clsmain.GetOfferSales()
            DisplayLEDCustomerWelcome("N", "0")
        Catch ex As Exception

        End Try
    End Sub
#End Region

    Public Sub DeletePermission()
        ' Save needs at least one grid row and permission 589, and ArchiveFiles may still disable
        ' it afterwards.
        If DGVINVOICE.Rows.Count > 0 Then
            BtnSave.Enabled = ClsPer.HasPermission(PermissionString, 589)
        Else
            BtnSave.Enabled = False
        End If
        ArchiveFiles()
    End Sub

    Private Sub CLEARDATA()

        TxtID.Text = ""

        ' Only the form's direct TextBox and ComboBox children are cleared here; the named fields
        ' after the loop are reset one by one.
        For Each txt As Control In Me.Controls
            If TypeOf txt Is TextBox Or TypeOf txt Is ComboBox Then
                txt.Text = ""
            End If
        Next
        TxtPerCu.Text = 0
        TxtTableNo.Text = "0"
        TxtDiscountPer.Text = "0"
        CmbItemNo.Focus()
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        AccFID = ""
        SalesmanID = ""
        CustomerID = "0"

    End Sub
    Private Sub SUMTotal()
        TxtTotals.Text = "0"
        TxtDiscountAmount.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtNet.Text = "0"
        For Each r As DataGridViewRow In DGVINVOICE.Rows
            ' Each row adds Quantity times Price to the gross total and adds its discount, tax and
            ' net columns to the other running totals, all kept as text.
            TxtTotals.Text = Val(r.Cells("Quantity").Value) * Val(r.Cells("Price").Value) + Val(TxtTotals.Text)
            TxtDiscountAmount.Text = Val(r.Cells("DiscountDetails").Value) + Val(TxtDiscountAmount.Text)
            TxtTaxTotal.Text = Val(r.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            TxtNet.Text = Val(r.Cells("NetDetails").Value) + Val(TxtNet.Text)
        Next
        ' The percent is worked out from the raw sums before formatting: gross 200 with discount
        ' 15 gives 7.5. Zero gross gives 0 instead of dividing by zero.
        If Val(TxtTotals.Text) = 0 Then
            TxtDiscountPer.Text = 0
        Else
            TxtDiscountPer.Text = Math.Round(Val(TxtDiscountAmount.Text) * 100 / Val(TxtTotals.Text), 2)
        End If

        TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text), 2))
        ' The discount amount is only rounded, while the other three totals also pass through
        ' Clsmain.GetDis.
        TxtDiscountAmount.Text = Math.Round(Val(TxtDiscountAmount.Text), 2)
        TxtTaxTotal.Text = Clsmain.GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))
        TxtNet.Text = Clsmain.GetDis(Math.Round(Val(TxtNet.Text), 2))

    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    ''' <summary>
    ''' With no return type the result is an Object, converted to a string by the caller.
    ''' </summary>
    Function GETPERCENTINVOICEUSER()
        'Get Percent With Login User
        If RBCash.Checked Then
            Return Clsmain.DiscountUser(UserLoginID, "DiscountCash", 0)
        Else
            Return Clsmain.DiscountUser(UserLoginID, "DiscountCredit", 1)
        End If

    End Function

    Private Sub BTNSAVEANDUPDATERECORD()
        Dim PerUser As String = GETPERCENTINVOICEUSER()

        If Validations() Then
            If DGVINVOICE.Rows.Count > 0 Then
                Dim PerInvoice As String = ""
                ' When the discount boxes are editable, the limit is the cash discount if entered
                ' (used only when the gross reaches MinInvoiceDiscount), else the customer
                ' percent, else the user's percent. Read-only boxes give 100.
                If Not TxtDiscountAmount.ReadOnly Then
                    If Val(TxtDiscountCash.Text) <> 0 Then
                        If Val(Clsmain.GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then PerInvoice = Val(TxtDiscountCash.Text)
                    ElseIf Val(TxtPerCu.Text) <> 0 Then
                        PerInvoice = Val(TxtPerCu.Text)
                    Else
                        PerInvoice = Val(PerUser)
                    End If
                Else
                    PerInvoice = 100
                End If
                ' A discount percent of 12 against a limit of 10 shows the limit and does not
                ' save.
                If Val(TxtDiscountPer.Text) > Val(PerInvoice) Then
                    MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & " = % " & PerInvoice & " ", Clsmain.GetMsg("HeaderRepN"))
                Else
                    SaveRecord()
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If

    End Sub

    Private Sub GetDiscountAmount()
        Try
            If BtnSave.Enabled = True Then
                ' While Save is enabled, a discount above the gross total is rejected with a sound
                ' and message, and both discount fields are reset to 0.
                If Val(TxtDiscountAmount.Text) > Val(Clsmain.GetDisNo(TxtTotals.Text)) Then
                    PlayBackgroundSoundFile()
                    MessageBox.Show(Clsmain.GetMsg("MaxDiscN"), Clsmain.GetMsg("HeaderRepN"))
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0

                End If
            End If
            ' The invoice discount is shared out by each row's TotalDetails. For a discount of 20,
            ' gross 200, a row total of 50 and 15% tax, the row gets discount 5, tax 6.75 and net
            ' 51.75; SUMTotal then rebuilds the totals.
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                row.Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountAmount.Text) / Val(Clsmain.GetDisNo(TxtTotals.Text)) * Val(row.Cells("TotalDetails").Value), 4)
                row.Cells("TaxDetails").Value = Math.Round(((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value))) * Val(row.Cells("TaxPerItem").Value) * 0.01, 4)
                row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
            Next
            SUMTotal()
        Catch ex As Exception

        End Try

    End Sub

    Function GetOrderNo()
        Dim x As String = ""
        Dim y As String = ""
        x = Date.Now.AddDays(-1).ToString("yyyy/MM/dd")
        y = Format(Now, "yyyy/MM/dd")
        Dim strCondition1 As String
        Dim strCondition2 As String
        ' A business day ends at TimeClose. Before or at that time, invoices from yesterday's
        ' TimeClose to today's count; after it, only today's invoices entered later than TimeClose
        ' count.
        strCondition1 = "and DateGr +' '+ TimeIN  BETWEEN '" & x & " " & TimeClose & "' AND '" & y & " " & TimeClose & "' and FrmValue=9"
        strCondition2 = "and DateGr='" & Format(Now, "yyyy/MM/dd") & "' AND TimeIN>'" & TimeClose & "' and FrmValue=9"
        Dim Ordernumer As Object
        ' The "HH:mm" strings compare as text, which follows clock order because both are
        ' zero-padded: with TimeClose "04:00", "02:30" uses the first window.
        If Format(Now, "HH:mm") <= TimeClose Then
            ' The next order number is the window's invoice count plus one, so the first order of
            ' the day gets 1.
            Ordernumer = Val(Clsmain.MaxAccount("SELECT count(*) from AllInvoices " & "WHERE  BranchID=" & BranchID & "  and FinancialID=" & FinancialID & " " & strCondition1)) + 1
        Else
            Ordernumer = Val(Clsmain.MaxAccount("SELECT count(*) from AllInvoices " & "WHERE  BranchID=" & BranchID & "  and FinancialID=" & FinancialID & " " & strCondition2)) + 1
        End If
        TxtOrderNo.Text = Ordernumer

        Return Ordernumer

    End Function

    Public Sub GetJoinItems()
        ' Rebuilds DSJ from scratch, passing each real row's item, unit, quantity, warehouse and
        ' batch to loadDispalyItemJoin.
        DSJ.Clear()
        For Each dgRow As DataGridViewRow In DGVINVOICE.Rows
            If Not dgRow.IsNewRow Then
                loadDispalyItemJoin(dgRow.Cells("ItemID").Value.ToString, dgRow.Cells("UnitID").Value, Val(dgRow.Cells("Quantity").Value), dgRow.Cells("WarehouseID").Value, dgRow.Cells("BatchNo").Value)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes the offer and bundle lines of group RowOf (SGroNo) tied to a removed item: OfferItem or ProductItem is the item and ItemSpID its batch.
    ''' Walks backward so a deletion does not shift the rows still to be visited.
    ''' </summary>
    Sub DeleteMulteRows(ByVal IteID As String, ByVal BatNo As String, ByVal RowOf As String)
        For a = DGVINVOICE.Rows.Count - 1 To 0 Step -1
            Dim R As DataGridViewRow = DGVINVOICE.Rows(a)
            If R.IsNewRow Then Continue For
            ' A row matches only if its group equals RowOf, its OfferItem or ProductItem equals
            ' IteID, and its ItemSpID equals BatNo; Convert.ToString lets empty cells be compared
            ' without throwing.
            If Convert.ToString(R.Cells("SGroNo").Value) = RowOf And (Convert.ToString(R.Cells("OfferItem").Value) = IteID Or Convert.ToString(R.Cells("ProductItem").Value) = IteID) And Convert.ToString(R.Cells("ItemSpID").Value) = BatNo Then
                ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                CType(DGVINVOICE.Rows(a).DataBoundItem, DataRowView).Delete()
            End If
        Next
    End Sub
End Class
