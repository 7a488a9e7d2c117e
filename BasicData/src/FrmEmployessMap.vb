''' <summary>
''' The employees' map: how many employees of the branch each department has in each job, and who manages it.
''' </summary>
Public Class FrmEmployessMap
    Inherits Classes.FrmReportBase

    Public Sub New()
        Me.Name = "FrmEmployessMap"
        Me.Text = "Employees map"
        ' The department list below narrows the map; with no period shown, the branch and that
        ' department are the only filters ReportQuery reads.
        ShowPeriod = False
        AddList("DepartmentID", "Department", "Select DepartmentID," & If(currentLanguage = "en-Us", "DepartmentNameE", "DepartmentNameA") & " from Departments Order By DepartmentID")
        ' Must stay equal to the count alias in ReportQuery, the only per-row number the query
        ' returns.
        TotalColumns = {"Employees"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        ' A department value of '0' drops the department filter, so each department of the branch
        ' shows one row per job. The left joins keep employees whose department, job or manager
        ' row is missing, with empty names.
        Return "Select e.DepartmentID,d.DepartmentNameA,m.EmployeeNameA as Manager,e.JobID,j.JobNameA,count(*) as Employees" &
               " from EmployeesDetails e left join Departments d on d.DepartmentID=e.DepartmentID left join Job j on j.JobID=e.JobID" &
               " left join EmployeesDetails m on m.EmployeeCode=d.ManagerCode" &
               " where e.BranchID=@BranchID and (@DepartmentID='0' or e.DepartmentID=@DepartmentID)" &
               " Group By e.DepartmentID,d.DepartmentNameA,m.EmployeeNameA,e.JobID,j.JobNameA Order By e.DepartmentID,e.JobID"
    End Function
End Class
