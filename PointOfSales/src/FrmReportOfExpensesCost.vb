' Builds a filtered report of production expense invoices for the current branch. On load the form
' fills its filter combo boxes and sets button permissions. It runs the search once when first
' shown, then again on F7 or the show button. FillGridSearch builds a WHERE clause from the
' filters, refills the shared DataSet Tb, binds it to the grid and appends a separator row and a
' totals row, and RowsAdded numbers the data rows above the separator. Printing hands the same Tb
' to the report class, so the report matches the last search, including the two added rows.
Imports System.Data.SqlClient
Imports Classes
Public Class FrmReportOfExpensesCost

    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Shared by searching, totals and printing; its table "View_ExpensesInvoiceProduction" is
    ''' cleared and refilled on every search.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder

    Private Sub FrmReportOfExpensesCost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.DTFrom.Text = Clsmain.GetSetting("D")
        ' The permission string has to be loaded before SetThisFormPermissions reads it.
        PointOfSales.PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()


        FillComboBoxes()
    End Sub
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        ' Any error in the search dialog is skipped, and focus still returns to the combo.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrSearchData As New BasicData.FrmSearchData
                FrSearchData.Frm = "1"
                FrSearchData.ShowDialog()
                ' A returned NOR of "0" leaves the current selection unchanged.
                If FrSearchData.NOR <> "0" Then
                    Me.CmbCostCenter.SelectedValue = FrSearchData.NOR

                End If

                Me.CmbCostCenter.Focus()
        End Select
    End Sub
    Public Sub FillComboBoxes()
        Dim Tbb As New DataSet, sSQL As String
        ' Only accounts that appear in CostProduction are offered; Tbb is reused for all four
        ' combo loads.
        sSQL = "SELECT AccID,AccName,AccNameEng FROM TreeAccount where AccID in (Select AccID from CostProduction)"
        Clsmain.filldataset(CmbAccountName, Tbb, sSQL, "1")
        ' A value of 0 is what FillGridSearch treats as "no filter" for this combo.
        Me.CmbAccountName.SelectedValue = 0

        sSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=12"
        Clsmain.filldataset(CmbStats, Tbb, sSQL, "1")
        Me.CmbStats.SelectedValue = 0

        sSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=" & 5 & " and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, Tbb, sSQL, "1")
        Me.CmbCostCenter.SelectedValue = 0
        ' When CostCenterPosID is set, the combo is locked to that cost center, so every search is
        ' restricted to it.
        If CostCenterPosID <> "0" Then
            Me.CmbCostCenter.Enabled = False
            Me.CmbCostCenter.SelectedValue = CostCenterPosID
        End If
        ' DISTINCT keeps one entry per cost type even when several CostProduction rows share it.
        sSQL = "SELECT DISTINCT CostValue,CostName,CostNameEng FROM CostProduction"
        Clsmain.filldataset(CmbTypeCost, Tbb, sSQL, "1")
        Me.CmbTypeCost.SelectedValue = 0

    End Sub


    Private Sub SetThisFormPermissions()
        Dim TestPer As New ClsPermissions
        ' ProcessCmdKey checks these same Enabled flags, so the permissions also gate the F7 and
        ' F4 shortcuts.
        Me.BtnShow.Enabled = TestPer.HasPermission(PointOfSales.PermissionString, 459)
        Me.BtnPrint.Enabled = TestPer.HasPermission(PointOfSales.PermissionString, 460)
    End Sub
    '=== Adding The totals Rows ===
    Public Function SumTotal(T As String)
        Try
            ' Compute sums the column over every row and skips null cells. Val turns an empty
            ' result into 0, and the sum is rounded to 2 decimals, so 10.456 + 5.2 gives 15.66.
            ' Any exception yields 0.
            SumTotal = Math.Round(Val(Tb.Tables("View_ExpensesInvoiceProduction").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try
    End Function
    Private Sub ADDTotal()
        Try
            ' The "========" in AccName is the marker at which RowsAdded stops numbering.
            Dim ro1 As DataRow = Tb.Tables("View_ExpensesInvoiceProduction").NewRow
            ro1("AccName") = "========"
            ro1("CostNotes") = "========"
            Tb.Tables("View_ExpensesInvoiceProduction").Rows.Add(ro1)

            Dim ro2 As DataRow = Tb.Tables("View_ExpensesInvoiceProduction").NewRow
            ro2("CostNotes") = Clsmain.GetMsg("TotalN")
            ' The sum runs after the separator is added; its CostAmount is null, so it adds
            ' nothing.
            ro2("CostAmount") = SumTotal("CostAmount")
            Tb.Tables("View_ExpensesInvoiceProduction").Rows.Add(ro2)
        Catch ex As Exception

        End Try
    End Sub
    '=== Search with the selected filters ===
    Private Sub FillGridSearch()
        Dim Fm As New FrmPleaseWait
        Fm.Show()
        ' DoEvents lets the wait form paint before the query blocks the UI thread.
        Application.DoEvents()
        Try
            Dim FilterString As String = ""
            Dim AccName As String = ""
            Dim CostName As String = ""

            ' Both languages alias their name columns to AccName and CostName, so the grid and
            ' report use the same column names.
            If currentLanguage = "ar-Sa" Then
                AccName = "AccName"
                CostName = "CostName"
            ElseIf currentLanguage = "en-Us" Then
                AccName = "AccNameEng"
                CostName = "CostNameEng"
            End If
            ' Both numbers give a range, only From gives an exact match, and only To adds no
            ' number filter. For example, From 5 with To empty gives InvoiceID = 5.
            If Me.TxtFromNo.Text <> "" And Me.TxtToNo.Text <> "" Then
                FilterString = "And InvoiceID  BETWEEN @FromNo AND @ToNo "
            ElseIf Me.TxtFromNo.Text <> "" Then
                FilterString = "And InvoiceID  =@FromNo "
            End If
            ' "/  /" is the text of an empty masked date, so the date range applies only when both
            ' dates are filled.
            If Me.DTFrom.Text.Trim <> "/  /" And Me.DTTo.Text.Trim <> "/  /" Then
                FilterString = FilterString & "And DateGr  BETWEEN @DateFrom AND @DateTo "
            End If
            ' Account and cost type ids go straight into the SQL text, and 0 skips each filter.
            If Me.CmbAccountName.SelectedValue <> 0 Then FilterString = FilterString & "  And AccID=" & Me.CmbAccountName.SelectedValue & ""
            If Me.CmbTypeCost.SelectedValue <> 0 Then FilterString = FilterString & "  And CostValue=" & Me.CmbTypeCost.SelectedValue & ""
            ' "0" means all cost centers. Otherwise LoadTreeCostCenter returns the list placed
            ' inside IN (...).
            If Me.CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim CostCenters As String
                Dim ss As String
                Dim astr As String = ""
                CostCenters = Clsmain.LoadTreeCostCenter(CmbCostCenter.SelectedValue, astr)
                ss = " And CostCenterID  in (" & CostCenters & ") "
                FilterString = FilterString & ss
            End If
            ' The status combo filters on the UpdatePrice column.
            If Me.CmbStats.SelectedValue <> 0 Then FilterString = FilterString & " And UpdatePrice  =" & Me.CmbStats.SelectedValue & ""
            ' The base query is always limited to the branch and FrmValue=23. Each appended filter
            ' begins with "And".
            Me.Ad = New SqlDataAdapter("SELECT InvNo as InvoiceID,DateGr,AccID," & AccName & " as AccName , " & CostName & " as CostName, CostNotes,BonusPercent,CostPerValue,CostAmount from View_ExpensesInvoiceProduction where BranchID=" & BranchID & " and FrmValue=23 " & FilterString & " ", ModPointOfSales.SqlConstring)
            ' All four parameters are added every time, even when FilterString does not reference
            ' them, and the dates are passed as their text.
            Me.Ad.SelectCommand.Parameters.AddWithValue("@FromNo", Me.TxtFromNo.Text)
            Me.Ad.SelectCommand.Parameters.AddWithValue("@ToNo", Me.TxtToNo.Text)
            Me.Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", Me.DTFrom.Text)
            Me.Ad.SelectCommand.Parameters.AddWithValue("@DateTo", Me.DTTo.Text)
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing drops the previous results, including the old separator and totals rows,
            ' before the refill.
            Tb.Clear()
            Ad.Fill(Tb, "View_ExpensesInvoiceProduction")
            DGVINVOICE.DataSource = Tb.Tables("View_ExpensesInvoiceProduction")
            ' The rows added here reach the bound grid and fire RowsAdded.
            ADDTotal()
            MoveRow()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs after the Try whether the search succeeded or failed.
        Clsmain.DBOperation()
        Fm.Close()
    End Sub
    '=============== Moving Row of DGV  ==================
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                ' After ADDTotal the last grid row is the totals row, so that row gets the focus.
                DGVINVOICE.CurrentCell = DGVINVOICE.Item("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    '======= Search F7, Print F4, Close Esc ===========
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' The shortcut works only while its button is enabled. Otherwise the key goes to the base
        ' handling.
        If keyData = Keys.F7 Then
            If Me.BtnShow.Enabled = True Then
                'At press search 
                FillGridSearch()
                Return True
            Else
            End If
        End If
        If keyData = Keys.F4 Then
            If Me.BtnPrint.Enabled = True Then
                '  Printed 
                BTNPRINTED()
                Return True
            Else
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    '=============Go To Edit Form ==========================
    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' The separator and totals rows have no InvoiceID, so double-clicking them opens
            ' nothing.
            If Me.DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "" Then
                Dim frm As New FrmOrderProduction
                ' A stored width of "0" means the order form keeps its own width.
                If Clsmain.GetSizeWForm("Pro") <> "0" Then
                    frm.Width = Clsmain.GetSizeWForm("Pro")
                End If
                ' The grid shows InvNo aliased as InvoiceID, which GetInvoiceRef converts before
                ' the order form loads it.
                frm.GetTypeAddj(0, Clsmain.GetInvoiceRef(Me.DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))

                frm.MdiParent = Me.MdiParent
                frm.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub
    '== If Happen ErrorData in gride Grid 
    Private Sub DGVINVOICE_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        ' Handling this event with an empty body stops the grid's default data-error dialog.
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    '== Button Search Button
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub

    '== Button Printed
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    Function BTNPRINTED()
        Try

            Dim strReportPath As String = ""
            Dim Str As String = ""
            If currentLanguage = "ar-Sa" Then
                ' The report file comes from the startup folder and is chosen by language. The
                ' title repeats the date texts as typed.
                strReportPath = Application.StartupPath & "\ReportOfProductionExpensesCost.rpt"
                Str = " تقرير التكاليف الاضافية للإنتاج من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                strReportPath = Application.StartupPath & "\ReportOfProductionExpensesCostEng.rpt"
                Str = " Report Of Other Cost Production From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If
            Dim Rp As New Reports.ClsReport
            ' The report receives Tb as it stands, including the separator and totals rows.
            Rp.SetvaluesForReport("", Tb, strReportPath, "View_ExpensesInvoiceProduction")
            Dim Fr As New Reports.FrmMainReport
            Fr.GetValue(2, Str, "", "", "")
            Fr.Show()
        Catch ex As Exception

        End Try
    End Function
    Private Sub TxtFromNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtToNo.KeyPress, TxtFromNo.KeyPress
        ' Handles both number boxes and allows Enter (13), character 0, Backspace (8) and digits.
        ' Every other key is swallowed.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer = 1
            ' Every added row renumbers the whole grid from 1. With three data rows, S becomes 1,
            ' 2, 3.
            For Each DR1 As DataGridViewRow In Me.DGVINVOICE.Rows
                If DR1.IsNewRow = False Then
                    ' Numbering stops at the first row whose AccName is "========". Every later
                    ' row, including the totals, keeps an empty S cell.
                    If DR1.Cells("AccName").Value.ToString <> "========" Then
                        DR1.Cells("S").Value = i
                        i = i + 1
                    Else
                        Exit Sub
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmReportOfExpensesCost_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The grid opens already filled with the default filters.
        FillGridSearch()
    End Sub

    Private Sub CmbTypeCost_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTypeCost.SelectedIndexChanged

    End Sub

    Private Sub TxtFromNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFromNo.TextChanged

    End Sub

    Private Sub CmbAccountName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbAccountName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrSearchData As New BasicData.FrmSearchData
                FrSearchData.Frm = "2"
                FrSearchData.ShowDialog()
                ' Unlike the cost center handler, this one does not return focus to the combo
                ' afterwards.
                If FrSearchData.NOR <> "0" Then
                    Me.CmbAccountName.SelectedValue = FrSearchData.NOR

                End If
        End Select
    End Sub

    Private Sub CmbAccountName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbAccountName.SelectedIndexChanged

    End Sub

    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
End Class
