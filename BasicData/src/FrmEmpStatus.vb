''' <summary>
''' The employees' statuses (table EmpStatus); a status marked Stopped (Active) takes its employees out of the lists
''' of current employees (ViewEmployessStatus where Active=0).
''' </summary>
Public Class FrmEmpStatus
    Inherits FrmMasterList

    Public Sub New()
        ' MainMDI finds the open window by this name.
        Me.Name = "FrmEmpStatus"
        Me.Text = "Employee statuses"
        TableName = "EmpStatus" : KeyColumn = "StTypeID" : RequiredColumn = "StTypeNameA"
        AddText("StTypeNameA", "Name (Arabic)")
        AddText("StTypeNameE", "Name (English)")
        AddCheck("Active", "Stopped")
    End Sub
End Class
