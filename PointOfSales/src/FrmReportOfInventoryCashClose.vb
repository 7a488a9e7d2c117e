' Builds a cash-closing report that lists closing records from View_CloseCashSales, filtered by
' branch, date-time range and user, and can print it or open a single closing. Load fills the user
' list and reads the permission string, and Shown applies permissions before running the first
' query. FillDataGrid fills the shared dataset Tb and binds it to the grid. ADDTotal then appends
' a separator row and a totals row that SUMTotal computes from the grid, and BTNPRINTED hands that
' same dataset, totals included, to the report.
Imports System.Data.SqlClient
Imports Classes
Imports Reports
Imports System.Net.Mail
Public Class FrmReportOfInventoryCashClose
    Dim Clsmain As New ClsClasses
    Private ClsPer As New ClsPermissions
    ''' <summary>
    ''' Shared by the query, the appended total rows and printing, so the report prints exactly what
    ''' the grid shows.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Private WithEvents SmtpServer As New SmtpClient
    Private Sub FrmReportOfInventoryCashClose_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillComboBoxes()
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
    End Sub


    Sub FillComboBoxes()
        Dim dr As DataSet = New DataSet
        Dim sql As String
        ' UserID is the value member, and 0 is used as "all users" by FillDataGrid, which adds no
        ' user filter for it.
        sql = "SELECT UserID,UserName,UserName FROM UsersData "
        Clsmain.filldataset(CmbUserName, dr, sql, "1")
        CmbUserName.SelectedValue = 0
    End Sub
    Private Sub FillDataGrid()
        Dim Fr As New FrmPleaseWait : Fr.Show() : Application.DoEvents()
        Try
            Dim where As String = "",
            ToDayFrom As String = DTFrom.Text & " " & FromTime.Text,
            ToDayto As String = DTTo.Text & " " & ToTime.Text
            ' Each comma-separated branch in the combo text gets its own parameter, for example
            ' "1,'2'" gives @BranchID0=1 and @BranchID1=2 after spaces and quotes are trimmed.
            Dim branchIds As String() = CmbBranch.Text.Split(","c)
            Dim branchParams(branchIds.Length - 1) As String
            For i As Integer = 0 To branchIds.Length - 1
                branchParams(i) = "@BranchID" & i
            Next
            where = " And BranchID in (" & String.Join(",", branchParams) & ")"
            ' The date filter applies only when neither masked date box holds the empty "/  /"
            ' pattern, and both the start and the end date-time of a closing must fall inside the
            ' range.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                where &= " And FromDate +' '+ FromTime  BETWEEN @FromDate AND @ToDate"
                where &= " And ToDate +' '+ ToTime  BETWEEN @FromDate AND @ToDate"
            End If

            ' The @UserID parameter is added under the same nonzero condition, so the SQL text and
            ' the parameter list stay in step.
            If CmbUserName.SelectedValue = 0 Then
            Else
                where &= "  And UserID = @UserID"
            End If
            where &= "  Order By BranchID,CloseSalesNo"
            Ad = New SqlDataAdapter("Select ROW_NUMBER() OVER(ORDER BY CloseSalesNo) as Sr,UserID,BranchID as BraID,BWBrWaName,InvNo,FromDate,FromDate  +' '+ FromTime +' '+ ToDate  +' '+ ToTime as ToDate,TotalCashClose,TotalCash,TotalBankClose,TotalBank,TotalChange,TotalPoint,TotalJobOrder,TotalOthers,TotalRemain,TotalCredit,TotalCharitable,TotalNetSales,TotalNetClose,TotalCashDiff,DateClose,TimeClose from View_CloseCashSales Where FinancialID=" & FinancialID & where, SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@FromDate", ToDayFrom)
            Ad.SelectCommand.Parameters.AddWithValue("@ToDate", ToDayto)
            For i As Integer = 0 To branchIds.Length - 1
                Ad.SelectCommand.Parameters.AddWithValue(branchParams(i), branchIds(i).Trim(" "c, "'"c))
            Next
            If CmbUserName.SelectedValue <> 0 Then Ad.SelectCommand.Parameters.AddWithValue("@UserID", CmbUserName.SelectedValue)
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing first stops rows from an earlier query piling up, because Fill adds to the
            ' existing table.
            Tb.Clear()
            Ad.Fill(Tb, "View_CloseCashSales")
            Me.DGVINVOICE.DataSource = Tb.Tables("View_CloseCashSales")
            ADDTotal()
            MoveRow()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This runs whether or not the query failed, before the wait form closes.
        Clsmain.DBOperation()
        Fr.Close()
    End Sub
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                ' Selects the last row, the totals row, so the grid scrolls to the sums.
                DGVINVOICE.CurrentCell = DGVINVOICE.Item("BWBrWaName", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ADDTotal()
        Try

            ' Separator row with zero amounts, added before the totals are computed, so it is
            ' counted in the sums as zero.
            Dim r1 As DataRow = Tb.Tables("View_CloseCashSales").NewRow
            r1("BWBrWaName") = "================" : r1("FromDate") = "======" : r1("ToDate") = "======"
            r1("TotalCashClose") = 0 : r1("TotalCash") = 0
            r1("TotalBankClose") = 0 : r1("TotalBank") = 0 : r1("TotalChange") = 0 : r1("TotalPoint") = 0
            r1("TotalRemain") = 0 : r1("TotalCredit") = 0 : r1("TotalCharitable") = 0 : r1("TotalOthers") = 0
            r1("TotalJobOrder") = 0 : r1("TotalCashDiff") = 0
            Tb.Tables("View_CloseCashSales").Rows.Add(r1)

            ' Each total is read from the grid rows, which are bound to the same table and so
            ' include every fetched record.
            Dim r As DataRow = Tb.Tables("View_CloseCashSales").NewRow
            r("FromDate") = Clsmain.GetMsg("TotalN")
            r("TotalCashClose") = SUMTotal(0, "TotalCashClose")
            r("TotalCash") = SUMTotal(0, "TotalCash")
            r("TotalBankClose") = SUMTotal(0, "TotalBankClose")
            r("TotalBank") = SUMTotal(0, "TotalBank")
            r("TotalChange") = SUMTotal(0, "TotalChange")
            r("TotalPoint") = SUMTotal(0, "TotalPoint")
            r("TotalRemain") = SUMTotal(0, "TotalRemain")
            r("TotalCredit") = SUMTotal(0, "TotalCredit")
            r("TotalCharitable") = SUMTotal(0, "TotalCharitable")
            r("TotalOthers") = SUMTotal(0, "TotalOthers")
            r("TotalJobOrder") = SUMTotal(0, "TotalJobOrder")
            r("TotalCashDiff") = SUMTotal(0, "TotalCashDiff")
            Tb.Tables("View_CloseCashSales").Rows.Add(r)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Adds up column G over all grid rows, skipping DBNull cells and starting from TN. For
    ''' example, cells of 100.25 and 50.5 give 150.75, and the result is rounded to two decimals.
    ''' </summary>
    Public Function SUMTotal(ByVal TN As String, ByVal G As String)
        For Each Rw As DataGridViewRow In DGVINVOICE.Rows
            With (Rw)
                If IsDBNull(.Cells(If(G, "")).Value) Then

                Else : TN = Val(.Cells(If(G, "")).Value) + Val(TN)
                End If
            End With
        Next
        Return Math.Round(Val(TN), 2)
    End Function
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F7 and F4 run the query and print only while their buttons are enabled, so the key path
    ''' honours the same permissions. No value is returned, so the function yields False.
    ''' </summary>
    Protected Overloads Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillDataGrid()
            Else
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
            End If
        End If
        If keyData = Keys.Escape Then Me.Close()
    End Function
    ''' <summary>
    ''' Handling this event keeps the grid from showing its default data-error dialog.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillDataGrid()
    End Sub

    Private Sub FrmReportOfInventoryCashClose_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Permissions are applied before the first query, so a user without rights to choose users
        ' is already locked to their own ID when the grid is filled.
        SetThisFormPermissions()
        FillDataGrid()
    End Sub
    Private Sub SetThisFormPermissions()
        ' Each control is enabled only when PermissionString contains the matching permission
        ' code.
        CmbBranch.Enabled = ClsPer.HasPermission(PermissionString, 814)

        BtnShow.Enabled = ClsPer.HasPermission(PermissionString, 869)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 870)
        If Not ClsPer.HasPermission(PermissionString, 134) Then CmbUserName.Enabled = False : CmbUserName.SelectedValue = UserLoginID
    End Sub

    Private Sub btnPrintCashier_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    Public Function BTNPRINTED()
        Try
            ' The same dates as the query are rebuilt here to form the report heading.
            Dim where As String = "", ToDayFrom As String = "", ToDayto As String = ""
            ToDayFrom = DTFrom.Text & " " & FromTime.Text
            ToDayto = DTTo.Text & " " & ToTime.Text
            Dim ReportName As String = "", Filename As String = "", Dtfr As String = ""
            ' The report file and title follow the current language. Any other language leaves
            ' Filename empty.
            If currentLanguage = "ar-Sa" Then
                Filename = Application.StartupPath & "\ReportOfCloseCashBranch.rpt"
                Dtfr = "كشف إقفال النقدية اليومية في الصندوق من تاريخ : " & ToDayFrom & " إلى تاريخ : " & ToDayto & ""
            ElseIf currentLanguage = "en-Us" Then
                Filename = Application.StartupPath & "\ReportOfCloseCashBranchEng.rpt"
                Dtfr = "Report Of Daily Cash Closing In Fund From Date : " & ToDayFrom & " To Date : " & ToDayto & ""
            End If
            Dim objRpt As New ClsReport()
            ' Tb is passed as it stands, including the separator and totals rows.
            objRpt.SetvaluesForReport(ReportName, Tb, Filename, "View_CloseCashSales")
            Dim frmRpt As New FrmMainReport : frmRpt.GetValue(2, Dtfr, "", "", "") : frmRpt.Show()
        Catch ex As Exception
        End Try
    End Function

    Private Sub CmbUserName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUserName.KeyUp
        ' The search form is opened with the Ctrl key, and any error is skipped.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSrch As New BasicData.FrmSearchData With {.Frm = "24"} : FrmSrch.ShowDialog()
                ' A result of "0" means nothing was picked, so the current selection is kept.
                If FrmSrch.NOR <> "0" Then CmbUserName.SelectedValue = FrmSrch.NOR
        End Select
    End Sub

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' Separator and totals rows have no InvNo, so double-clicking them does nothing.
            If DGVINVOICE.CurrentRow.Cells("InvNo").Value.ToString <> "" Then

                ' Closings from another branch are listed but cannot be opened from here.
                If DGVINVOICE.CurrentRow.Cells("BraID").Value.ToString = BranchID Then
                Else
                    Exit Sub
                End If
                Dim FrmSal As New FrmInventoryCashClose
                ' The reference found for the closing number is handed to the closing form before
                ' it is shown.
                FrmSal.CodeNo = Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvNo").Value.ToString)
                FrmSal.MdiParent = Me.MdiParent
                FrmSal.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
End Class
