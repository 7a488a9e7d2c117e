''' <summary>
''' The salary totals: per payroll month of the period, how many employees were paid and the sums of the payroll's
''' elements and net pay (ViewPayroll).
''' </summary>
Public Class FrmPayrollStatmentsTotal
    Inherits Classes.FrmReportBase

    Public Sub New()
        Me.Name = "FrmPayrollStatmentsTotal"
        Me.Text = "Salary totals"
        TotalColumns = {"Employees", "BasicSalary", "HousingAllow", "TransAllow", "OtherAllow", "HealthInsurance", "AllowanceLeave", "TotalPay"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select PayRollDate,count(*) as Employees,sum(BasicSalary) as BasicSalary,sum(HousingAllow) as HousingAllow," &
               "sum(TransAllow) as TransAllow,sum(OtherAllow) as OtherAllow,sum(HealthInsurance) as HealthInsurance," &
               "sum(AllowanceLeave) as AllowanceLeave,sum(TotalPay) as TotalPay from ViewPayroll" &
               " where PayRollDate between @From and @To Group By PayRollDate Order By PayRollDate"
    End Function
End Class
