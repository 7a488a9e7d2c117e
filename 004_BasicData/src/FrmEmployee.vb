''' <summary>
''' The "Employee" screen (main menu item FrmEmployee), opened from the main menu.
''' </summary>
Public Class FrmEmployee
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmEmployee"
        Me.Text = "Employee"
    End Sub
End Class
