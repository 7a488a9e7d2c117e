''' <summary>
''' The qualifications (table Qualifications) that the employee card picks from (EmployeesDetails.Qualification).
''' </summary>
Public Class FrmQualification
    Inherits FrmMasterList

    Public Sub New()
        ' MainMDI finds the open window by this name.
        Me.Name = "FrmQualification"
        Me.Text = "Qualifications"
        TableName = "Qualifications" : KeyColumn = "QualificationID" : RequiredColumn = "QualificationNameA"
        AddText("QualificationNameA", "Name (Arabic)")
        AddText("QualificationNameE", "Name (English)")
    End Sub
End Class
