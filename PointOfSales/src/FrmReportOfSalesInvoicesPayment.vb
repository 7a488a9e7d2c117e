' Builds a report of sales invoices with their cash, voucher and return amounts, shows it in a
' grid, and can print it. Load fills the filter combos and sets their defaults, then the Shown
' event runs FillGridSearch. FillGridSearch turns each filter into a SQL condition, fills the
' shared DataSet Tb, then adds a separator row and a totals row to the same table. The grid, the
' row numbering and BTNPRINTED all read that one table, so a printout shows the result of the last
' search. Double-clicking an invoice row opens that invoice in the sales invoice form.
Imports BasicData
Imports Classes
Imports Reports
Imports System.Data.SqlClient

Public Class FrmReportOfSalesInvoicesPayment
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Tb is shared by the search, ADDLine, ADDTotal and printing. It is cleared and refilled on
    ''' each search.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder

    Private Sub FrmReportOfSalesInvoicesPayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' PermissionString must be loaded before FillComboBoxes, which checks permission 134
        ' against it.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        DTFrom.Text = Clsmain.GetSetting("D")
        ' Index 0 of both combos adds no condition in FillGridSearch.
        CmbStatus.SelectedIndex = 0
        CmbTypeInvoice.SelectedIndex = 0
        Me.CmbTypeBalance.SelectedIndex = 1
        Call FillComboBoxes()

        ' Index 2 orders the results by InvoiceID cast to int.
        Me.DUOrder.SelectedIndex = 2
        ' The final index 0 adds no balance condition, so the first search shows every balance.
        Me.CmbTypeBalance.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Pressing Ctrl opens the search dialog. The combo takes the returned value only when it is
    ''' not "0".
    ''' </summary>
    Private Sub CmbNameSalesman_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameSalesman.KeyUp
        ' Errors from the dialog or from the assignment are ignored, so the key press never raises
        ' one.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim ST As New BasicData.FrmSearchData
                ST.Frm = "26"
                ST.ShowDialog()
                If ST.NOR <> "0" Then Me.CmbNameSalesman.SelectedValue = ST.NOR
        End Select
    End Sub
    ''' <summary>
    ''' Despite its name, this handler is wired to CmbCarName.KeyUp.
    ''' </summary>
    Private Sub CmbEmpName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCarName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim ST As New BasicData.FrmSearchData
                ST.Frm = "8"
                ST.ShowDialog()
                If ST.NOR <> "0" Then Me.CmbCarName.SelectedValue = ST.NOR
        End Select
    End Sub
    Private Sub CmbUserName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUserName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim ST As New BasicData.FrmSearchData
                ST.Frm = "24"
                ST.ShowDialog()
                If ST.NOR <> "0" Then Me.CmbUserName.SelectedValue = ST.NOR
        End Select
    End Sub
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim ST As New BasicData.FrmSearchData
                ST.Frm = "1"
                ST.ShowDialog()
                ' Focus returns to the combo whether or not a value was picked.
                If ST.NOR <> "0" Then
                    Me.CmbCostCenter.SelectedValue = ST.NOR
                End If
                CmbCostCenter.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Each query returns a key column and two name columns. Each combo is then set to 0, which
    ''' FillGridSearch treats as "no filter" for that field.
    ''' </summary>
    Public Sub FillComboBoxes()
        Dim sql As String
        Dim Tables As New DataSet
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MBranchID=" & BranchID & " AND MFrmValue=0"
        Clsmain.filldataset(CmbFund, Tables, sql, "1")
        CmbFund.SelectedValue = 0
        ' CUSTOMER BRANCH
        sql = "SELECT ID,PCName,PCName FROM CustomersBranch where BranchID=" & BranchID & ""
        Clsmain.filldataset(Me.CmbCusomerBranch, Tables, sql, "1")
        CmbCusomerBranch.SelectedValue = 0
        'CAR NAME 
        sql = "SELECT NoID,TypeCar + ' | ' + PlantNo as MA,TypeCar + ' | ' + PlantNo as ME FROM CarsData"
        Clsmain.filldataset(Me.CmbCarName, Tables, sql, "1")
        CmbCarName.SelectedValue = 0
        ' user NAME COMBO 
        sql = "SELECT UserID,UserName,UserName FROM UsersData "
        Clsmain.filldataset(CmbUserName, Tables, sql, "1")
        Me.CmbUserName.SelectedValue = 0
        ' Without permission 134, the user combo is locked to the logged-in user, so the report
        ' cannot be widened to other users.
        If ClsPer.HasPermission(PermissionString, 134) = False Then
            CmbUserName.Enabled = False
            CmbUserName.SelectedValue = UserLoginID
        End If
        ' CostCenter NAME COMBO 
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, Tables, sql, "1")
        CmbCostCenter.SelectedValue = 0

        ' A non-"0" CostCenterPosID fixes the cost center filter, and the user cannot change it.
        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If

        ' SalesManCode NAME COMBO 
        sql = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(Me.CmbNameSalesman, Tables, sql, "1")
        CmbNameSalesman.SelectedValue = 0
        ' A salesman bound to the point of sale is enforced the same way.
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If
    End Sub
    ''' <summary>
    ''' Collects a WHERE suffix in str from every filter, runs one SELECT, and appends the separator
    ''' and totals rows.
    ''' </summary>
    Private Sub FillGridSearch()
        Dim frm As FrmPleaseWait = New FrmPleaseWait
        ' DoEvents lets the wait form paint before the query blocks the UI thread.
        frm.Show()
        System.Windows.Forms.Application.DoEvents()
        Try
            Dim str As String = ""
            ' Both numbers give a range. Only the first gives an exact match on its Val. Only the
            ' second adds no number filter.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                str = " And InvoiceID  BETWEEN @FromNo AND @ToNo"
            ElseIf TxtFromNo.Text <> "" Then
                str = " And InvoiceID  =@FromNoValue"
            End If

            ' "/  /" is the text of an empty date mask, so the date filter applies only when both
            ' dates are filled.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                ' The date and time columns are joined as text. @DateFrom gets " 00:00" and
                ' @DateTo gets " 23:59", so the whole last day is included.
                str = str & " And DateGr +' '+ TimeIN   BETWEEN @DateFrom AND @DateTo"
            End If
            ' FrmValue=9 is added on every search, whatever the other filters are.
            str &= "  And FrmValue=9"
            If TxtCustomerName.Text.Trim <> "" Then
                str &= "  And (PCName like @CustomerName Or PCNameEng like @CustomerName)"
            End If
            If CmbCusomerBranch.SelectedValue <> 0 Then
                str &= "  And CustomerBranchID =" & Me.CmbCusomerBranch.SelectedValue & ""
            End If
            If CmbFund.SelectedValue <> 0 Then
                ' A fund matches if it is the invoice's check, cash, cashier or change account.
                str &= "  And (AccCheckID =" & Me.CmbFund.SelectedValue & " or AccCashID=" & Me.CmbFund.SelectedValue & " or CashierID =" & Me.CmbFund.SelectedValue & " or AccChangeID=" & Me.CmbFund.SelectedValue & ")"
            End If
            If CmbCarName.SelectedValue <> 0 Then
                str &= "  And CarID = " & Me.CmbCarName.SelectedValue & ""
            End If

            If CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim MainCode As String = CmbCostCenter.SelectedValue
                Dim Codes As String
                Dim Tree As String = ""
                ' The code list returned for the chosen cost center goes straight inside IN (...),
                ' so it must be a comma-separated list.
                Codes = Clsmain.LoadTreeCostCenter(MainCode, Tree)
                Dim StrCostCeneter As String = " And CostCenterID  in (" & Codes & ") "
                str &= StrCostCeneter
            End If
            If CmbUserName.SelectedValue = 0 Then
            Else
                str &= "  And UserID = " & CmbUserName.SelectedValue & ""
            End If
            ' Each subquery matches on invoice, branch and financial period, and isnull turns a
            ' missing sum into 0 so the arithmetic below never becomes NULL. TotalPaymentAmount
            ' sums vouchers with FrmValueVoucher=2 and TypeDoc=1.
            Dim TotalPaymentAmount As String = "isnull((Select sum(VoucherAmount) from ViewAllVouchers_VouchersDetails where  ViewAllVouchers_VouchersDetails.InvoiceNo=ViewAllInvoice.InvoiceID and FrmValueVoucher=2 and ViewAllVouchers_VouchersDetails.BranchID=ViewAllInvoice.BranchID and ViewAllVouchers_VouchersDetails.FinancialID=ViewAllInvoice.FinancialID And ViewAllVouchers_VouchersDetails.TypeDoc=1),0)"
            ' Sums vouchers with FrmValueVoucher=1 against the invoice.
            Dim TotalToInvoice As String = "isnull((Select sum(VoucherAmount) from ViewAllVouchers_VouchersDetails where  ViewAllVouchers_VouchersDetails.InvoiceNo=ViewAllInvoice.InvoiceID and FrmValueVoucher=1 and ViewAllVouchers_VouchersDetails.BranchID=ViewAllInvoice.BranchID and ViewAllVouchers_VouchersDetails.FinancialID=ViewAllInvoice.FinancialID),0)"
            ' Sums returns (FrmValue=10) that point at this invoice, limited to PayType 0.
            Dim TotBackTo As String = "isnull((Select sum(NetInv) from AllInvoices where  AllInvoices.ReturnInvoiceID=ViewAllInvoice.InvoiceID and FrmValue=10 and AllInvoices.BranchID=ViewAllInvoice.BranchID and AllInvoices.FinancialID=ViewAllInvoice.FinancialID and AllInvoices.PayType =0),0)"
            ' Sums all returns that point at this invoice.
            Dim TotBack As String = "isnull((Select sum(NetInv) from AllInvoices where  AllInvoices.ReturnInvoiceID=ViewAllInvoice.InvoiceID and FrmValue=10 and AllInvoices.BranchID=ViewAllInvoice.BranchID and AllInvoices.FinancialID=ViewAllInvoice.FinancialID),0)"

            ' PayType 0 is shown as the "Cash" message and any other value as "Credit" in the
            ' SELECT below.
            If CmbTypeInvoice.SelectedIndex = 1 Then
                str &= "  And PayType=0"
            ElseIf CmbTypeInvoice.SelectedIndex = 2 Then
                str &= "  And PayType=1"
            End If

            If CmbStatus.SelectedIndex = 0 Then
            ElseIf CmbStatus.SelectedIndex = 1 Then
                ' BookMark is compared as the text 'True' or 'False'.
                str &= "  And BookMark='True'"
            ElseIf CmbStatus.SelectedIndex = 2 Then
                str &= "  And BookMark='False'"
            End If
            ' Val of an empty box is 0, which means no filter, so a balance of exactly 0 cannot be
            ' searched here. The value must equal NetInv minus returns.
            If Val(TxtBalance.Text) <> 0 Then
                str &= "  And NetInv-" & TotBack & " =" & Val(TxtBalance.Text) & ""
            End If
            If CmbNameSalesman.SelectedValue = 0 Then
            Else
                str &= "  And SalesManCode= " & CmbNameSalesman.SelectedValue & ""
            End If

            ' The balance is net after returns, minus settled amounts, minus payments, rounded to
            ' 2 places. Settled amounts are NetInv-RemainInv for PayType 0, plus TotalToInvoice,
            ' minus TotBackTo. Example: NetInv 1000, TotBack 100, RemainInv 400, TotalToInvoice
            ' 50, TotBackTo 100 and payments 200 give 900-(600+50-100)-200 = 150, which matches
            ' index 1 (>0). Indexes 2, 3 and 4 test =0, <0 and <>0.
            If CmbTypeBalance.SelectedIndex = 1 Then
                str = str & " and Round(((NetInv-" & TotBack & ")-(Case when PayType =0 then isnull((NetInv-RemainInv),0) else 0 end + " & TotalToInvoice & "-" & TotBackTo & ")-(" & TotalPaymentAmount & ")),2)>0"
            ElseIf CmbTypeBalance.SelectedIndex = 2 Then
                str = str & " and Round(((NetInv-" & TotBack & ")-(Case when PayType =0 then isnull((NetInv-RemainInv),0) else 0 end + " & TotalToInvoice & "-" & TotBackTo & ")-(" & TotalPaymentAmount & ")),2)=0"
            ElseIf CmbTypeBalance.SelectedIndex = 3 Then
                str = str & " and Round(((NetInv-" & TotBack & ")-(Case when PayType =0 then isnull((NetInv-RemainInv),0) else 0 end + " & TotalToInvoice & "-" & TotBackTo & ")-(" & TotalPaymentAmount & ")),2)<0"
            ElseIf CmbTypeBalance.SelectedIndex = 4 Then
                str = str & " and Round(((NetInv-" & TotBack & ")-(Case when PayType =0 then isnull((NetInv-RemainInv),0) else 0 end + " & TotalToInvoice & "-" & TotBackTo & ")-(" & TotalPaymentAmount & ")),2)<>0"
            End If


            ' ORDER BY must come last because str is placed at the end of the WHERE clause.
            If DUOrder.SelectedIndex = 0 Then
                str &= " Order By ProvInvNo"
            ElseIf DUOrder.SelectedIndex = 1 Then
                If currentLanguage = "ar-Sa" Then
                    str &= " Order By PCName"
                ElseIf currentLanguage = "en-Us" Then
                    str &= " Order By PCNameEng"
                End If
            ElseIf DUOrder.SelectedIndex = 2 Then
                ' Casting to int sorts numerically, so 10 follows 9 rather than 1.
                str &= " Order By Cast(InvoiceID as int)"
            ElseIf DUOrder.SelectedIndex = 3 Then
                str &= " Order By DateGr"
            End If
            Dim NamePC As String = ""
            If currentLanguage = "ar-Sa" Then
                NamePC = "PCName"
            ElseIf currentLanguage = "en-Us" Then
                NamePC = "PCNameEng"
            End If

            ' InvNo is aliased as InvoiceID. NetInv is replaced by net after returns. DiscountInv
            ' repeats the balance expression used by the balance filter. Rows are limited to the
            ' current branch and financial period.
            Ad = New SqlDataAdapter("Select InvoiceCode,InvNo as InvoiceID," & NamePC & " as PCName,DateGr, Case when PayType =0 then N'" & Clsmain.GetMsg("Cash") & "'else N'" & Clsmain.GetMsg("Credit") & "' End as Type,PayType,(NetInv-" & TotBack & ") as NetInv,Case when PayType =0 then isnull((NetInv-RemainInv),0) else 0 end + " & TotalToInvoice & "-" & TotBackTo & " as TotalInv," & TotalPaymentAmount & " as PaymentAmount,(NetInv-" & TotBack & ")-(Case when PayType =0 then isnull((NetInv-RemainInv),0) else 0 end + " & TotalToInvoice & "-" & TotBackTo & ")-(" & TotalPaymentAmount & ") as DiscountInv from dbo.ViewAllInvoice where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " " & str & "  ", SqlConstring)
            ' All six parameters are added on every search, whichever placeholders str ended up
            ' using.
            Ad.SelectCommand.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@FromNoValue", Val(TxtFromNo.Text))
            Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text & " 00:00")
            Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text & " 23:59")
            ' The % wrappers make the customer filter a contains match on either name column.
            Ad.SelectCommand.Parameters.AddWithValue("@CustomerName", "%" & TxtCustomerName.Text & "%")
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing first drops the previous result, including its old separator and totals
            ' rows.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
            Me.DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")
            ' The separator is added before the totals. Its zero amounts leave the sums unchanged,
            ' and the totals row is added only after SUMTotal has read the grid.
            ADDLine()
            ADDTotal()
            Call MoveRow()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs after the Try block whether the search succeeded or not, and the wait form is then
        ' closed.
        Clsmain.DBOperation()
        frm.Close()
    End Sub
    ''' <summary>
    ''' Renumbers Sr from 1 on every row add and stops at the separator row, so the separator and
    ''' totals rows get no number.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim J As Integer = 1
            For Each R As DataGridViewRow In DGVINVOICE.Rows
                With R
                    If Not .IsNewRow Then
                        If .Cells("PCName").Value.ToString <> "================" Then
                            .Cells("Sr").Value = J
                            J += 1
                        Else
                            Exit Sub
                        End If
                    End If
                End With
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Selects the InvoiceID cell of the last grid row so the grid scrolls to the end.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ADDLine()
        Try
            Dim DR As DataRow = Tb.Tables("ViewAllInvoice").NewRow
            ' A DBNull InvoiceID gives an empty string in the double-click handler, so that
            ' handler opens nothing for this row.
            DR("InvoiceID") = DBNull.Value
            DR("DateGr") = "========"
            DR("PCName") = "================"
            DR("Type") = "======="
            DR("DiscountInv") = 0
            DR("TotalInv") = 0
            DR("NetInv") = 0
            DR("PaymentAmount") = 0
            Tb.Tables("ViewAllInvoice").Rows.Add(DR)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds Val of each non-null cell in column G to TN across all grid rows, then rounds to 2
    ''' places. Example: 100.5, 200.25 and the separator's 0 give 300.75.
    ''' </summary>
    Function SUMTotal(ByVal TN As String, ByVal G As String)
        For Each r As DataGridViewRow In DGVINVOICE.Rows
            If IsDBNull(r.Cells(If(G, "")).Value) Then
            Else
                TN = Val(r.Cells(If(G, "")).Value) + Val(TN)
            End If
        Next
        Return Math.Round(Val(TN), 2)
    End Function
    Private Sub ADDTotal()
        Try
            Dim DR As DataRow = Tb.Tables("ViewAllInvoice").NewRow
            ' Only the label and the four amount columns are set. InvoiceID stays DBNull, so
            ' double-clicking this row also opens nothing.
            DR("PCName") = Clsmain.GetMsg("TotalN")

            DR("NetInv") = SUMTotal(0, "NetInv")
            DR("DiscountInv") = SUMTotal(0, "DiscountInv")
            DR("TotalInv") = SUMTotal(0, "TotalInv")
            DR("PaymentAmount") = SUMTotal(0, "PaymentAmount")
            Tb.Tables("ViewAllInvoice").Rows.Add(DR)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F7 searches and F4 prints, each only while its button is enabled. Escape closes the form.
    ''' The function returns the Boolean default, False, so every key also continues normal
    ''' processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F7 Then
            If Me.BtnShow.Enabled = True Then
                FillGridSearch()
            End If
        End If
        If keyData = Keys.F4 Then
            If Me.BtnPrint.Enabled = True Then
                BTNPRINTED()
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    ''' <summary>
    ''' Compares names case-insensitively, then shows and brings to front the first matching MDI
    ''' child. Returns True if one was found.
    ''' </summary>
    Private Function NOtOpen(ByVal frm As String) As Boolean
        Dim t As Boolean = False
        For Each f As Form In Me.MdiChildren
            If UCase(f.Name) = UCase(frm) Then
                t = True
                f.Show()
                f.BringToFront()
                Exit For
            End If
        Next
        Return t
    End Function
    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' The InvoiceID column holds InvNo because of the alias in the SELECT.
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "" Then
                Dim FRM As New FrmSalesInvoices
                ' A stored width of "0" means the sales form keeps its default width.
                If Clsmain.GetSizeWForm("Sales") <> "0" Then
                    FRM.Width = Clsmain.GetSizeWForm("Sales")
                End If
                FRM.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                ' The invoice opens as a sibling MDI child of this report.
                FRM.MdiParent = Me.MdiParent
                FRM.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DGVINVOICE_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        ' Handling DataError keeps the grid from showing its default error dialog for cells that
        ' cannot be formatted.
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub

    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Chooses the .rpt file in the startup folder and the title with the date range by language.
    ''' It passes Tb, including the separator and totals rows, to the report with an empty
    ''' condition.
    ''' </summary>
    Public Function BTNPRINTED()
        Try
            Dim ConditionReport As String = ""
            Dim ViewPath As String = ""
            Dim ReportName As String = ""

            If currentLanguage = "ar-Sa" Then
                ViewPath = Application.StartupPath & "\ReportOfSalesInvoicePayment.rpt"
                ReportName = "كشف دفعات فواتير المبيعات من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                ViewPath = Application.StartupPath & "\ReportOfSalesInvoicePaymentEng.rpt"
                ReportName = "Report of Sales Invoice Payments From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If

            Dim Rp As New ClsReport
            Rp.SetvaluesForReport(ConditionReport, Tb, ViewPath, "ViewAllInvoice")
            Dim fr As New FrmMainReport
            fr.GetValue(2, ReportName, "", "", "")
            fr.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Only digits, Enter (13), NUL and Backspace reach the invoice number boxes.
    ''' </summary>
    Private Sub TxtFromNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtToNo.KeyPress, TxtFromNo.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13, 0, 8
            Case Else
                If Not IsNumeric(e.KeyChar) Then e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Runs the first search once the form is visible, after Load has set every default.
    ''' </summary>
    Private Sub FrmReportOfSalesInvoicesPayment_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call FillGridSearch()
    End Sub
    Private Sub TxtCustomerName_Leave(sender As Object, e As EventArgs) Handles TxtCustomerName.Leave
        Try
            Dim sql As String
            Dim Tables As New DataSet
            If Me.TxtCustomerName.Text.Trim <> "" Then
                ' This matches the customer name exactly (quotes doubled), while the grid search
                ' uses a contains match. Branches are limited to customers with FrmValueCust=0.
                sql = "SELECT ID,PCName,PCName FROM CustomersBranch where BranchID=" & BranchID & " and CustomerID in (Select ProviderCustomerID from ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=0 and PCName=N'" & TxtCustomerName.Text.Replace("'", "''") & "')"
                Clsmain.filldataset(Me.CmbCusomerBranch, Tables, sql, "1")
                CmbCusomerBranch.SelectedValue = 0

            Else
                ' An empty name restores the full branch list. Both paths reset the branch filter
                ' to 0.
                sql = "SELECT ID,PCName,PCName FROM CustomersBranch where BranchID=" & BranchID & ""
                Clsmain.filldataset(Me.CmbCusomerBranch, Tables, sql, "1")
                CmbCusomerBranch.SelectedValue = 0

            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Changing a filter does nothing by itself. The grid refreshes only through BtnShow, F7 or the
    ''' Shown event.
    ''' </summary>
    Private Sub CmbStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbStatus.SelectedIndexChanged
    End Sub

    Private Sub TxtFromNo_TextChanged(sender As Object, e As EventArgs) Handles TxtFromNo.TextChanged

    End Sub

    Private Sub TxtBalance_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBalance.KeyPress
        ' Digits, dot and backspace pass. Since Val stops at the first character it cannot read, a
        ' second dot ends the number.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then ' if Key pressed is between 0 and 9
        Else
            If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
                '46 is DOT and 8 is backspace
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub TxtBalance_TextChanged(sender As Object, e As EventArgs) Handles TxtBalance.TextChanged

    End Sub

    Private Sub CmbCarName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCarName.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The cost center choice is read only when FillGridSearch runs.
    ''' </summary>
    Private Sub CmbCostCenter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCostCenter.SelectedIndexChanged

    End Sub
End Class
