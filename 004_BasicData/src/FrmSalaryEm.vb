''' <summary>
''' The "Salary Em" screen (main menu item FrmSalaryEm), opened from the main menu.
''' </summary>
Public Class FrmSalaryEm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmSalaryEm"
        Me.Text = "Salary Em"
    End Sub
End Class
