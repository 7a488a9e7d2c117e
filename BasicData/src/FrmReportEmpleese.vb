''' <summary>
''' The employees report: the employees of the branch with their department, job, qualification, status, hire date
''' and mobile, by department, job and status.
''' </summary>
Public Class FrmReportEmpleese
    Inherits Classes.FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportEmpleese"
        Me.Text = "Employees report"
        ShowPeriod = False
        ' The suffix E or A picks the English or Arabic name column for each filter list, for
        ' example DepartmentNameE when the language is en-Us.
        Dim Ln As String = If(currentLanguage = "en-Us", "E", "A")
        AddList("DepartmentID", "Department", "Select DepartmentID,DepartmentName" & Ln & " from Departments Order By DepartmentID")
        AddList("JobID", "Job", "Select JobID,JobName" & Ln & " from Job Order By JobID")
        AddList("Status", "Status", "Select StTypeID,StTypeName" & Ln & " from EmpStatus Order By StTypeID")
    End Sub

    Protected Overrides Function ReportQuery() As String
        ' Left joins keep employees that lack a department, job, qualification or status; each
        ' filter's '0' (0 for the numeric Status) lets every row through, and the names shown are
        ' the Arabic columns whatever the language.
        Return "Select e.EmployeeCode,e.EmployeeNameA,e.EmployeeNameE,d.DepartmentNameA,j.JobNameA,q.QualificationNameA,s.StTypeNameA,e.HireDate,e.Mobile" &
               " from EmployeesDetails e left join Departments d on d.DepartmentID=e.DepartmentID left join Job j on j.JobID=e.JobID" &
               " left join Qualifications q on q.QualificationID=e.Qualification left join EmpStatus s on s.StTypeID=e.Status" &
               " where e.BranchID=@BranchID and (@DepartmentID='0' or e.DepartmentID=@DepartmentID) and (@JobID='0' or e.JobID=@JobID)" &
               " and (@Status=0 or e.Status=@Status) Order By e.EmployeeCode"
    End Function
End Class
