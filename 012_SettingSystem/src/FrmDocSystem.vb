''' <summary>
''' The "Doc System" screen (main menu item FrmDocSystem), opened from the main menu.
''' </summary>
Public Class FrmDocSystem
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmDocSystem"
        Me.Text = "Doc System"
    End Sub
End Class
