Imports System.Data.SqlClient
''' <summary>
''' The month's payroll (the menu's Post Salary): for the month chosen, each current employee of the branch with a
''' salary (Contracts, read through dbo.PayrollDes as of the month's last day) and the leave amounts paid with that
''' month (LeaveOrder.DateAddPayment); Save writes one PayRoll row (its own PayRollID, PayRollDate the month's last
''' day, as the leave order looks it up) for each, over the month's rows not yet posted (Done); Delete removes those.
''' Posting to the accounts is the posting screen's (ClsPostingAcc, Frm 102).
''' </summary>
Public Class FrmPayrollSettingMontly
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New Classes.ClsClasses
    Friend PanelTop As New FlowLayoutPanel
    Public LblMonth As New Label, DtMonth As New DateTimePicker
    Public WithEvents BtnShow As New Button, BtnSave As New Button, BtnDelete As New Button
    Public DGV As New DataGridView
    Public LblTotals As New Label

    Public Sub New()
        Me.Name = "FrmPayrollSettingMontly"
        Me.Text = "Monthly payroll"
        Me.ClientSize = New Size(900, 520)
        PanelTop.Dock = DockStyle.Top
        PanelTop.AutoSize = True
        PanelTop.Padding = New Padding(4)
        LblMonth.Text = "Month" : LblMonth.AutoSize = True : LblMonth.Margin = New Padding(3, 7, 0, 0)
        DtMonth.Format = DateTimePickerFormat.Custom : DtMonth.CustomFormat = "yyyy/MM" : DtMonth.Width = 90
        BtnShow.Text = "Show" : BtnSave.Text = "Save" : BtnDelete.Text = "Delete"
        PanelTop.Controls.AddRange(New Control() {LblMonth, DtMonth, BtnShow, BtnSave, BtnDelete})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        LblTotals.Dock = DockStyle.Bottom : LblTotals.Height = 28 : LblTotals.TextAlign = ContentAlignment.MiddleLeft
        LblTotals.Text = "Totals"
        Me.Controls.AddRange(New Control() {DGV, LblTotals, PanelTop})
    End Sub

    ''' <summary>The month's payroll date: its last day, yyyy/MM/dd.</summary>
    Function PayDate() As String
        Return DtMonth.Value.ToString("yyyy/MM") & "/" & Format(Clsmain.GetAnyDays(DtMonth.Value.ToString("yyyy/MM"), "0"), "00")
    End Function

    Private Function Query(ByVal Sql As String) As DataTable
        Dim Tb As New DataTable
        Using Ad As New SqlDataAdapter(Sql, SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@PayDate", PayDate())
            Ad.SelectCommand.Parameters.AddWithValue("@PayMonth", DtMonth.Value.ToString("yyyy/MM") & "/01")
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
            Ad.Fill(Tb)
        End Using
        Return Tb
    End Function

    ''' <summary>The month's payroll rows saved for the branch's employees.</summary>
    Function SavedTable() As DataTable
        Return Query("Select p.EmployeeCode,e.EmployeeNameA,p.BasicSalary,p.HousingAllow,p.TransAllow,p.OtherAllow,p.HealthInsurance,p.AllowanceLeave," &
                     "p.AllowanceLeaveNo,p.TotalPay,p.PayRollID,p.Done from PayRoll p inner join EmployeesDetails e on e.EmployeeCode=p.EmployeeCode" &
                     " where p.PayRollDate=@PayDate and e.BranchID=@BranchID Order By p.EmployeeCode")
    End Function

    ''' <summary>The payroll that Save writes: each current employee of the branch with a salary, and the net pay (the
    ''' salary's elements and the leave amounts paid with the month).</summary>
    Function ComputedTable() As DataTable
        Dim Tb As DataTable = Query("Select e.EmployeeCode,e.EmployeeNameA,dbo.PayrollDes(e.EmployeeCode,@PayDate,'',1) as BasicSalary," &
                  "dbo.PayrollDes(e.EmployeeCode,@PayDate,'',2) as HousingAllow,dbo.PayrollDes(e.EmployeeCode,@PayDate,'',3) as TransAllow," &
                  "dbo.PayrollDes(e.EmployeeCode,@PayDate,'',4) as OtherAllow,dbo.PayrollDes(e.EmployeeCode,@PayDate,'',5) as HealthInsurance," &
                  "(Select isnull(sum(l.Amount),0) from LeaveOrder l where l.EmployeeCode=e.EmployeeCode and l.ChPayment=1 and l.DateAddPayment=@PayMonth) as AllowanceLeave," &
                  "(Select isnull(sum(l.CountDayLeave),0) from LeaveOrder l where l.EmployeeCode=e.EmployeeCode and l.ChPayment=1 and l.DateAddPayment=@PayMonth) as AllowanceLeaveNo" &
                  " from ViewEmployessStatus e where e.Active=0 and e.BranchID=@BranchID" &
                  " and exists (Select 1 from Contracts c where c.EmployeeCode=e.EmployeeCode) Order By e.EmployeeCode")
        Tb.Columns.Add("TotalPay", GetType(Double))
        For Each R As DataRow In Tb.Rows
            R("TotalPay") = Val(R("BasicSalary").ToString) + Val(R("HousingAllow").ToString) + Val(R("TransAllow").ToString) +
                            Val(R("OtherAllow").ToString) + Val(R("HealthInsurance").ToString) + Val(R("AllowanceLeave").ToString)
        Next
        Return Tb
    End Function

    ''' <summary>Shows the month's saved payroll, else the one that Save would write, and its net total.</summary>
    Public Sub ShowPayroll()
        Try
            Dim Tb As DataTable = SavedTable()
            If Tb.Rows.Count = 0 Then Tb = ComputedTable()
            DGV.DataSource = Tb
            Dim Sum As Double = 0
            For Each R As DataRow In Tb.Rows
                Sum += Val(R("TotalPay").ToString)
            Next
            LblTotals.Text = "Rows: " & Tb.Rows.Count & "   TotalPay: " & Sum.ToString("0.##")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        ShowPayroll()
    End Sub

    ''' <summary>Deletes the month's rows of the branch's employees that are not posted (Done).</summary>
    Private Sub DeleteUnposted(ByVal Con As SqlConnection, ByVal Tr As SqlTransaction)
        Using Cmd As New SqlCommand("Delete from PayRoll where PayRollDate=@PayDate and isnull(Done,0)=0 and EmployeeCode in (Select EmployeeCode from EmployeesDetails where BranchID=@BranchID)", Con, Tr)
            Cmd.Parameters.AddWithValue("@PayDate", PayDate())
            Cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Writes the month's payroll: one PayRoll row per employee, over the month's rows not yet posted.</summary>
    Public Sub SavePayroll()
        Try
            Dim Tb As DataTable = ComputedTable()
            If Tb.Rows.Count = 0 Then
                MessageBox.Show(Clsmain.GetMsg("NoRecordFound"), Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End If
            Dim Posted As New List(Of String)
            For Each R As DataRow In SavedTable().Rows
                If Val(R("Done").ToString) <> 0 OrElse R("Done").ToString = "True" Then Posted.Add(R("EmployeeCode").ToString)
            Next
            Using Con As New SqlConnection(SqlConstring)
                Con.Open()
                Using Tr As SqlTransaction = Con.BeginTransaction
                    DeleteUnposted(Con, Tr)
                    Dim ID As Integer = CInt(New SqlCommand("Select isnull(max(PayRollID),0) from PayRoll", Con, Tr).ExecuteScalar())
                    For Each R As DataRow In Tb.Rows
                        If Posted.Contains(R("EmployeeCode").ToString) Then Continue For
                        ID += 1
                        Using Cmd As New SqlCommand("Insert into PayRoll (PayRollID,EmployeeCode,PayRollDate,BasicSalary,HousingAllow,TransAllow,OtherAllow,HealthInsurance,AllowanceLeave,AllowanceLeaveNo,TotalPay,Done) values (@PayRollID,@EmployeeCode,@PayDate,@BasicSalary,@HousingAllow,@TransAllow,@OtherAllow,@HealthInsurance,@AllowanceLeave,@AllowanceLeaveNo,@TotalPay,0)", Con, Tr)
                            Cmd.Parameters.AddWithValue("@PayRollID", ID)
                            Cmd.Parameters.AddWithValue("@PayDate", PayDate())
                            For Each Column As String In {"EmployeeCode", "BasicSalary", "HousingAllow", "TransAllow", "OtherAllow", "HealthInsurance", "AllowanceLeave", "AllowanceLeaveNo", "TotalPay"}
                                Cmd.Parameters.AddWithValue("@" & Column, R(Column))
                            Next
                            Cmd.ExecuteNonQuery()
                        End Using
                    Next
                    Tr.Commit()
                End Using
            End Using
            ShowPayroll()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SavePayroll()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            DeleteUnposted(Con, Nothing)
        End Using
        ShowPayroll()
    End Sub
End Class
