' Builds a per-user cash-closing report for the current branch from ChecksInventory rows and
' prints it as a report file. Load reads the user's permission string and fills the user and
' salesman filter boxes. Shown, the Show button and F7 then run FillGridSearch, which loads the
' shared dataset Tb into the grid. Printing with BtnPrint or F4 sends that same Tb table,
' "UsersDataCash", to the report, so it prints whatever the last search loaded. Row colours and
' the closed or not-closed label both come from each user's ChecksInventory row count.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System
Imports Classes
Public Class FrmReportOfInventoryCashDetails
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Filled by FillGridSearch, extended by ADDLine and ADDTotal, and passed whole to the report
    ''' in BTNPRINTED.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Private WithEvents SmtpServer As SmtpClient = New SmtpClient
    Private Sub FrmReportOfInventoryCashDetails_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' PermissionString is read again in FillComboBoxes, so it must be set before that call.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        FillComboBoxes()
    End Sub
    Sub FillComboBoxes()
        Dim SqlSTR As String
        Dim Dset As New DataSet
        SqlSTR = "SELECT UserID,UserName,UserName FROM ViewUsersBranch where BranchID= " & BranchID & ""
        Clsmain.filldataset(CmbUserName, Dset, SqlSTR, "1")
        ' A selected value of 0 means "all users", because FillGridSearch adds no user filter when
        ' the value is 0.
        CmbUserName.SelectedValue = 0

        SqlSTR = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, Dset, SqlSTR, "1")
        CmbNameSalesman.SelectedValue = 0

        ' A user without permission 134 has the box locked to their own ID, so the report can show
        ' only their rows.
        If ClsPer.HasPermission(PermissionString, 134) = False Then
            CmbUserName.Enabled = False
            CmbUserName.SelectedValue = UserLoginID
        End If

        ' A SalesmanPosID of "0" leaves the salesman box free; any other value locks it to that
        ' salesman.
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If

    End Sub
    Private Sub FillGridSearch()
        Dim frm As New FrmPleaseWait
        frm.Show()
        Application.DoEvents()
        Try
            Dim Str As String = ""
            Dim Str2 As String = ""
            Dim Params As New List(Of SqlParameter)
            ' The masked date boxes read "/  /" when empty, and only then is the DateDayin filter
            ' left out of the ChecksInventory subqueries.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                Str += " And DateDayin   BETWEEN @DateFrom AND @DateTo"
            End If
            If CmbUserName.SelectedValue = 0 Then
            Else
                ' One @UserID parameter serves both the ChecksInventory subqueries (Str) and the
                ' outer UsersData list (Str2).
                Str += "  And UserID = @UserID"
                Str2 += "  And UserID = @UserID"
                Params.Add(New SqlParameter("@UserID", CmbUserName.SelectedValue))
            End If
            ' Str2 always limits the listed users to those with AllInvoices rows in this branch
            ' and date range with the given FrmValue set and PayType 0, so @DateFrom and @DateTo
            ' are always bound.
            Str2 += " and UserID in (Select UserID from AllInvoices where BranchID= @BranchID  And DateGr   BETWEEN @DateFrom AND @DateTo and FrmValue In (9,10,30,31) And PayType=0)"

            If CmbNameSalesman.SelectedValue = 0 Then
            Else
                ' The salesman filter narrows only the ChecksInventory subqueries, not the list of
                ' users shown.
                Str += "  And SalesManCode= @SalesManCode"
                Params.Add(New SqlParameter("@SalesManCode", CmbNameSalesman.SelectedValue))
            End If

            ' Gives one row per user, numbered by UserID. AmounFund sums Amount over matching rows
            ' whose Details equals the fixed Arabic text, and C counts all matching rows; both
            ' fall back to 0. StatsClose is an empty placeholder filled below.
            Ad = New SqlDataAdapter("Select  ROW_NUMBER() OVER(ORDER BY UserID) as Sr,UserName,Isnull((select sum(Amount) from ChecksInventory where UserID=UsersData.UserID and BranchID= @BranchID and Details like N'إجمالي صافي المبيعات / البائع' " & Str & "),0) as AmounFund,Isnull((Select count(*) from ChecksInventory where UserID=UsersData.UserID and BranchID= @BranchID " & Str & "),0) as C,'' as StatsClose from UsersData where UserID<>0 " & Str2 & "", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
            Ad.SelectCommand.Parameters.AddRange(Params.ToArray)
            cmd = New SqlCommandBuilder(Ad)
            ' Clears the old rows so a rerun replaces the table instead of appending to it.
            Tb.Clear()
            Ad.Fill(Tb, "UsersDataCash")
            For i As Integer = 0 To Tb.Tables("UsersDataCash").Rows.Count - 1 Step 1
                ' For example, a user with C = 3 gets the "DoneClose" message, and a user with C =
                ' 0 gets "DoneNotClose".
                If Val(Tb.Tables("UsersDataCash").Rows(i)("C")) > 0 Then
                    Tb.Tables("UsersDataCash").Rows(i)("StatsClose") = Clsmain.GetMsg("DoneClose")
                Else
                    Tb.Tables("UsersDataCash").Rows(i)("StatsClose") = Clsmain.GetMsg("DoneNotClose")
                End If
            Next


            DGVINVOICE.DataSource = Tb.Tables("UsersDataCash")

            ' These two read the grid rows, so they must run after the DataSource is bound.
            FillData()
            MoveRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Clsmain.DBOperation()
        frm.Close()
    End Sub
    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            ' Paints the Sr cell dark blue on each formatting pass. The empty Catch also absorbs
            ' errors, such as a RowIndex of -1 or a missing Sr column.
            DGVINVOICE.Item(DGVINVOICE.Columns("Sr").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                ' Moves the current cell to the last row's UserName, which scrolls the grid to the
                ' bottom.
                DGVINVOICE.CurrentCell = DGVINVOICE("UserName", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FillData()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Not row.IsNewRow Then
                ' A row with a nonzero count gets the first ImageList1 image in column Im and a
                ' green background; a zero count leaves Im empty and turns the row pink.
                If row.Cells("C").Value <> "0" Then
                    row.Cells("Im").Value = ImageList1.Images(0)
                    row.DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    row.DefaultCellStyle.BackColor = Color.Pink
                End If
            End If
        Next
    End Sub

    Private Sub ADDLine()
        Try

            Dim x As DataRow
            ' The separator row sets only UserName; its other columns stay null, which SUMTotal
            ' skips.
            x = Tb.Tables("UsersDataCash").NewRow()
            x("UserName") = "========"
            Tb.Tables("UsersDataCash").Rows.Add(x)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ADDTotal()
        Try
            Dim x As DataRow
            x = Tb.Tables("UsersDataCash").NewRow()
            x("UserName") = Clsmain.GetMsg("TotalN")
            ' Totals AmounFund over the grid rows, starting from 0.
            x("AmounFund") = SUMTotal(0, "AmounFund")

            Tb.Tables("UsersDataCash").Rows.Add(x)
        Catch ex As Exception

        End Try
    End Sub
    Function SUMTotal(ByVal TN As String, ByVal G As String) As Object
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            ' Null cells are skipped, and every other value passes through Val. For example,
            ' starting from TN = 0 with cells 10.5 and 4.25 gives 14.75, then rounds to 2 places.
            If IsDBNull(row.Cells(G & "").Value) = True Then
            Else
                TN = Val(row.Cells(G & "").Value) + Val(TN)
            End If
        Next
        Return Math.Round(Val(TN), 2)
    End Function
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' F7 and F4 act only when their buttons are enabled, so a disabled button also blocks its
        ' shortcut.
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then FillGridSearch()
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then BTNPRINTED()
        End If
        If keyData = (Keys.Escape) Then Me.Close()
    End Function

    Private Function NOtOpen(ByVal frm As String) As Boolean
        Dim VarBoolean As Boolean = False
        ' Compares child form names case-insensitively. The first match is shown and brought to
        ' front, and the function returns True.
        For Each f As Form In Me.MdiChildren
            If UCase(f.Name) = UCase(frm) Then
                VarBoolean = True
                f.Show()
                f.BringToFront()
                Exit For
            End If
        Next f
        Return VarBoolean
    End Function

    ''' <summary>
    ''' Attaching any handler stops the grid from showing its default data-error dialog, so cell
    ''' conversion errors pass silently.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            Dim s = ex.ToString
        End Try

    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    Function BTNPRINTED()
        Try
            Dim Str As String = ""
            Dim Str2 As String = ""
            Str = Format("yyyy/MM/dd", DTFrom.Text)
            Str2 = Format("yyyy/MM/dd", DTTo.Text)
            Dim DescStr As String = ""
            Dim ReportName As String = ""
            Dim Header As String = ""
            ' Picks both the report file and the header by currentLanguage. Any other language
            ' leaves both empty.
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath() & "\ReportOfInventoryCash.rpt"
                Header = "كشف إقفال النقدية في الصندوق من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath() & "\ReportOfInventoryCashEng.rpt"
                Header = "Report Of Close Cash In Fund From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If

            Dim objRep As New Reports.ClsReport

            ' Passes the whole Tb dataset with table name "UsersDataCash", so the printout
            ' reflects the last search.
            objRep.SetvaluesForReport(DescStr, Tb, ReportName, "UsersDataCash")
            Dim Frm As New Reports.FrmMainReport
            Frm.GetValue(2, Header, "", "", "")
            Frm.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Allows only Enter (13), NUL (0), Backspace (8) and digits; every other key press is
        ' discarded.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub TxtFromNo_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub FrmReportOfInventoryCashDetails_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs after Load has filled and possibly locked the filter boxes, so the first report
        ' uses those defaults.
        FillGridSearch()
    End Sub

    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        ' Errors from the search dialog are ignored, so a bad return value leaves the selection
        ' unchanged.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearchData = New BasicData.FrmSearchData
                FrmSearchData.Frm = "26"
                FrmSearchData.ShowDialog()
                ' NOR "0" means nothing was picked; any other value becomes the selected salesman.
                If FrmSearchData.NOR <> "0" Then CmbNameSalesman.SelectedValue = FrmSearchData.NOR
                FrmSearchData.Dispose()
        End Select
    End Sub
    Private Sub CmbUserName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUserName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearchData = New BasicData.FrmSearchData
                FrmSearchData.Frm = "24"
                FrmSearchData.ShowDialog()
                ' Same pattern as the salesman box: the Ctrl key opens the search dialog, and a
                ' nonzero NOR selects that user.
                If FrmSearchData.NOR <> "0" Then CmbUserName.SelectedValue = FrmSearchData.NOR
                FrmSearchData.Dispose()
        End Select
    End Sub
End Class
