''' <summary>
''' The attendance details: the punches that the attendance device gave (AttendanceEmployessAutomated, written by the
''' attendance wizard) in the period, by employee; Type 0 is in, 1 is out.
''' </summary>
Public Class FrmReportAttendanceAutomated
    Inherits Classes.FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportAttendanceAutomated"
        Me.Text = "Attendance details"
        AddList("EmployeeCode", "Employee", "Select EmployeeCode," & If(currentLanguage = "en-Us", "EmployeeNameE", "EmployeeNameA") & " from EmployeesDetails Order By EmployeeCode")
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select EmployeeCode,EmployeeNameA,DateInsert,TimeInsert,Type from ViewAutoAttendance" &
               " where DateInsert between @From and @To and (@EmployeeCode='0' or EmployeeCode=@EmployeeCode)" &
               " Order By EmployeeCode,DateInsert,TimeInsert"
    End Function
End Class
