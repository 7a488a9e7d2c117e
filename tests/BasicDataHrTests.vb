Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The HR screens of BasicData (lists, forms, payroll and reports) and the users' fingerprint (FilesManager), each
''' opened the way the program opens it (MainMDI's menu item, the users screen's button), on the employees and
''' documents that the tests make in branch 1.
''' </summary>
Public Class BasicDataHrTests
    Implements IClassFixture(Of FreshDatabase)

    Shared Sub New()
        SignIn()
    End Sub

    Private Shared Function Rows(ByVal Grid As DataGridView) As DataTable
        Return CType(Grid.DataSource, DataTable)
    End Function

    Private Shared Sub MakeEmployee(ByVal Code As String, ByVal Name As String, Optional ByVal DepartmentID As String = "", Optional ByVal JobID As String = "")
        Scalar("Delete from EmployeesDetails where EmployeeCode=@p0", Code)
        Scalar("Insert into EmployeesDetails (EmployeeCode,EmployeeNameA,EmployeeNameE,BranchID,DepartmentID,JobID,Status) values (@p0,@p1,@p1,1,@p2,@p3,0)", Code, Name, DepartmentID, JobID)
    End Sub

    ''' <summary>Fills a list screen's fields (by column), saves, and returns the message boxes shown.</summary>
    Private Shared Function SaveInList(ByVal Frm As BasicData.FrmMasterList, ByVal ParamArray Values() As Object) As List(Of String)
        For i = 0 To Values.Length - 1 Step 2
            Dim C As Control = Find(Of Control)(Frm, CStr(Values(i)))
            If TypeOf C Is ComboBox Then
                CType(C, ComboBox).SelectedValue = Values(i + 1)
            ElseIf TypeOf C Is CheckBox Then
                CType(C, CheckBox).Checked = CBool(Values(i + 1))
            ElseIf TypeOf C Is DateTimePicker Then
                CType(C, DateTimePicker).Value = CDate(Values(i + 1))
            Else
                C.Text = CStr(Values(i + 1))
            End If
        Next
        Return AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
    End Function

    ''' <summary>The departments list (menu Deparments) refuses a department without a name, saves one with its
    ''' manager, and deletes it after the question.</summary>
    <Fact>
    Public Sub DepartmentIsSavedWithItsManagerAndDeleted()
        Scalar("Delete from Departments")
        MakeEmployee("9001", "Manager one")
        Dim Frm = OpenFromMenu(Of BasicData.FrmDepartment)("FrmDeparments_Click")
        Assert.Single(SaveInList(Frm, "DepartmentNameA", ""))
        Assert.Equal(0, CInt(Scalar("Select count(*) from Departments")))
        Assert.Empty(SaveInList(Frm, "DepartmentNameA", "Sales", "DepartmentNameE", "Sales", "ManagerCode", "9001"))
        Assert.Equal("Sales|9", CStr(Scalar("Select DepartmentNameA + '|' + cast(ManagerCode as varchar(10)) from Departments where DepartmentID='1'")).Substring(0, 7))
        Assert.Equal(1, Rows(Frm.DGV).Rows.Count)
        AnswerDialogs(Sub() Frm.BtnDelete.PerformClick(), DialogResult.Yes)
        Assert.Equal(0, CInt(Scalar("Select count(*) from Departments")))
    End Sub

    ''' <summary>The jobs list (menu Jobs Employee) numbers and saves a job.</summary>
    <Fact>
    Public Sub JobIsSaved()
        Scalar("Delete from Job")
        Dim Frm = OpenFromMenu(Of BasicData.FrmJobsNoEmp)("FrmJobsEmployee_Click")
        Assert.Empty(SaveInList(Frm, "JobNameA", "Accountant", "JobDescription", "Books"))
        Assert.Equal("Accountant", CStr(Scalar("Select JobNameA from Job where JobID='1' and JobDescription='Books'")))
    End Sub

    ''' <summary>The qualifications list (menu Qulfcation Employee) saves, and a second Save of the row shown
    ''' changes it rather than adding one.</summary>
    <Fact>
    Public Sub QualificationIsSavedAndChanged()
        Scalar("Delete from Qualifications")
        Dim Frm = OpenFromMenu(Of BasicData.FrmQualification)("FrmQulfcationEmployee_Click")
        SaveInList(Frm, "QualificationNameA", "Diploma")
        SaveInList(Frm, "QualificationNameA", "Degree")
        Assert.Equal("Degree", CStr(Scalar("Select QualificationNameA from Qualifications where QualificationID=1")))
        Assert.Equal(1, CInt(Scalar("Select count(*) from Qualifications")))
    End Sub

    ''' <summary>The statuses list (menu Stats Employee) saves a stopping status, which takes its employee out of
    ''' the current employees.</summary>
    <Fact>
    Public Sub StoppedStatusTakesTheEmployeeOut()
        Scalar("Delete from EmpStatus")
        Dim Frm = OpenFromMenu(Of BasicData.FrmEmpStatus)("FrmStatsEmployee_Click")
        SaveInList(Frm, "StTypeNameA", "Resigned", "Active", True)
        MakeEmployee("9002", "Leaver")
        Scalar("Update EmployeesDetails set Status=1 where EmployeeCode='9002'")
        Assert.Equal(1, CInt(Scalar("Select count(*) from ViewEmployessStatus where EmployeeCode='9002' and Active=1")))
    End Sub

    ''' <summary>The employee card (menu Employee) saves an employee of the branch under the number typed, with the
    ''' department chosen.</summary>
    <Fact>
    Public Sub EmployeeIsSavedInTheBranch()
        Scalar("Delete from Departments where DepartmentID='7'")
        Scalar("Insert into Departments (DepartmentID,DepartmentNameA) values ('7','Stores')")
        Scalar("Delete from EmployeesDetails where EmployeeCode='9003'")
        Dim Frm = OpenFromMenu(Of BasicData.FrmEmployee)("FrmEmployee_Click")
        Frm.TxtKey.Text = "9003"
        Assert.Single(SaveInList(Frm, "EmployeeNameA", ""))
        Assert.Empty(SaveInList(Frm, "EmployeeNameA", "Ali", "DepartmentID", "7", "Mobile", "0500000000"))
        Assert.Equal("7|1|0500000000", CStr(Scalar("Select DepartmentID + '|' + cast(BranchID as varchar(5)) + '|' + Mobile from EmployeesDetails where EmployeeCode='9003'")))
    End Sub

    ''' <summary>The exit permissions (menu Form Exit) ask for the employee, then save the permission.</summary>
    <Fact>
    Public Sub ExitPermissionIsSaved()
        MakeEmployee("9004", "Exit one")
        Scalar("Delete from PermissionExit")
        Dim Frm = OpenFromMenu(Of BasicData.FrmExitForms)("FrmFormExit_Click")
        Assert.Single(SaveInList(Frm, "FromTime", "10:00"))
        Assert.Empty(SaveInList(Frm, "EmployeeCode", "9004", "PermissionOrderDate", "2026/03/04", "FromTime", "10:00", "ToTime", "11:30", "NoMinutes", "90"))
        Assert.Equal("9004|2026/03/04|90", CStr(Scalar("Select EmployeeCode + '|' + PermissionOrderDate + '|' + cast(NoMinutes as varchar(5)) from PermissionExit where PermissionOrderNo=1")))
    End Sub

    ''' <summary>The loan forms (menu Loans Order) save a loan's instalments.</summary>
    <Fact>
    Public Sub LoanFormIsSaved()
        MakeEmployee("9005", "Loan one")
        Scalar("Delete from LoansForms")
        Dim Frm = OpenFromMenu(Of BasicData.FrmLoansForms)("FrmLoansOrder_Click")
        Assert.Empty(SaveInList(Frm, "EmployeeCode", "9005", "InstallmentAmount", "250", "InstallmentIn", "4"))
        Assert.Equal(1000, CDbl(Scalar("Select InstallmentAmount * InstallmentIn from LoansForms where LoanOrderNo=1 and EmployeeCode='9005'")))
    End Sub

    ''' <summary>The leave order menu item opens the leave order screen.</summary>
    <Fact>
    Public Sub LeaveOrderMenuOpensTheLeaveOrders()
        Dim Frm = OpenFromMenu(Of BasicData.FrmLeaveOrder)("FrmLeaveOrder_Click")
        Assert.True(Frm.Visible)
    End Sub

    ''' <summary>A salary saved on the salaries screen (menu Salary Em) is posted by the month's payroll (menu Post
    ''' Salary) with the leave amount paid that month, and the salary details and totals (menus Salary Details,
    ''' Salary Total) show it.</summary>
    <Fact>
    Public Sub SalaryIsPaidByTheMonthsPayrollAndReported()
        MakeEmployee("9006", "Paid one")
        Scalar("Delete from Contracts") : Scalar("Delete from PayRoll") : Scalar("Delete from LeaveOrder where EmployeeCode='9006'")
        Dim Salary = OpenFromMenu(Of BasicData.FrmSalaryEm)("FrmSalaryEm_Click")
        SaveInList(Salary, "EmployeeCode", "9006", "ContractStart", "2026/01/01", "BasicSalary", "3000", "HousingAllow", "750", "TransAllow", "250")
        Scalar("Insert into LeaveOrder (LeaveOrderNo,EmployeeCode,LeaveStart,CountDayLeave,ChPayment,TypePaymentID,Amount,DateAddPayment) values (901,'9006','2026/02/10',3,1,1,300,'2026/02/01')")
        Dim Payroll = OpenFromMenu(Of BasicData.FrmPayrollSettingMontly)("FrmPostSalary_Click")
        Payroll.DtMonth.Value = New Date(2026, 2, 1)
        AnswerDialogs(Sub() Payroll.BtnSave.PerformClick())
        Assert.Equal("2026/02/28|4300|300", CStr(Scalar("Select PayRollDate + '|' + cast(cast(TotalPay as int) as varchar(10)) + '|' + cast(cast(AllowanceLeave as int) as varchar(10)) from PayRoll where EmployeeCode='9006'")))
        ' Saving again replaces the month's rows that are not posted.
        AnswerDialogs(Sub() Payroll.BtnSave.PerformClick())
        Assert.Equal(1, CInt(Scalar("Select count(*) from PayRoll")))

        Dim Details = OpenFromMenu(Of BasicData.FrmPayrollStatments)("FrmSalaryDetails_Click")
        Details.DTFrom.Value = New Date(2026, 1, 1) : Details.DTTo.Value = New Date(2026, 12, 31)
        Details.ShowReport()
        Assert.Equal(4300, CDbl(Rows(Details.DGV).Rows(0)("TotalPay")))
        Dim Total = OpenFromMenu(Of BasicData.FrmPayrollStatmentsTotal)("FrmSalaryTotal_Click")
        Total.DTFrom.Value = New Date(2026, 1, 1) : Total.DTTo.Value = New Date(2026, 12, 31)
        Total.ShowReport()
        Assert.Contains("TotalPay: 4300", Total.LblTotals.Text)
    End Sub

    ''' <summary>The employees report (menu Report Employess) lists a department's employees, and the map (menu Plan
    ''' Employees) counts them by job.</summary>
    <Fact>
    Public Sub EmployeesReportAndMapShowTheDepartment()
        Scalar("Delete from EmployeesDetails")
        Scalar("Delete from Departments where DepartmentID='8'") : Scalar("Delete from Job where JobID in ('81','82')")
        Scalar("Insert into Departments (DepartmentID,DepartmentNameA) values ('8','Kitchen')")
        Scalar("Insert into Job (JobID,JobNameA) values ('81','Cook'),('82','Waiter')")
        MakeEmployee("9101", "Cook one", "8", "81")
        MakeEmployee("9102", "Cook two", "8", "81")
        MakeEmployee("9103", "Waiter one", "8", "82")
        MakeEmployee("9104", "Elsewhere", "", "")
        Dim Report = OpenFromMenu(Of BasicData.FrmReportEmpleese)("FrmReportEmployess_Click")
        Find(Of ComboBox)(Report, "DepartmentID").SelectedValue = "8"
        Report.ShowReport()
        Assert.Equal({"9101", "9102", "9103"}, Rows(Report.DGV).Rows.Cast(Of DataRow).Select(Function(R) R("EmployeeCode").ToString).ToArray)
        Dim Map = OpenFromMenu(Of BasicData.FrmEmployessMap)("FrmPlanEmployees_Click")
        Find(Of ComboBox)(Map, "DepartmentID").SelectedValue = "8"
        Map.ShowReport()
        Assert.Equal({"81:2", "82:1"}, Rows(Map.DGV).Rows.Cast(Of DataRow).Select(Function(R) R("JobID").ToString & ":" & R("Employees").ToString).ToArray)
    End Sub

    ''' <summary>The leave by month (menu Movement Employess) sums an employee's leave orders per month of the period.</summary>
    <Fact>
    Public Sub LeaveByMonthSumsTheOrdersOfEachMonth()
        MakeEmployee("9007", "Leave one")
        Scalar("Delete from LeaveOrder where EmployeeCode='9007'")
        Scalar("Insert into LeaveOrder (LeaveOrderNo,EmployeeCode,LeaveStart,CountDayLeave) values (911,'9007','2026/04/02',2),(912,'9007','2026/04/20',3),(913,'9007','2026/05/05',1),(914,'9007','2027/01/05',9)")
        Dim Report = OpenFromMenu(Of BasicData.FrmStatusLeaveMonths)("FrmMovementEmployess_Click")
        Report.DTFrom.Value = New Date(2026, 1, 1) : Report.DTTo.Value = New Date(2026, 12, 31)
        Find(Of ComboBox)(Report, "EmployeeCode").SelectedValue = "9007"
        Report.ShowReport()
        Assert.Equal({"2026/04:5", "2026/05:1"}, Rows(Report.DGV).Rows.Cast(Of DataRow).Select(Function(R) R("LeaveMonth").ToString & ":" & R("Days").ToString).ToArray)
    End Sub

    ''' <summary>The attendance wizard (menu Attandance Wezird) takes the device's punches, and the attendance details
    ''' and totals (menus Attandance Details, Attandance Total) show them.</summary>
    <Fact>
    Public Sub AttendanceFromTheWizardIsReported()
        MakeEmployee("9008", "Punch one")
        Dim Punches = IO.Path.Combine(IO.Path.GetTempPath(), "hr-punches" & DateTime.Now.Ticks & ".txt")
        IO.File.WriteAllText(Punches, "Pin,Time,Status" & vbLf & "9008,2026/06/01 08:00:00,0" & vbLf & "9008,2026/06/01 16:00:00,1" & vbLf & "9008,2026/06/02 08:05:00,0" & vbLf)
        Environment.SetEnvironmentVariable("ATTENDANCE_PUNCHES", Punches)
        Scalar("Delete from AttendanceEmployessAutomated where EmployeeCode='9008'")
        Try
            AnswerDialogs(Sub()
                              Dim Wizard = OpenFromMenu(Of FilesManager.FrmAttendanceNotes)("FrmAttandanceWezird_Click")
                              Find(Of TextBox)(Wizard, "TxtIPAddress").Text = "127.0.0.1"
                              Find(Of Control)(Wizard, "DtOrderFrom").Text = "2026/06/01"
                              Find(Of Control)(Wizard, "DtOrderTo").Text = "2026/06/02"
                              Dim Read = Find(Of Button)(Wizard, "BtnReadItem")
                              Read.PerformClick()
                              Dim Waited As New Stopwatch : Waited.Start()
                              While Not Read.Enabled AndAlso Waited.ElapsedMilliseconds < 60000
                                  Application.DoEvents() : Threading.Thread.Sleep(10)
                              End While
                          End Sub)
        Finally
            IO.File.Delete(Punches)
        End Try
        Dim Details = OpenFromMenu(Of BasicData.FrmReportAttendanceAutomated)("FrmAttandanceDetails_Click")
        Details.DTFrom.Value = New Date(2026, 6, 1) : Details.DTTo.Value = New Date(2026, 6, 30)
        Find(Of ComboBox)(Details, "EmployeeCode").SelectedValue = "9008"
        Details.ShowReport()
        Assert.Equal({"2026/06/01 08:00:00", "2026/06/01 16:00:00", "2026/06/02 08:05:00"}, Rows(Details.DGV).Rows.Cast(Of DataRow).Select(Function(R) R("DateInsert").ToString & " " & R("TimeInsert").ToString).ToArray)
        Dim Total = OpenFromMenu(Of BasicData.FrmReportSumAttendance)("FrmAttandanceTotal_Click")
        Total.DTFrom.Value = New Date(2026, 6, 1) : Total.DTTo.Value = New Date(2026, 6, 30)
        Find(Of ComboBox)(Total, "EmployeeCode").SelectedValue = "9008"
        Total.ShowReport()
        Dim Row = Rows(Total.DGV).Rows(0)
        Assert.Equal("2|2|1", Row("Days").ToString & "|" & Row("PunchesIn").ToString & "|" & Row("PunchesOut").ToString)
    End Sub

    ''' <summary>The users screen's fingerprint button takes the finger on the reader and keeps its template for the
    ''' user; with no finger on the reader it says so and keeps none.</summary>
    <Fact>
    Public Sub FingerprintIsKeptForTheUser()
        Dim Scan = IO.Path.Combine(IO.Path.GetTempPath(), "hr-finger" & DateTime.Now.Ticks & ".txt")
        Environment.SetEnvironmentVariable("FINGERPRINT_SCAN", Scan)
        Scalar("Update UsersData set FingerPrint=NULL where UserID=1")
        Dim Enrol = Function() As List(Of String)
                        Dim Clicked As Boolean = False
                        Dim T As New Timer With {.Interval = 100}
                        AddHandler T.Tick, Sub()
                                               Dim F = Application.OpenForms.OfType(Of FilesManager.FrmIdentificationIn)().FirstOrDefault()
                                               If F Is Nothing OrElse Not F.Visible OrElse Clicked Then Exit Sub
                                               Clicked = True
                                               F.BtnCapture.PerformClick()
                                               F.Close()
                                           End Sub
                        T.Start()
                        Try
                            Using Users As New FilesManager.FrmPermissionsUsers
                                Users.Show()
                                Application.DoEvents()
                                Find(Of TextBox)(Users, "TxtUserNo").Text = "1"
                                Return AnswerDialogs(Sub() Invoke(Users, "BtnFinger_Click"))
                            End Using
                        Finally
                            T.Dispose()
                        End Try
                    End Function
        Assert.Single(Enrol())
        Assert.True(IsDBNull(Scalar("Select FingerPrint from UsersData where UserID=1")))
        IO.File.WriteAllText(Scan, "ridges of the right index finger")
        Try
            Assert.Empty(Enrol())
        Finally
            IO.File.Delete(Scan)
        End Try
        Assert.Equal(Security.Cryptography.SHA256.Create().ComputeHash(Text.Encoding.UTF8.GetBytes("ridges of the right index finger")), CType(Scalar("Select FingerPrint from UsersData where UserID=1"), Byte()))
    End Sub
End Class
