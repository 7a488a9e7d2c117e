''' <summary>
''' The jobs (table Job) that employees hold; the employee card picks from them.
''' </summary>
Public Class FrmJobsNoEmp
    Inherits FrmMasterList

    Public Sub New()
        ' MainMDI finds the open window by this name.
        Me.Name = "FrmJobsNoEmp"
        Me.Text = "Jobs"
        TableName = "Job" : KeyColumn = "JobID" : RequiredColumn = "JobNameA"
        AddText("JobNameA", "Name (Arabic)")
        AddText("JobNameE", "Name (English)")
        AddText("JobDescription", "Description", 220)
    End Sub
End Class
