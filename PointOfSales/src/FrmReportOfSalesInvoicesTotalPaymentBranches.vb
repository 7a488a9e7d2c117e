' Builds a per-branch (or per cost-center) payment summary and can print it. FillGrid loads one
' zeroed row per branch or MainData record into the shared dataset Tb. It then fills each money
' column with its own aggregate query against ViewAllInvoice through SumTotalInvoice, derives the
' net and grand amounts, binds the grid, and appends a separator row and a totals row. Load reads
' PermissionString, and Shown applies it before the first FillGrid, so a locked user filter is
' already in place for the first query. BTNPRINTED hands the same Tb, including the two appended
' rows, to the report viewer.
Imports System.Data.SqlClient

Public Class FrmReportOfSalesInvoicesTotalPaymentBranches
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    ''' <summary>
    ''' Holds the report table "ViewAllInvoice". FillGrid clears and refills it on every run, so
    ''' printing always uses the most recently shown data.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Private WithEvents SmtpServer As New Net.Mail.SmtpClient

    Private Sub FrmReportOfSalesInvoicesTotalPaymentBranches_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Index 0 selects branch mode (BranchsAndWarehouse, filtered by BranchID). Any other index
        ' selects cost-center mode (MainData, filtered by CostCenterID).
        CmbTypeReport.SelectedIndex = 0
        FillComboBoxes()

        ' SetThisFormPermissions reads this value during Shown, which fires after Load, so it is
        ' already loaded when permissions are checked.
        PermissionString = Clsmain.GetEnter6("UserDataPermission",
                                             "PermssisonString", "UserID",
                                             UserLoginID, "BranchID",
                                             BranchID)
    End Sub

    Sub FillComboBoxes()
        Dim DTSourceLoc As New DataSet
        Dim strsql As String = ""

        strsql = "SELECT UserID,UserName,UserName " &
                 "FROM UsersData "
        Clsmain.filldataset(CmbUserName, DTSourceLoc, strsql, "1")
        ' A SelectedValue of 0 is what SumTotalInvoice treats as "all users", so the report starts
        ' unfiltered by user.
        CmbUserName.SelectedValue = 0

    End Sub

    Private Sub FillGrid()
        Dim FormLoading As New Classes.FrmPleaseWait
        FormLoading.Show()
        ' Lets the wait form paint before the blocking queries below hold up the UI thread.
        Application.DoEvents()
        Try
            Dim BraWhere = ""
            Dim BraMName = ""
            Dim BranchValues As New List(Of String)
            ' Returns placeholder names such as "@Branch0,@Branch1" that are embedded in the SQL,
            ' while the actual branch texts go into BranchValues and are bound to those names in
            ' the loop after the adapter is built.
            Dim BranchList As String = BranchInList(CmbBranch.Text, BranchValues)

            If CmbTypeReport.SelectedIndex = 0 Then
                If currentLanguage = "ar-Sa" Then
                    BraMName = "BWBrWaName"

                ElseIf currentLanguage = "en-Us" Then
                    BraMName = "BWBrWaNameEng"
                End If
                BraWhere = " And BWCode in (" & BranchList & ")"
                ' Every money column starts as a literal 0.00 so the filled table already has
                ' numeric columns for the loop below to overwrite. AmountTabbyTamara stays NULL
                ' throughout.
                Ad = New SqlDataAdapter("Select ROW_NUMBER() OVER(ORDER BY BWCode) as Sr,BWCode," & BraMName & " as MName," _
                                         & "0.00 as AmountCash,0.00 as ReturnAmountCash,0.00 as RoundAmount,0.00 as AmountVBank,CAST(NULL AS decimal(18,2)) as AmountTabbyTamara,0.00 as ChangeAmount,0.00 as PointAmount,0.00 as BookingAmount,0.00 as RemainInv,0.00 as NetInv,0.00 as RemainAmount, 0.00 as Amount from BranchsAndWarehouse where BWCode <>0 and BWType=0 " _
                                         & BraWhere & " Order By BwCodeID", SqlConstring)
            Else
                If currentLanguage = "ar-Sa" Then
                    BraMName = "Case When MDCode=0 then N'[بدون]' else MName End"

                ElseIf currentLanguage = "en-Us" Then
                    BraMName = "Case When MDCode=0 then N'[None]' else MNameEng End"
                End If
                ' Excludes MainData codes that appear as PerNo in MFrmValue=5 records of the same
                ' branches. Because AND binds tighter than OR in SQL, the trailing "Or MDCode=0"
                ' adds the code-0 row regardless of these branch filters.
                BraWhere = " And MBranchID in (" & BranchList & ")" & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID in (" & BranchList & "))"
                Ad = New SqlDataAdapter("Select ROW_NUMBER() OVER(ORDER BY MDCode) as Sr,MDCode as BWCode, " & BraMName & " as MName," _
                                         & "0.00 as AmountCash,0.00 as ReturnAmountCash,0.00 as RoundAmount,0.00 as AmountVBank,CAST(NULL AS decimal(18,2)) as AmountTabbyTamara,0.00 as ChangeAmount,0.00 as PointAmount,0.00 as BookingAmount,0.00 as RemainInv,0.00 as NetInv,0.00 as RemainAmount, 0.00 as Amount from MainData where MFrmValue=5  " _
                                         & BraWhere & " Or MDCode=0 Order By MDCodeID", SqlConstring)
            End If
            ' The same placeholders can appear twice in the cost-center SQL. Each name is still
            ' added only once, which SQL Server accepts.
            For bi = 0 To BranchValues.Count - 1
                Ad.SelectCommand.Parameters.AddWithValue("@Branch" & bi, BranchValues(bi))
            Next
            cmd = New SqlCommandBuilder(Ad)
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
            ' Each row runs nine separate SumTotalInvoice queries, each on its own connection,
            ' keyed by the row's BWCode. In cost-center mode BWCode is the aliased MDCode.
            For ik = 0 To Tb.Tables("ViewAllInvoice").Rows.Count - 1
                Tb.Tables("ViewAllInvoice").Rows(ik)("AmountCash") = Math.Round(Val(SumTotalInvoice("CashSal", Tb.Tables("ViewAllInvoice").Rows(ik)("BWCode"))), 2)
                Tb.Tables("ViewAllInvoice").Rows(ik)("ReturnAmountCash") = Math.Round(Val(SumTotalInvoice("CashRet", Tb.Tables("ViewAllInvoice").Rows(ik)("BWCode"))), 2)
                Tb.Tables("ViewAllInvoice").Rows(ik)("ChangeAmount") = Math.Round(Val(SumTotalInvoice("CashRepl", Tb.Tables("ViewAllInvoice").Rows(ik)("BWCode"))), 2)
                Tb.Tables("ViewAllInvoice").Rows(ik)("AmountVBank") = Math.Round(Val(SumTotalInvoice("CashBank", Tb.Tables("ViewAllInvoice").Rows(ik)("BWCode"))), 2)
                Tb.Tables("ViewAllInvoice").Rows(ik)("RoundAmount") = Math.Round(Val(SumTotalInvoice("RoundAmount", Tb.Tables("ViewAllInvoice").Rows(ik)("BWCode"))), 2)
                Tb.Tables("ViewAllInvoice").Rows(ik)("PointAmount") = Math.Round(Val(SumTotalInvoice("CashPoint", Tb.Tables("ViewAllInvoice").Rows(ik)("BWCode"))), 2)
                Tb.Tables("ViewAllInvoice").Rows(ik)("BookingAmount") = Math.Round(Val(SumTotalInvoice("CashJobOrder", Tb.Tables("ViewAllInvoice").Rows(ik)("BWCode"))), 2)
                Tb.Tables("ViewAllInvoice").Rows(ik)("RemainInv") = Math.Round(Val(SumTotalInvoice("CashRemain", Tb.Tables("ViewAllInvoice").Rows(ik)("BWCode"))), 2)
                ' NetInv = cash − returns + change + points + booking + bank + remaining;
                ' RoundAmount is not added here. Example: 100 − 20 + (−5) + 10 + 0 + 50 + 0 = 135.
                Tb.Tables("ViewAllInvoice").Rows(ik)("NetInv") = Math.Round(Val(Tb.Tables("ViewAllInvoice").Rows(ik)("AmountCash")) - Val(Tb.Tables("ViewAllInvoice").Rows(ik)("ReturnAmountCash")) + Val(Tb.Tables("ViewAllInvoice").Rows(ik)("ChangeAmount")) + Val(Tb.Tables("ViewAllInvoice").Rows(ik)("PointAmount")) + Val(Tb.Tables("ViewAllInvoice").Rows(ik)("BookingAmount")) + Val(Tb.Tables("ViewAllInvoice").Rows(ik)("AmountVBank")) + Val(Tb.Tables("ViewAllInvoice").Rows(ik)("RemainInv")), 2)
                Tb.Tables("ViewAllInvoice").Rows(ik)("RemainAmount") = Math.Round(Val(SumTotalInvoice("CreditSal", Tb.Tables("ViewAllInvoice").Rows(ik)("BWCode"))), 2)
                ' Amount adds the net credit-sales figure to NetInv. For example, NetInv 135 plus
                ' RemainAmount 40 gives 175.
                Tb.Tables("ViewAllInvoice").Rows(ik)("Amount") = Math.Round(Val(Tb.Tables("ViewAllInvoice").Rows(ik)("NetInv")) + Val(Tb.Tables("ViewAllInvoice").Rows(ik)("RemainAmount")), 2)

            Next

            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")
            ' Must run after binding, because SUMTotal sums the grid's rows rather than the
            ' DataTable.
            ADDTotal()
            MoveRow()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Clsmain.DBOperation()
        FormLoading.Close()
    End Sub

    Private Function BranchInList(ByVal BranchText As String, ByVal Values As List(Of String)) As String
        Dim Names As New List(Of String)
        For Each Item As String In (BranchText & "").Split(","c)
            If Item.Trim() <> "" Then
                Names.Add("@Branch" & Values.Count)
                Values.Add(Item.Trim())
            End If
        Next
        If Names.Count = 0 Then Return "NULL"
        Return String.Join(",", Names)
    End Function

    ''' <summary>
    ''' Moves the current cell to the last row, which is the totals row after ADDTotal. Any error is
    ''' swallowed.
    ''' </summary>
    Private Sub MoveRow()

        Try
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE("MName", DGVINVOICE.Rows.Count - 1)
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Appends a separator row of zeros, then a totals row. The separator's zeros contribute
    ''' nothing when SUMTotal reads the grid. Each SUMTotal call runs before the totals row is
    ''' added, so that row is never counted in itself.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim dr As DataRow
            dr = Tb.Tables("ViewAllInvoice").NewRow()
            dr("MName") = "============"
            dr("AmountCash") = 0
            dr("ReturnAmountCash") = 0
            dr("ChangeAmount") = 0
            dr("AmountVBank") = 0
            dr("AmountTabbyTamara") = DBNull.Value
            dr("RoundAmount") = 0
            dr("PointAmount") = 0
            dr("RemainInv") = 0
            dr("BookingAmount") = 0
            dr("NetInv") = 0
            dr("RemainAmount") = 0
            dr("Amount") = 0
            Tb.Tables("ViewAllInvoice").Rows.Add(dr)

            dr = Tb.Tables("ViewAllInvoice").NewRow()
            dr("MName") = Clsmain.GetMsg("TotalN")
            dr("AmountCash") = SUMTotal(0, "AmountCash")
            dr("ReturnAmountCash") = SUMTotal(0, "ReturnAmountCash")
            dr("ChangeAmount") = SUMTotal(0, "ChangeAmount")
            dr("AmountVBank") = SUMTotal(0, "AmountVBank")
            dr("AmountTabbyTamara") = DBNull.Value
            dr("RoundAmount") = SUMTotal(0, "RoundAmount")
            dr("PointAmount") = SUMTotal(0, "PointAmount")
            dr("RemainInv") = SUMTotal(0, "RemainInv")
            dr("BookingAmount") = SUMTotal(0, "BookingAmount")
            dr("NetInv") = SUMTotal(0, "NetInv")
            dr("RemainAmount") = SUMTotal(0, "RemainAmount")
            dr("Amount") = SUMTotal(0, "Amount")
            Tb.Tables("ViewAllInvoice").Rows.Add(dr)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns one aggregate for the column code T and row code BraID. A NULL sum becomes an empty
    ''' string, and Val turns that into 0. An unknown T leaves CommandText empty, so ExecuteReader
    ''' throws, and the rethrow lands in FillGrid's message box.
    ''' </summary>
    Function SumTotalInvoice(ByVal T As String, ByVal BraID As String)
        Try
            SumTotalInvoice = 0
            Dim DateWhere = ""
            Dim DateSearchFrom As String = ""
            Dim DateSearchTo As String = ""
            ' "/  /" is the masked text of an empty date box. A date filter applies only when both
            ' boxes are filled; otherwise the date parameters are still added but unused.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                DateSearchFrom = Format(CDate(DTFrom.Text & " " & FromTime.Text), "yyyy/MM/dd HH:mm")
                DateSearchTo = Format(CDate(DTTo.Text & " " & ToTime.Text), "yyyy/MM/dd HH:mm")
                ' DateGr and TimeIN are joined with a space and compared against the two parameter
                ' strings, which are formatted as "yyyy/MM/dd HH:mm".
                DateWhere = DateWhere & " And DateGr +' '+ TimeIN  BETWEEN @DateFrom AND @DateTo"
            End If

            ' In VB, Nothing compares equal to 0, so having no user selected also leaves the user
            ' filter off.
            If CmbUserName.SelectedValue = 0 Then

            Else
                DateWhere = DateWhere & "  And UserID = @UserID"
            End If

            ' In cost-center mode the row code is matched against CostCenterID instead of
            ' BranchID.
            If CmbTypeReport.SelectedIndex = 0 Then
                DateWhere &= "  And BranchID =@BraID"
            Else
                DateWhere &= "  And CostCenterID =@BraID"
            End If

            Using cn As New SqlConnection
            cn.ConnectionString = SqlConstring
            cn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@DateFrom", DateSearchFrom)
            cmd.Parameters.AddWithValue("@DateTo", DateSearchTo)
            cmd.Parameters.AddWithValue("@UserID", If(CmbUserName.SelectedValue, DBNull.Value))
            cmd.Parameters.AddWithValue("@BraID", BraID)

            If T = "CashSal" Then
                ' Only PayType=0 rows count. FrmValue 9 rows take AmountCash+RoundAmount when
                ' UpdatePrice=3 and NetInv otherwise; FrmValue 30 rows take AmountCash.
                cmd.CommandText = "Select sum(Case When FrmValue=9 then (Case When UpdatePrice=3 then isnull((AmountCash+RoundAmount),0) else NetInv End) else AmountCash end) as N  from ViewAllInvoice where  FrmValue in (9,30) And PayType=0 " & DateWhere & ""

            ElseIf T = "CashRet" Then
                ' FrmValue 10 rows contribute NetInv only when TypeReturn=0, and 0 otherwise.
                ' FrmValue 31 rows contribute DiscountInv.
                cmd.CommandText = "Select sum(Case When FrmValue=10  then (Case When TypeReturn=0 then  NetInv else 0 End) else DiscountInv end) as N from ViewAllInvoice where  FrmValue in (10,31) And PayType=0  " & DateWhere & ""

            ElseIf T = "CashBank" Then
                cmd.CommandText = "Select sum(AmountVBank) from ViewAllInvoice where  FrmValue in (9,30) And PayType=0  " & DateWhere & ""

            ElseIf T = "CashRepl" Then
                ' FrmValue 10 rows with TypeReturn=1 subtract their NetInv. All other matched rows
                ' add ChangeAmount.
                cmd.CommandText = "Select sum(Case When FrmValue=10 and TypeReturn=1 then -1*NetInv else ChangeAmount End) from ViewAllInvoice where  FrmValue in (9,10) And PayType=0  " & DateWhere & ""

            ElseIf T = "CashPoint" Then
                cmd.CommandText = "Select sum(PointAmount) from ViewAllInvoice where  FrmValue=9 And PayType=0  " & DateWhere & ""

            ElseIf T = "CashJobOrder" Then
                cmd.CommandText = "Select sum(BookingAmount) from ViewAllInvoice where  FrmValue=9 And PayType=0  " & DateWhere & ""

            ElseIf T = "CashRemain" Then
                cmd.CommandText = "Select sum(RemainInv) from ViewAllInvoice where  FrmValue=9 And PayType=0  " & DateWhere & ""

            ElseIf T = "RoundAmount" Then
                cmd.CommandText = "Select sum(RoundAmount) from ViewAllInvoice where  FrmValue=9 And PayType=0  " & DateWhere & ""

            ElseIf T = "CreditSal" Then
                ' Credit figure over PayType=1 rows: FrmValue 9 adds NetInv and FrmValue 10
                ' subtracts it. For example, 300 and 60 give 240.
                cmd.CommandText = "Select sum(Case When FrmValue=9 then NetInv else -1*NetInv End) as N  from ViewAllInvoice where  FrmValue in (9,10) And PayType=1  " & DateWhere & ""

            End If

            Dim dr As SqlDataReader
            dr = cmd.ExecuteReader
            If dr.Read Then
                SumTotalInvoice = Val(dr(0).ToString)
            End If
            dr.Close()
            cn.Close()

            Return SumTotalInvoice
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Starts from TN (callers pass 0) and adds Val of column G in every grid row, skipping DBNull
    ''' cells, then rounds to 2 places. Example: 135.456 + 40 = 175.456, returned as 175.46.
    ''' </summary>
    Function SUMTotal(ByVal TN As String, ByVal G As String)
        For Each rows As DataGridViewRow In DGVINVOICE.Rows

            If IsDBNull(rows.Cells.Item(G & "").Value) Then

            Else
                TN = Val(rows.Cells.Item(G & "").Value) + Val(TN)
            End If

        Next

        Return Math.Round(Val(TN), 2)

    End Function

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F7 refreshes only while BtnShow is enabled, F4 prints only while btnPrintCashier is enabled,
    ''' and Escape closes the form. No value is returned, so the function yields False and each key
    ''' still goes through normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If (keyData = Keys.F7) Then
            If BtnShow.Enabled Then
                FillGrid()
            Else
            End If
        End If
        If (keyData = Keys.F4) Then
            If btnPrintCashier.Enabled Then
                BTNPRINTED()
            Else
            End If
        End If
        If (keyData = Keys.Escape) Then
            Me.Close()

        End If
    End Function

    ''' <summary>
    ''' Handling this event stops the grid from showing its default error dialog for bad cell
    ''' values.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGrid()

    End Sub

    Private Sub FrmReportOfSalesInvoicesTotalPaymentBranches_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        SetThisFormPermissions()
        FillGrid()
    End Sub

    ''' <summary>
    ''' Permission 814 controls whether the branch can be changed. Without permission 134, the user
    ''' combo is fixed to the logged-in user, which also fixes the UserID filter in every
    ''' SumTotalInvoice query.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        CmbBranch.Enabled = ClsPer.HasPermission(PermissionString, 814)

        Dim CostCenterUserPermission1 As Boolean = ClsPer.HasPermission(PermissionString, 134)
        If Not CostCenterUserPermission1 Then
            CmbUserName.Enabled = False
            CmbUserName.SelectedValue = UserLoginID
        End If
    End Sub

    Private Sub btnPrintCashier_Click(sender As Object, e As EventArgs) Handles btnPrintCashier.Click
        BTNPRINTED()
    End Sub

    ''' <summary>
    ''' Picks the Arabic or English report file and header by currentLanguage. The header shows the
    ''' formatted date strings, which are empty when no range was entered. Tb is passed as it
    ''' stands, including the separator and totals rows. Errors are silently ignored.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim DateSearchFrom As String = ""
            Dim DateSearchTo As String = ""

            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                DateSearchFrom = Format(CDate(DTFrom.Text & " " & FromTime.Text), "yyyy/MM/dd HH:mm")
                DateSearchTo = Format(CDate(DTTo.Text & " " & ToTime.Text), "yyyy/MM/dd HH:mm")
            End If

            Dim Filter As String = ""
            Dim RPath As String = ""
            Dim DocumentHead As String = ""

            If currentLanguage = "ar-Sa" Then
                RPath = Application.StartupPath & "\ReportOfSalesInvoicePaymentsBranch.rpt"
                DocumentHead = "كشف مبيعات مجمع الكاشير تحليلي" & " من تاريخ : " & DateSearchFrom & " إلى تاريخ : " & DateSearchTo & ""

            ElseIf currentLanguage = "en-Us" Then
                RPath = Application.StartupPath & "\ReportOfSalesInvoicePaymentsBranchEng.rpt"
                DocumentHead = "Report Sales Invoice Analytical" & " From Date : " & DateSearchFrom & " To Date : " & DateSearchTo & ""
            End If

            Dim ObjRpt As New Reports.ClsReport
            ObjRpt.SetvaluesForReport(Filter, Tb, RPath, "ViewAllInvoice")
            Dim ObjFrm As New Reports.FrmMainReport
            ObjFrm.GetValue(2, DocumentHead, "", "", "")
            ObjFrm.Show()

        Catch ex As Exception

        End Try
    End Function

    Private Sub CmbUserName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUserName.KeyUp
        ' Errors from the search dialog or from setting the value are ignored.
        On Error Resume Next

        Select Case e.KeyCode
            ' Ctrl opens the search form with Frm 24. A returned NOR of "0" means nothing was
            ' chosen, so the current selection stays.
            Case Keys.ControlKey
                Dim SCustomer As New BasicData.FrmSearchData
                SCustomer.Frm = 24 ' From Me
                SCustomer.ShowDialog()
                If SCustomer.NOR <> "0" Then
                    CmbUserName.SelectedValue = SCustomer.NOR
                End If
            Case Else
        End Select
    End Sub

    Private Sub CmbUserName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbUserName.SelectedIndexChanged

    End Sub
End Class
