''' <summary>
''' The "Exit Employees" screen (main menu item FrmExitEmployees), opened from the main menu.
''' </summary>
Public Class FrmExitEmployees
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmExitEmployees"
        Me.Text = "Exit Employees"
    End Sub
End Class
