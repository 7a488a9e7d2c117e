''' <summary>
''' The employees' exit permissions (table PermissionExit): the employee, the day, from and to what time, the
''' minutes and a note.
''' </summary>
Public Class FrmExitForms
    Inherits FrmMasterList

    Public Sub New()
        ' MainMDI finds the open window by this name (NOtOpen).
        Me.Name = "FrmExitForms"
        Me.Text = "Exit permissions"
        TableName = "PermissionExit" : KeyColumn = "PermissionOrderNo" : RequiredColumn = "EmployeeCode" : RequiredMsg = "EmpNo"
        AddList("EmployeeCode", "Employee", "Select EmployeeCode," & If(currentLanguage = "en-Us", "EmployeeNameE", "EmployeeNameA") & " from ViewEmployessStatus where Active=0 Order By EmployeeCode")
        AddDate("PermissionOrderDate", "Date")
        AddText("FromTime", "From (HH:mm)", 60)
        AddText("ToTime", "To (HH:mm)", 60)
        AddNumber("NoMinutes", "Minutes")
        AddText("Note", "Note", 220)
    End Sub
End Class
