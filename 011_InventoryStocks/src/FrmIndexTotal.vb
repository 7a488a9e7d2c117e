''' <summary>
''' The "Index Total" screen (main menu item FrmIndexTotal), opened from the main menu.
''' </summary>
Public Class FrmIndexTotal
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmIndexTotal"
        Me.Text = "Index Total"
    End Sub
End Class
