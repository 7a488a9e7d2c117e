''' <summary>
''' The "Current System" screen (main menu item FrmCurrentSystem), opened from the main menu.
''' </summary>
Public Class FrmCurrentSystem
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCurrentSystem"
        Me.Text = "Current System"
    End Sub
End Class
