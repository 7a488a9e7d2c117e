''' <summary>
''' The "Over Time Emp" screen (main menu item FrmOverTimeEmp), opened from the main menu.
''' </summary>
Public Class FrmOverTimeEmp
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmOverTimeEmp"
        Me.Text = "Over Time Emp"
    End Sub
End Class
