''' <summary>
''' The departments (table Departments) that employees belong to, with their manager; the leave reports and the
''' employee card pick from them.
''' </summary>
Public Class FrmDepartment
    Inherits FrmMasterList

    Public Sub New()
        ' MainMDI finds the open window by this name.
        Me.Name = "FrmDepartment"
        Me.Text = "Departments"
        TableName = "Departments" : KeyColumn = "DepartmentID" : RequiredColumn = "DepartmentNameA"
        AddText("DepartmentNameA", "Name (Arabic)")
        AddText("DepartmentNameE", "Name (English)")
        AddList("ManagerCode", "Manager", "Select EmployeeCode," & If(currentLanguage = "en-Us", "EmployeeNameE", "EmployeeNameA") & " from EmployeesDetails Order By EmployeeCode")
    End Sub
End Class
