''' <summary>
''' The attendance totals: per employee, the days on which the attendance device has a punch in the period, and the
''' punches in (Type 0) and out (Type 1).
''' </summary>
Public Class FrmReportSumAttendance
    Inherits Classes.FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportSumAttendance"
        Me.Text = "Attendance totals"
        AddList("EmployeeCode", "Employee", "Select EmployeeCode," & If(currentLanguage = "en-Us", "EmployeeNameE", "EmployeeNameA") & " from EmployeesDetails Order By EmployeeCode")
        TotalColumns = {"Days"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select EmployeeCode,EmployeeNameA,count(distinct DateInsert) as Days,sum(case when Type=0 then 1 else 0 end) as PunchesIn," &
               "sum(case when Type=1 then 1 else 0 end) as PunchesOut from ViewAutoAttendance" &
               " where DateInsert between @From and @To and (@EmployeeCode='0' or EmployeeCode=@EmployeeCode)" &
               " Group By EmployeeCode,EmployeeNameA Order By EmployeeCode"
    End Function
End Class
