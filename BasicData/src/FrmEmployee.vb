''' <summary>
''' The employees (table EmployeesDetails, saved in the signed-in branch): number (the attendance device's number too), names,
''' department, job, qualification, status, hire date and mobile. The leave, loan, exit and salary screens pick the
''' employees from here.
''' </summary>
Public Class FrmEmployee
    Inherits FrmMasterList

    Public Sub New()
        ' MainMDI finds the open window by this name.
        Me.Name = "FrmEmployee"
        Me.Text = "Employees"
        Dim Ln As String = If(currentLanguage = "en-Us", "E", "A")
        TableName = "EmployeesDetails" : KeyColumn = "EmployeeCode" : RequiredColumn = "EmployeeNameA"
        TxtKey.ReadOnly = False
        AddText("EmployeeNameA", "Name (Arabic)")
        AddText("EmployeeNameE", "Name (English)")
        AddList("DepartmentID", "Department", "Select DepartmentID,DepartmentName" & Ln & " from Departments Order By DepartmentID")
        AddList("JobID", "Job", "Select JobID,JobName" & Ln & " from Job Order By JobID")
        AddList("Qualification", "Qualification", "Select QualificationID,QualificationName" & Ln & " from Qualifications Order By QualificationID")
        AddList("Status", "Status", "Select StTypeID,StTypeName" & Ln & " from EmpStatus Order By StTypeID")
        AddDate("HireDate", "Hire date")
        AddText("Mobile", "Mobile", 120)
        AddFixed("BranchID", Val(BranchID))
    End Sub
End Class
