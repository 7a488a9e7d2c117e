''' <summary>
''' The "Salesman" screen (main menu item FrmSalesman), opened from the main menu.
''' </summary>
Public Class FrmSalesman
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmSalesman"
        Me.Text = "Salesman"
    End Sub
End Class
