' Lists electronic orders for the current branch and financial period in a grid and lets the user
' open an order or transfer it into a sales invoice form. Load sets default filters and starts a
' polling timer, and Shown reads the user's permissions before the first search. FillGridSearch
' fills the shared dataset Tb, which both the grid and the printed report read. Each timer tick
' silently refreshes the grid and puts the count of pending orders in the form title. Permissions
' and each row's Done flag decide whether a row's transfer button is greyed out and whether it
' reacts to clicks.
Imports System.Data.SqlClient

Public Class FrmReportOfElectronicOrders
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Holds the "ViewAllInvoice" table from the last search; the grid binds to it and BTNPRINTED
    ''' hands the same dataset to the report, so printing shows the last fetched rows without
    ''' querying again.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Private WithEvents OrderAlertTimer As Timer
    Dim formTitle As String = ""
    ''' <summary>
    ''' Stays False until SetThisFormPermissions runs from Shown, so every transfer button looks and
    ''' acts disabled until then.
    ''' </summary>
    Dim CanTransferOrders As Boolean = False

    Private Sub FrmReportOfElectronicOrders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillComboBoxes()
        ' The default range starts three days before today and ends today, in the yyyy/MM/dd text
        ' that the queries put between quotes.
        DTFrom.Text = Format(DateAdd("d", -3, Now), "yyyy/MM/dd")
        DTTo.Text = Format(Now, "yyyy/MM/dd")
        DUOrder.SelectedIndex = 0
        ' Index 2 makes FillGridSearch add Done=0, so the first search lists only orders not yet
        ' done.
        CmbStatsus.SelectedIndex = 2
        ' Kept before the timer starts so the tick handler and CheckPendingElectronicOrders can
        ' restore the plain title after adding a count to it.
        formTitle = Me.Text
        DGVINVOICE.AutoGenerateColumns = False
        DGVINVOICE.SelectionMode = DataGridViewSelectionMode.CellSelect
        DGVINVOICE.Cursor = Cursors.Default
        DGVINVOICE.Columns("InvoiceID").DefaultCellStyle.ForeColor = Color.Blue
        ' Blue, bold and underlined text makes the invoice number look like a link; CellClick
        ' opens the order from this column.
        DGVINVOICE.Columns("InvoiceID").DefaultCellStyle.Font = New Font("Times New Roman", 11, FontStyle.Bold Or FontStyle.Underline)
        DGVINVOICE.Columns("BtnTransferOrder").HeaderText = "-----"
        CType(DGVINVOICE.Columns("BtnTransferOrder"), DataGridViewButtonColumn).Text = Clsmain.GetMsg("Transfer")
        StartOrderAlertTimer()
    End Sub

    ''' <summary>
    ''' Creates the timer once and arms it only when receiving electronic orders is switched on. A
    ''' period below 1 second falls back to 30, so a setting of 0 gives 30 * 1000 = 30000 ms and a
    ''' setting of 45 gives 45000 ms.
    ''' </summary>
    Private Sub StartOrderAlertTimer()
        If OrderAlertTimer Is Nothing Then
            OrderAlertTimer = New Timer()
        End If

        If Not Clsmain.ReceiveElectronicOrders Then
            OrderAlertTimer.Enabled = False
            Exit Sub
        End If

        Dim intervalSeconds As Integer = Clsmain.ElectronicOrdersCheckPeriod
        If intervalSeconds < 1 Then intervalSeconds = 30
        OrderAlertTimer.Interval = intervalSeconds * 1000
        OrderAlertTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads the setting again on every tick, so switching reception off stops polling and removes
    ''' the count from the title. The interval is set only when the period has changed, so an
    ''' unchanged setting leaves the running timer alone.
    ''' </summary>
    Private Sub OrderAlertTimer_Tick(sender As Object, e As EventArgs) Handles OrderAlertTimer.Tick
        If Not Clsmain.ReceiveElectronicOrders Then
            OrderAlertTimer.Enabled = False
            Me.Text = formTitle
            Exit Sub
        End If

        Dim intervalSeconds As Integer = Clsmain.ElectronicOrdersCheckPeriod
        If intervalSeconds < 1 Then intervalSeconds = 30
        If OrderAlertTimer.Interval <> intervalSeconds * 1000 Then
            OrderAlertTimer.Interval = intervalSeconds * 1000
        End If
        CheckPendingElectronicOrders()
    End Sub

    ''' <summary>
    ''' Counts Done=0 orders with the same branch, period, date and salesman filters as the grid,
    ''' but it ignores the status, number and customer filters, so the title count can differ from
    ''' the rows shown. Any error returns 0, and Val turns a non-numeric result into 0 as well.
    ''' </summary>
    Private Function GetPendingOrderCount() As Integer
        Try
            Dim s As String = "Select Count(*) from dbo.OrderInvoices where BranchID=" & BranchID & " And FinancialID=" & FinancialID & " And Done=0"
            ' "/  /" is the masked date box's text when it is empty; the date filter applies only
            ' when both boxes hold a date.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                s += " And DateGr BETWEEN '" & DTFrom.Text & "' AND '" & DTTo.Text & "'"
            End If
            If CmbNameSalesman.SelectedValue IsNot Nothing AndAlso Val(CmbNameSalesman.SelectedValue.ToString) <> 0 Then
                s = s & " And SalesManCode=" & CmbNameSalesman.SelectedValue
            End If
            Return CInt(Val(Clsmain.MaxAccount(s)))
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Sub RefreshElectronicOrders()
        CheckPendingElectronicOrders()
    End Sub

    ''' <summary>
    ''' Refreshes the grid in silent mode first, then updates the title; with 3 pending orders it
    ''' reads formTitle, " | ", the NewOrders message, " : 3". Errors are swallowed so a failed poll
    ''' does not interrupt the user.
    ''' </summary>
    Private Sub CheckPendingElectronicOrders()
        Try
            FillGridSearch(True)
            Dim pendingCount As Integer = GetPendingOrderCount()
            If pendingCount > 0 Then
                Me.Text = formTitle & " | " & Clsmain.GetMsg("NewOrders") & " : " & pendingCount
            Else
                Me.Text = formTitle
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stops and releases the timer so no tick runs against the form once it is closing.
    ''' </summary>
    Private Sub FrmReportOfElectronicOrders_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If OrderAlertTimer IsNot Nothing Then
            OrderAlertTimer.Stop()
            OrderAlertTimer.Dispose()
            OrderAlertTimer = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Pressing Ctrl opens search dialog "26"; a value other than "0" in NOR becomes the selected
    ''' salesman.
    ''' </summary>
    Private Sub CmbNameSalesman_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim SAD As New BasicData.FrmSearchData()
                SAD.Frm = "26"
                SAD.ShowDialog()
                If SAD.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = SAD.NOR
                End If
        End Select
    End Sub
    Public Sub FillComboBoxes()
        Dim Da As New DataSet
        Dim Sql As String = ""
        ' Fills the salesman combo for this branch and selects value 0, which FillGridSearch takes
        ' as "no salesman filter". When SalesmanPosID is not "0", the combo is locked to that
        ' salesman, so every search and count is limited to their orders.
        Sql = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, Da, Sql, "1")
        CmbNameSalesman.SelectedValue = 0
        If SalesmanPosID <> "0" Then  'لو فيه مندوب في الفرع وداخل بالمستخدم
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If
    End Sub
    Private Sub SetThisFormPermissions()
        Dim PermChecker As New Classes.ClsPermissions
        ' Codes 941, 942 and 940 gate searching, printing and transferring. F7 and F4 in
        ' ProcessCmdKey check the same buttons' Enabled state.
        BtnShow.Enabled = PermChecker.HasPermission(PermissionString, 941)
        BtnPrint.Enabled = PermChecker.HasPermission(PermissionString, 942)
        CanTransferOrders = PermChecker.HasPermission(PermissionString, 940)

        ' Repaints the grid so the button cells pick up the new CanTransferOrders value at once.
        DGVINVOICE.Invalidate()
    End Sub
    ''' <summary>
    ''' Builds the query from the filter controls and reloads the grid. silentRefresh (used by the
    ''' timer) skips the wait form and the error box, so background polling never shows a dialog.
    ''' </summary>
    Private Sub FillGridSearch(Optional silentRefresh As Boolean = False)
        Dim Pleasewait As Classes.FrmPleaseWait = Nothing
        If Not silentRefresh Then
            Pleasewait = New Classes.FrmPleaseWait
            Pleasewait.Show()
            Application.DoEvents()
        End If
        Try
            Dim sWhere As String = ""
            Dim sooo As String = ""
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                ' With only the "to" box filled, no number filter is added. Both number parameters
                ' are added further down either way, and parameters the SQL text does not mention
                ' are ignored.
                sWhere += " And InvoiceID  BETWEEN @FromNo AND @ToNo"
            ElseIf TxtFromNo.Text <> "" Then
                sWhere += " And InvoiceID  = @FromNo"
            End If
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                sWhere += " And DateGr   BETWEEN '" & DTFrom.Text & "' AND '" & DTTo.Text & "'"
            End If
            If TxtCustomerName.Text.Trim = "" Then
            Else
                ' The typed text goes to LIKE as it is, with no wildcards added, so it matches the
                ' whole name unless the user types % or _ themselves.
                sWhere += "  And (PCName like @CustomerName OR PCNameEng like @CustomerName)"
            End If
            If CmbNameSalesman.SelectedValue = 0 Then
            Else
                sWhere = sWhere & "  And SalesManCode= " & CmbNameSalesman.SelectedValue & ""
            End If
            If CmbStatsus.SelectedIndex = 1 Then
                sWhere += "  And Done=1"
            ElseIf CmbStatsus.SelectedIndex = 2 Then
                sWhere += "  And Done=0"
            End If
            ' ORDER BY must stay the last clause added to sWhere, because sWhere is appended at
            ' the end of the SELECT. The same ordering goes into sooo so that the Sr numbers from
            ' ROW_NUMBER follow the display order.
            If DUOrder.SelectedIndex = 0 Then
                sWhere += " Order By Cast(InvoiceID as int)"
                sooo = " Order By Cast(InvoiceID as int)"
            ElseIf DUOrder.SelectedIndex = 1 Then
                sWhere += " Order By DateGr,TimeIN"
                sooo = " Order By DateGr,TimeIN"
            End If
            Dim Snm As String = ""
            If currentLanguage = "ar-Sa" Then
                Snm = "PCName"
            ElseIf currentLanguage = "en-Us" Then
                Snm = "PCNameEng"
            End If
            Ad = New SqlDataAdapter("Select ROW_NUMBER() OVER(" & sooo & ") as Sr,InvoiceCode,InvoiceID,CustomerName as PCName, PayType,Note,DateGr,TimeIN,TotalInv,DiscountInv,TaxAmount,NetInv,Done from dbo.OrderInvoices where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " " & sWhere & " ", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@CustomerName", TxtCustomerName.Text)
            cmd = New SqlCommandBuilder(Ad)
            DGVINVOICE.AutoGenerateColumns = False
            ' Dropping the old table first makes Fill build a new one from the current results
            ' instead of adding rows to what the last search loaded.
            If Tb.Tables.Contains("ViewAllInvoice") Then Tb.Tables.Remove("ViewAllInvoice")
            Ad.Fill(Tb, "ViewAllInvoice")
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")
            MoveRow()
        Catch ex As Exception
            If Not silentRefresh Then MessageBox.Show(ex.Message)
        End Try
        ' Runs whether the query worked or failed, before the wait form closes.
        Clsmain.DBOperation()
        If Pleasewait IsNot Nothing Then Pleasewait.Close()
    End Sub

    ''' <summary>
    ''' Makes the transfer button of the last row the current cell, which scrolls the grid to the
    ''' newest row. Any failure is ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE("BtnTransferOrder", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returning False lets every key go on to the focused control after F7 (search), F4 (print) or
    ''' Escape (close) have been handled here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If (keyData = System.Windows.Forms.Keys.F7) Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            Else
            End If
        End If
        If (keyData = System.Windows.Forms.Keys.F4) Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
            End If
        End If

        If (keyData = System.Windows.Forms.Keys.Escape) Then
            Me.Close()
        End If
        Return False
    End Function

    ''' <summary>
    ''' Looks for an open MDI child whose name matches, ignoring case, and shows and raises the
    ''' first match; it returns True only if one was found.
    ''' </summary>
    Private Function NOtOpen(ByVal frm As String) As Boolean
        Dim flage As Boolean = False
        For Each c In Me.MdiChildren
            If UCase(c.Name) = UCase(frm) Then
                flage = True
                c.Show()
                c.BringToFront()
                Exit For
            End If
        Next
        Return flage
    End Function

    ''' <summary>
    ''' Any doubt counts as not done: a row out of range, a row not bound to a DataRowView, a
    ''' missing Done column, a DBNull value or an exception all return False.
    ''' </summary>
    Private Function IsOrderDone(rowIndex As Integer) As Boolean
        Try
            If rowIndex < 0 OrElse rowIndex >= DGVINVOICE.Rows.Count Then Return False
            Dim rowView As DataRowView = TryCast(DGVINVOICE.Rows(rowIndex).DataBoundItem, DataRowView)
            If rowView Is Nothing OrElse Not rowView.Row.Table.Columns.Contains("Done") Then Return False
            If IsDBNull(rowView("Done")) Then Return False
            Return CBool(rowView("Done"))
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A row's button is disabled when the user lacks transfer permission or the order is already
    ''' done. Formatting, painting, the cursor and clicks all use this same test.
    ''' </summary>
    Private Function IsTransferButtonDisabled(rowIndex As Integer) As Boolean
        Return (Not CanTransferOrders) OrElse IsOrderDone(rowIndex)
    End Function

    ''' <summary>
    ''' Sets silver on gainsboro even for selected cells, so a disabled button does not light up
    ''' when the user selects it.
    ''' </summary>
    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            If e.RowIndex < 0 Then Exit Sub
            If e.ColumnIndex = DGVINVOICE.Columns("BtnTransferOrder").Index Then
                If IsTransferButtonDisabled(e.RowIndex) Then
                    e.CellStyle.ForeColor = Color.Silver
                    e.CellStyle.BackColor = Color.Gainsboro
                    e.CellStyle.SelectionForeColor = Color.Silver
                    e.CellStyle.SelectionBackColor = Color.Gainsboro
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A button cell has no disabled look of its own, so this handler paints every part except the
    ''' normal content and then draws the caption in silver. Handled = True stops the default button
    ''' from being painted over it.
    ''' </summary>
    Private Sub DGVINVOICE_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVINVOICE.CellPainting
        Try
            If e.RowIndex < 0 Then Exit Sub
            If e.ColumnIndex = DGVINVOICE.Columns("BtnTransferOrder").Index Then
                If IsTransferButtonDisabled(e.RowIndex) Then
                    e.Paint(e.CellBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border Or DataGridViewPaintParts.ContentBackground Or
                                          DataGridViewPaintParts.ErrorIcon Or DataGridViewPaintParts.Focus Or DataGridViewPaintParts.SelectionBackground)
                    Dim btnText As String = CType(DGVINVOICE.Columns("BtnTransferOrder"), DataGridViewButtonColumn).Text
                    TextRenderer.DrawText(e.Graphics, btnText, e.CellStyle.Font, e.CellBounds,
                                          Color.Silver, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the hand cursor only over cells that CellClick acts on: invoice numbers and enabled
    ''' transfer buttons.
    ''' </summary>
    Private Sub DGVINVOICE_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVINVOICE.CellMouseMove
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = DGVINVOICE.Columns("InvoiceID").Index Then
            DGVINVOICE.Cursor = Cursors.Hand
        ElseIf e.RowIndex >= 0 AndAlso e.ColumnIndex = DGVINVOICE.Columns("BtnTransferOrder").Index AndAlso Not IsTransferButtonDisabled(e.RowIndex) Then
            DGVINVOICE.Cursor = Cursors.Hand
        Else
            DGVINVOICE.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub DGVINVOICE_MouseLeave(sender As Object, e As EventArgs) Handles DGVINVOICE.MouseLeave
        DGVINVOICE.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clicks on the header row are ignored. A disabled button is checked again here, because
    ''' painting it grey alone would not stop the click.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If e.RowIndex < 0 Then Exit Sub
            If e.ColumnIndex = DGVINVOICE.Columns("InvoiceID").Index Then
                ShowSelectedOrder()
            ElseIf e.ColumnIndex = DGVINVOICE.Columns("BtnTransferOrder").Index Then
                If IsTransferButtonDisabled(e.RowIndex) Then
                    Exit Sub
                End If
                TransferSelectedOrder(e.RowIndex)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Needs a non-empty InvoiceCode and a non-zero InvoiceID. The branch settings are reloaded on
    ''' every call, so the choice between forms follows the current setting: type 0 uses
    ''' FrmSalesInvoicesCashier and any other value uses FrmSalesInvoicesPos. The first open form of
    ''' that type is reused (restored if minimized); otherwise a new one is created, receives the
    ''' order, and is then shown inside the same MDI parent.
    ''' </summary>
    Private Sub TransferSelectedOrder(ByVal rowIndex As Integer)
        Try
            If rowIndex < 0 OrElse rowIndex >= DGVINVOICE.Rows.Count Then
                Exit Sub
            End If

            Dim InvoiceCode As String = DGVINVOICE.Rows(rowIndex).Cells("InvoiceCode").Value.ToString()
            Dim InvoiceNo As String = DGVINVOICE.Rows(rowIndex).Cells("InvoiceID").Value.ToString()

            If InvoiceCode = "" OrElse Val(InvoiceNo) = 0 Then
                Exit Sub
            End If

            Clsmain.LoadBranchElectronicOrdersSetting()
            If Clsmain.ElectronicOrdersTransferType = 0 Then
                For Each frm In MdiParent.MdiChildren
                    If TypeOf frm Is FrmSalesInvoicesCashier Then
                        DirectCast(frm, FrmSalesInvoicesCashier).TransferElectronicOrder(InvoiceCode, InvoiceNo)
                        If frm.WindowState = FormWindowState.Minimized Then
                            frm.WindowState = FormWindowState.Normal
                        End If
                        frm.Activate()
                        Exit Sub
                    End If
                Next

                Dim newInvoice As New FrmSalesInvoicesCashier()
                newInvoice.TransferElectronicOrder(InvoiceCode, InvoiceNo)
                newInvoice.MdiParent = Me.MdiParent
                newInvoice.Show()
            Else
                For Each frm In MdiParent.MdiChildren
                    If TypeOf frm Is FrmSalesInvoicesPos Then
                        DirectCast(frm, FrmSalesInvoicesPos).TransferElectronicOrder(InvoiceCode, InvoiceNo)
                        If frm.WindowState = FormWindowState.Minimized Then
                            frm.WindowState = FormWindowState.Normal
                        End If
                        frm.Activate()
                        Exit Sub
                    End If
                Next

                Dim newInvoice As New FrmSalesInvoicesPos()
                newInvoice.TransferElectronicOrder(InvoiceCode, InvoiceNo)
                newInvoice.MdiParent = Me.MdiParent
                newInvoice.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the order in a new FrmOrderInvoice, keyed by the current row's InvoiceCode, only when
    ''' the row's InvoiceID is a non-zero number.
    ''' </summary>
    Private Sub ShowSelectedOrder()
        Try
            If DGVINVOICE.CurrentRow Is Nothing Then Exit Sub
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString() <> "" _
            AndAlso Val(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString()) <> 0 Then
                Dim frm As New FrmOrderInvoice()
                frm.GetTypeAddj("", DGVINVOICE.CurrentRow.Cells("InvoiceCode").Value.ToString())
                frm.MdiParent = Me.MdiParent
                frm.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handling this event keeps the grid from showing its own dialog when a value cannot be
    ''' displayed.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try   'Suppress Exception Messagess
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

    ''' <summary>
    ''' The report file and the heading depend on the language. The heading uses the date boxes as
    ''' they are now, while the rows come from Tb as of the last search. The function always returns
    ''' Nothing.
    ''' </summary>
    Public Function BTNPRINTED() As Object

        Try
            Dim ad As String = ""
            Dim StrReport As String = ""
            Dim Msg As String = ""
            If currentLanguage = "ar-Sa" Then
                StrReport = Application.StartupPath & "\ReportOfSalesInvoice.rpt"
                Msg = "تقرير الطلبات الإلكترونية من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                StrReport = Application.StartupPath & "\ReportOfSalesInvoiceEng.rpt"
                Msg = "Report Of Electronic Orders From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If

            Dim objrpt As New Reports.ClsReport()
            objrpt.SetvaluesForReport(ad, Tb, StrReport, "ViewAllInvoice")
            Dim frm As New Reports.FrmMainReport()
            frm.GetValue(CStr(2), Msg, "", "", "")
            frm.Show()

        Catch ex As Exception

        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Allows only digits, Enter (13), code 0 and Backspace (8) in both invoice number boxes; every
    ''' other character is blocked.
    ''' </summary>
    Private Sub TxtFromNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress
        If Not Asc(e.KeyChar) = 13 AndAlso Not Asc(e.KeyChar) = 0 _
        AndAlso Not Asc(e.KeyChar) = 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Permissions are read here rather than in Load, so SetThisFormPermissions sees the loaded
    ''' PermissionString before the first search.
    ''' </summary>
    Private Sub FrmReportOfElectronicOrders_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
        FillGridSearch()
    End Sub
End Class
