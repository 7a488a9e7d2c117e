''' <summary>
''' The salary details: each employee's payroll row (ViewPayroll, written by the monthly payroll) of the months in
''' the period, by employee, with its elements and net pay.
''' </summary>
Public Class FrmPayrollStatments
    Inherits Classes.FrmReportBase

    Public Sub New()
        Me.Name = "FrmPayrollStatments"
        Me.Text = "Salary details"
        AddList("EmployeeCode", "Employee", "Select EmployeeCode," & If(currentLanguage = "en-Us", "EmployeeNameE", "EmployeeNameA") & " from EmployeesDetails Order By EmployeeCode")
        TotalColumns = {"BasicSalary", "HousingAllow", "TransAllow", "OtherAllow", "HealthInsurance", "AllowanceLeave", "TotalPay"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select PayRollID,PayRollDate,EmployeeCode,EmployeeNameA,BasicSalary,HousingAllow,TransAllow,OtherAllow,HealthInsurance," &
               "AllowanceLeave,AllowanceLeaveNo,TotalPay from ViewPayroll" &
               " where PayRollDate between @From and @To and (@EmployeeCode='0' or EmployeeCode=@EmployeeCode)" &
               " Order By PayRollDate,EmployeeCode"
    End Function
End Class
