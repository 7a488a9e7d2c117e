''' <summary>
''' The employees' salaries: a contract row (table Contracts) per employee from its start date, with the basic
''' salary, the allowances and the leave days a year, which the payroll (dbo.PayrollDes) and the leave balance
''' (dbo.GetLeaveEmp) read.
''' </summary>
Public Class FrmSalaryEm
    Inherits FrmMasterList

    Public Sub New()
        ' MainMDI finds the open window by this name.
        Me.Name = "FrmSalaryEm"
        Me.Text = "Employees' salaries"
        TableName = "Contracts" : KeyColumn = "ContractID" : RequiredColumn = "EmployeeCode" : RequiredMsg = "EmpNo"
        AddList("EmployeeCode", "Employee", "Select EmployeeCode," & If(currentLanguage = "en-Us", "EmployeeNameE", "EmployeeNameA") & " from EmployeesDetails Order By EmployeeCode")
        AddDate("ContractStart", "From")
        AddNumber("BasicSalary", "Basic salary")
        AddNumber("HousingAllow", "Housing")
        AddNumber("TransAllow", "Transport")
        AddNumber("OtherAllow", "Other")
        AddNumber("HealthInsurance", "Health insurance")
        AddNumber("NoOfVacationDay", "Leave days a year")
    End Sub
End Class
