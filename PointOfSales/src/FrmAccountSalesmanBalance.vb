' Builds a per-salesman summary of sales, receipts, expenses and commission for a date range,
' shows it in a grid and passes the same table to a report. Load fills and presets the filter
' combos, and Shown runs the first search. FillGridSearch turns the filters into SQL, using the
' correlated subqueries that GetSum returns, and fills Tb. It then runs SumQty, binds the grid,
' appends the separator and totals rows with ADDTotal, and selects the last row. Tb is shared by
' the search, the grid, the row numbering and printing, so printing sends whatever the last search
' left in it, including the two appended rows.
Imports BasicData
Imports Classes
Imports System.Data.SqlClient
Public Class FrmAccountSalesmanBalance
    ''' <summary>
    ''' Helper instance used for settings, combo filling, the cost center list, DB operations and
    ''' message text.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Holds the single table "SalesmanMovementSales". Each search clears and refills it, the grid
    ''' binds to it, and the report receives it.
    ''' </summary>
    Private Tb As New DataSet
    Private Ad As SqlDataAdapter
    Private cmd As SqlCommandBuilder
    Private Sub FrmAccountSalesmanBalance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the start date is taken from setting "D". The end date keeps whatever the picker
        ' already holds.
        DTFrom.Text = Clsmain.GetSetting("D")
        FillComboBoxes()
        ' In all three combos index 0 means "no filter". For CmbOrder, index 0 means order by
        ' code.
        CmbTypeSalesman.SelectedIndex = 0
        CmbOrder.SelectedIndex = 0
        CmbTypeComi.SelectedIndex = 0
    End Sub
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        ' Pressing Ctrl opens the search dialog in mode "1". A returned NOR of "0" means nothing
        ' was picked, and any error from assigning the value is ignored.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData
                Frm.Frm = "1"
                Frm.ShowDialog()
                If Not Frm.NOR = "0" Then
                    CmbCostCenter.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub
    Sub FillComboBoxes()
        Dim sql As String
        Dim Ds3 As New DataSet
        ' One DataSet is reused for all three fills. Each combo is then set to value 0, which
        ' FillGridSearch treats as "all".
        sql = "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=0"
        Clsmain.filldataset(CmbCustomerName, Ds3, sql, "1")
        CmbCustomerName.SelectedValue = 0
        sql = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & " "
        Clsmain.filldataset(CmbNameSalesman, Ds3, sql, "1")
        CmbNameSalesman.SelectedValue = 0
        ' A non-"0" POS salesman locks the combo to that salesman, so every search is limited to
        ' that salesman.
        If Not SalesmanPosID = "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, Ds3, sql, "1")
        CmbCostCenter.SelectedValue = 0
        ' A non-"0" POS cost center locks the cost center combo in the same way, and GetSum then
        ' filters every subquery by it.
        If Not CostCenterPosID = "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If
    End Sub
    Private Sub FillGridSearch()
        Dim Frm As New FrmPleaseWait
        ' The wait form is shown and DoEvents is called so the form can paint before the blocking
        ' query runs.
        Frm.Show()
        Application.DoEvents()
        Try

            Dim Str As String = ""
            ' The customer filter keeps salesmen whose code appears in that customer's SalemanID.
            ' It uses @CustomerID, which is added only under the same condition further down, so
            ' the two checks must stay in step or the command fails on an undeclared parameter.
            If CmbCustomerName.SelectedValue = "0" Then
            Else
                Str = Str & " And SalesManCode in (Select SalemanID from ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=0 and ProviderCustomerID=@CustomerID)"
            End If
            If CmbNameSalesman.SelectedValue = "0" Then
            Else
                Str = Str & "  And SalesManCode = @SalesManCode"
            End If
            If CmbTypeSalesman.SelectedIndex = "0" Then
            Else
                ' The type code is the combo index minus one, so index 2 gives "SalType = 1". The
                ' commission type below is handled the same way.
                Str = Str & "  And SalType  = " & CmbTypeSalesman.SelectedIndex - 1 & ""
            End If
            If CmbTypeComi.SelectedIndex = "0" Then
            Else
                Str = Str & "  And CommissionType  = " & CmbTypeComi.SelectedIndex - 1 & ""
            End If
            ' The ORDER BY is appended last because Str is concatenated at the end of the WHERE
            ' clause, so any new filter must be added above this point.
            If CmbOrder.SelectedIndex = "0" Then
                Str = Str & "  Order by SalesManCode"
            ElseIf CmbOrder.SelectedIndex = "1" Then

                If currentLanguage = "ar-Sa" Then
                    Str = Str & "  Order by SalName"
                ElseIf currentLanguage = "en-Us" Then
                    Str = Str & "  Order by SalNameEng"
                End If

            End If

            Dim SalName As String = ""
            If currentLanguage = "ar-Sa" Then
                SalName = "SalName"
            ElseIf currentLanguage = "en-Us" Then
                SalName = "SalNameEng"
            End If
            ' Each figure is a correlated subquery built by GetSum. SalesCash, SalesCredit and
            ' TotalSales are FrmValue 9 minus FrmValue 10, and Net is net cash sales plus
            ' receipts. ExpAmount adds expenses and card commission, each of which becomes 0 when
            ' its checkbox is off. CommisAmount starts at 0.00 and is filled in by SumQty, and the
            ' commission settings columns are selected only for SumQty.
            Ad = New SqlDataAdapter("Select SalesManCode," &
SalName & " as SalName," & GetSum("SaleCash", "9") & "-" & GetSum("SaleCash", "10") & " as SalesCash," &
GetSum("SaleCredit", "9") & "-" & GetSum("SaleCredit", "10") & " as SalesCredit ," &
GetSum("SaleAll", "9") & "-" & GetSum("SaleAll", "10") & " as TotalSales," &
GetSum("ReciveVou", "1") & " as TotalRecipt, " &
GetSum("ReciveVouDue", "1") & " as TotalReciptDue," &
GetSum("SaleCash", "9") & "-" & GetSum("SaleCash", "10") & "+" & GetSum("ReciveVou", "1") & "  as Net," &
GetSum("ExpenSales", "") & "+" & GetSum("ComBankSales", "9") & " as ExpAmount, 0.00 as CommisAmount, " &
GetSum("ProfitSalesman", "") & " as ProfitSales,CommissionType,TargetIncomeRequired,TargetSalesMonthly,CommissionValue,CommissionOthersValue from SalesManInfo where  BranchID=" & BranchID & " " & Str & "", SqlConstring)
            ' Every subquery reads these two parameters, which take the pickers' text as entered.
            Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
            If Not CmbCustomerName.SelectedValue = "0" Then Ad.SelectCommand.Parameters.AddWithValue("@CustomerID", CmbCustomerName.SelectedValue)
            If Not CmbNameSalesman.SelectedValue = "0" Then Ad.SelectCommand.Parameters.AddWithValue("@SalesManCode", CmbNameSalesman.SelectedValue)
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing removes the old rows but keeps the table schema, so Fill adds the fresh
            ' rows to the same table the grid and report use.
            Tb.Clear()
            Ad.Fill(Tb, "SalesmanMovementSales")
            ' The order matters. SumQty must run before ADDTotal so the totals include commission
            ' and so the separator and totals rows are not given a commission.
            SumQty()
            DGVINVOICE.DataSource = Tb.Tables("SalesmanMovementSales")
            ADDTotal()
            MoveRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Runs after both success and failure, just before the wait form closes.
        Clsmain.DBOperation()
        Frm.Close()
    End Sub
    ''' <summary>
    ''' Computes CommisAmount for each row from its CommissionType, rounding to 2 places. Rows with
    ''' any other type keep the 0.00 from the query.
    ''' </summary>
    Public Sub SumQty()
        For i As Integer = 0 To Tb.Tables("SalesmanMovementSales").Rows.Count - 1

            Dim Value As String = ""
            Dim Value2 As String = ""
            ' Type 0 adds a cash-sales part and a receipts part. For example, SalesCash 10000,
            ' ExpAmount 1000 and CommissionValue 5 give (9000*5)/100 = 450, and TotalRecipt 2000
            ' at CommissionOthersValue 2 gives 40, for 490. If TargetIncomeRequired is 12000, the
            ' cash part drops to 0 and the result is 40.
            If Val(Tb.Tables("SalesmanMovementSales").Rows(i)("CommissionType")) = 0 Then
                Value = Math.Round(((Val(Tb.Tables("SalesmanMovementSales").Rows(i)("SalesCash")) - Val(Tb.Tables("SalesmanMovementSales").Rows(i)("ExpAmount"))) * Val(Tb.Tables("SalesmanMovementSales").Rows(i)("CommissionValue"))) / 100, 2)
                If Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TargetIncomeRequired")) > 0 Then
                    If Val(Tb.Tables("SalesmanMovementSales").Rows(i)("SalesCash")) < Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TargetIncomeRequired")) Then
                        Value = 0
                    End If
                End If
                Value2 = Math.Round((Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TotalRecipt")) * Val(Tb.Tables("SalesmanMovementSales").Rows(i)("CommissionOthersValue"))) / 100, 2)
                ' The receipts part is cancelled only when a monthly target is set and TotalRecipt
                ' falls below it.
                If Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TargetSalesMonthly")) > 0 Then
                    If Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TotalRecipt")) < Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TargetSalesMonthly")) Then
                        Value2 = 0

                    End If
                End If
                Tb.Tables("SalesmanMovementSales").Rows(i)("CommisAmount") = Math.Round(Val(Value) + Val(Value2), 2)
            ElseIf Val(Tb.Tables("SalesmanMovementSales").Rows(i)("CommissionType")) = 1 Then
                ' Type 1 takes the percentage of profit minus expenses. Its target is tested
                ' against TotalSales, not cash sales.
                Tb.Tables("SalesmanMovementSales").Rows(i)("CommisAmount") = Math.Round(((Val(Tb.Tables("SalesmanMovementSales").Rows(i)("ProfitSales")) - Val(Tb.Tables("SalesmanMovementSales").Rows(i)("ExpAmount"))) * Val(Tb.Tables("SalesmanMovementSales").Rows(i)("CommissionValue"))) / 100, 2)
                If Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TargetIncomeRequired")) > 0 Then
                    If Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TotalSales")) < Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TargetIncomeRequired")) Then
                        Tb.Tables("SalesmanMovementSales").Rows(i)("CommisAmount") = 0
                    End If
                End If
            ElseIf Val(Tb.Tables("SalesmanMovementSales").Rows(i)("CommissionType")) = 2 Then
                ' Type 2 takes the cash part as in type 0 plus a percentage of receipts made by
                ' the due date, and it applies no target check.
                Value = Math.Round(((Val(Tb.Tables("SalesmanMovementSales").Rows(i)("SalesCash")) - Val(Tb.Tables("SalesmanMovementSales").Rows(i)("ExpAmount"))) * Val(Tb.Tables("SalesmanMovementSales").Rows(i)("CommissionValue"))) / 100, 2)
                Value2 = Math.Round((Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TotalReciptDue")) * Val(Tb.Tables("SalesmanMovementSales").Rows(i)("CommissionOthersValue"))) / 100, 2)
                Tb.Tables("SalesmanMovementSales").Rows(i)("CommisAmount") = Math.Round(Val(Value) + Val(Value2), 2)
            ElseIf Val(Tb.Tables("SalesmanMovementSales").Rows(i)("CommissionType")) = 3 Then
                ' Type 3 takes the percentage of cash plus credit net sales. For example, 6000 +
                ' 4000 at 3 gives 300, but it becomes 0 if TargetIncomeRequired exceeds 10000.
                Dim Total As Double = Val(Tb.Tables("SalesmanMovementSales").Rows(i)("SalesCash")) + Val(Tb.Tables("SalesmanMovementSales").Rows(i)("SalesCredit"))
                Tb.Tables("SalesmanMovementSales").Rows(i)("CommisAmount") = Math.Round((Total * Val(Tb.Tables("SalesmanMovementSales").Rows(i)("CommissionValue"))) / 100, 2)
                If Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TargetIncomeRequired")) > 0 Then
                    If Total < Val(Tb.Tables("SalesmanMovementSales").Rows(i)("TargetIncomeRequired")) Then
                        Tb.Tables("SalesmanMovementSales").Rows(i)("CommisAmount") = 0

                    End If

                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns SQL text for one summary column, correlated to SalesManInfo.SalesManCode, or 0 for a
    ''' disabled optional column. Frm fills the FrmValue test and is ignored by ProfitSalesman and
    ''' ExpenSales. When a cost center is chosen, its list from LoadTreeCostCenter is added to each
    ''' subquery as an IN filter.
    ''' </summary>
    Function GetSum(Ty As String, Frm As String)
        Dim Str As String = ""
        If CmbCostCenter.SelectedValue = "0" Then
        Else
            Dim str7 As String
            Dim s1 As String
            Dim WH As String = ""
            str7 = Clsmain.LoadTreeCostCenter(CmbCostCenter.SelectedValue, WH)
            s1 = " And CostCenterID  in (" & str7 & ") "
            Str = Str & s1
        End If
        If Ty = "SaleCash" Then

            GetSum = "(Select isnull(Sum(NetInv-TaxAmount),0) from  AllInvoices where SalesManCode=SalesManInfo.SalesManCode and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and  FrmValue =" & Frm & " and DateGr>=@DateFrom and DateGr<=@DateTo  and PayType=0" & Str & " )"
        ElseIf Ty = "SaleCredit" Then
            GetSum = "(Select isnull(Sum(NetInv-TaxAmount),0) from  AllInvoices where SalesManCode=SalesManInfo.SalesManCode and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and  FrmValue =" & Frm & " and DateGr>=@DateFrom and DateGr<=@DateTo  and PayType=1" & Str & " )"
        ElseIf Ty = "SaleAll" Then
            GetSum = "(Select isnull(Sum(NetInv-TaxAmount),0) from  AllInvoices where SalesManCode=SalesManInfo.SalesManCode and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and  FrmValue =" & Frm & " and DateGr>=@DateFrom and DateGr<=@DateTo " & Str & " )"
        ElseIf Ty = "ReciveVou" Then
            ' Sums voucher amounts in the range for the given voucher FrmValue.
            GetSum = "(Select isnull(Sum(VoucherAmount),0) from  ViewAllVouchers_VouchersDetails where SalesManCode=SalesManInfo.SalesManCode and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and  FrmValueVoucher =" & Frm & " and DateGr>=@DateFrom and DateGr<=@DateTo" & Str & " )"
        ElseIf Ty = "ReciveVouDue" Then
            ' Counts only vouchers dated on or before the due date of their matching credit
            ' invoice (FrmValue 9, PayType 1) in the same range. When no invoice matches, the
            ' comparison with NULL is not true and the voucher is left out. The cost center filter
            ' is applied both inside and outside.
            GetSum = "(Select isnull(Sum(VoucherAmount),0) from  ViewAllVouchers_VouchersDetails where SalesManCode=SalesManInfo.SalesManCode and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and  FrmValueVoucher =" & Frm & " and DateGr>=@DateFrom and DateGr<=@DateTo and DateGr<=(Select DueDate from AllInvoices where FrmValue=9  And FinancialID=" & FinancialID & " And BranchID =" & BranchID & " And DateGr BETWEEN @DateFrom AND @DateTo and PayType=1 and InvoiceID=ViewAllVouchers_VouchersDetails.InvoiceNo and SalesManCode=ViewAllVouchers_VouchersDetails.SalesManCode" & Str & ")" & Str & ")"
        ElseIf Ty = "ProfitSalesman" Then
            GetSum = "(Select isnull(Sum(ProfitSalesman),0) from  ViewProfitItems where SalesManCode=SalesManInfo.SalesManCode and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and DateGr>=@DateFrom and DateGr<=@DateTo" & Str & " )"
        ElseIf Ty = "ExpenSales" Then
            ' When unchecked, the column contributes a literal 0, so ExpAmount becomes "0+" plus
            ' the card commission part.
            If ChKStartBalance.Checked = True Then
                GetSum = "(Select isnull(Sum(Amount),0) from  View_ExpenssInvoice where SalesManCode=SalesManInfo.SalesManCode and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and  TypeFrm =9 and DateGr>=@DateFrom and DateGr<=@DateTo" & Str & " )"
            Else
                GetSum = 0
            End If
        ElseIf Ty = "ComBankSales" Then
            If ChCom.Checked = True Then
                GetSum = "(Select isnull(Sum(ComissCard),0) from  ViewAllInvoice where SalesManCode=SalesManInfo.SalesManCode and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and  FrmValue =" & Frm & " and DateGr>=@DateFrom and DateGr<=@DateTo" & Str & " )"
            Else
                GetSum = 0
            End If
        End If
    End Function
    ''' <summary>
    ''' Selects the SalName cell of the last grid row, which is the totals row after ADDTotal, and
    ''' so scrolls to the bottom. Any error is ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE.Item("SalName", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sums one column with DataTable.Compute and rounds it to 2 places. The separator row's DBNull
    ''' cells are skipped by Sum, and any error gives 0.
    ''' </summary>
    Public Function SumTotal(T As String)
        Try
            SumTotal = Math.Round(Val(Tb.Tables("SalesmanMovementSales").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try
    End Function
    Private Sub ADDTotal()
        Try
            ' The "----------" row marks where numbering stops in RowsAdded, and it is placed
            ' above the totals.
            Dim newRow10 As DataRow = Tb.Tables("SalesmanMovementSales").NewRow()
            newRow10("SalName") = "----------"
            Tb.Tables("SalesmanMovementSales").Rows.Add(newRow10)
            Dim newRow11 As DataRow = Tb.Tables("SalesmanMovementSales").NewRow()
            ' Only the listed columns are totaled. TotalReciptDue and ProfitSales stay empty on
            ' the totals row.
            newRow11("SalName") = Clsmain.GetMsg("TotalN")
            newRow11("SalesCash") = SumTotal("SalesCash")
            newRow11("SalesCredit") = SumTotal("SalesCredit")
            newRow11("TotalSales") = SumTotal("TotalSales")
            newRow11("ExpAmount") = SumTotal("ExpAmount")
            newRow11("TotalRecipt") = SumTotal("TotalRecipt")
            newRow11("Net") = SumTotal("Net")
            newRow11("CommisAmount") = SumTotal("CommisAmount")
            Tb.Tables("SalesmanMovementSales").Rows.Add(newRow11)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' F7 searches and F4 prints, each only while its button is enabled. Escape closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            Else
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' The separator and totals rows have no code, so the empty string check leaves them
        ' without opening the details form.
        If DGVINVOICE.CurrentRow.Cells("SalesManCode").Value.ToString = "" Then Exit Sub
        ' The salesman and date range are passed through these shared variables, set before the
        ' details form is created and shown as a child of the same MDI parent.
        SalesmanID = DGVINVOICE.CurrentRow.Cells("SalesManCode").Value.ToString
        FromDateSalesman = DTFrom.Text
        TODateSalesman = DTTo.Text
        Dim Hg As New FrmReportOfSalesmanDetails
        Hg.MdiParent = Me.MdiParent
        Hg.Show()
    End Sub

    ''' <summary>
    ''' Having a handler stops the grid's default data-error dialog, and the error is otherwise
    ''' ignored.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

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
    ''' Picks the report file and title by language, then sends Tb, including the separator and
    ''' totals rows, to the report together with the order combo's text. Errors are silently
    ''' ignored.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim Str As String = ""
            Dim ArTitle As String = ""
            If currentLanguage = "ar-Sa" Then
                Str = Application.StartupPath & "\ReportOfSalesmanSalesInvoice.rpt"
                ArTitle = "تقرير مبيعات وإيرادات المندوبين من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text
            ElseIf currentLanguage = "en-Us" Then
                Str = Application.StartupPath & "\ReportOfSalesmanSalesInvoiceEng.rpt"
                ArTitle = "Report Of Sales And Revenue Salesman From Date : " & DTFrom.Text & " To Date : " & DTTo.Text
            End If
            Dim ObjRep As New Reports.ClsReport
            ObjRep.SetvaluesForReport("", Tb, Str, "SalesmanMovementSales")
            Dim Tit As String = ArTitle
            Dim FrmR As New Reports.FrmMainReport
            FrmR.GetValue(2, Tit, CmbOrder.Text, "", "")
            FrmR.Show()
        Catch ex As Exception

        End Try
    End Function

    Private Sub FrmAccountSalesmanBalance_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Searching on Shown, after Load has set the combo defaults, means the first grid reflects
        ' those defaults.
        FillGridSearch()
    End Sub

    ''' <summary>
    ''' Renumbers Sr from 1 over the whole grid whenever rows are added, skipping the new-row
    ''' placeholder. It stops at the separator so the separator and totals rows get no number.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Dim counter As Integer = 1
        For Each r As DataGridViewRow In DGVINVOICE.Rows
            If r.IsNewRow Then Continue For
            If Convert.ToString(r.Cells("SalName").Value) = "----------" Then Exit For
            r.Cells("Sr").Value = counter
            counter += 1
        Next
    End Sub

    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData
                ' Mode "26" opens the search dialog for salesmen. NOR "0" means nothing was
                ' picked, and errors are ignored.
                Frm.Frm = "26"
                Frm.ShowDialog()
                If Not Frm.NOR = "0" Then
                    CmbNameSalesman.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub

    Private Sub CmbCustomerName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCustomerName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData
                ' Mode "20" opens the search dialog for customers, and a result other than "0"
                ' becomes the customer filter.
                Frm.Frm = "20"
                Frm.ShowDialog()
                If Not Frm.NOR = "0" Then
                    CmbCustomerName.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub

    Private Sub ChAddTax_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
End Class
