''' <summary>
''' The employees' leave by month: per employee and month of the leave start, the leave orders (LeaveOrder, written by
''' the leave order screen) that start in the period, their days, the days not worked and the amount paid.
''' </summary>
Public Class FrmStatusLeaveMonths
    Inherits Classes.FrmReportBase

    Public Sub New()
        Me.Name = "FrmStatusLeaveMonths"
        Me.Text = "Leave by month"
        AddList("EmployeeCode", "Employee", "Select EmployeeCode," & If(currentLanguage = "en-Us", "EmployeeNameE", "EmployeeNameA") & " from EmployeesDetails Order By EmployeeCode")
        TotalColumns = {"Orders", "Days", "DaysNotWorked", "Amount"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select l.EmployeeCode,e.EmployeeNameA,substring(l.LeaveStart,1,7) as LeaveMonth,count(*) as Orders,sum(l.CountDayLeave) as Days," &
               "sum(l.CountDayLeaveWork) as DaysNotWorked,sum(l.Amount) as Amount" &
               " from LeaveOrder l left join EmployeesDetails e on e.EmployeeCode=l.EmployeeCode" &
               " where l.LeaveStart between @From and @To and (@EmployeeCode='0' or l.EmployeeCode=@EmployeeCode)" &
               " Group By l.EmployeeCode,e.EmployeeNameA,substring(l.LeaveStart,1,7) Order By l.EmployeeCode,LeaveMonth"
    End Function
End Class
