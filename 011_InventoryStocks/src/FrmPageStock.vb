''' <summary>
''' The "Page Stock" screen (main menu item FrmPageStock), opened from the main menu.
''' </summary>
Public Class FrmPageStock
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmPageStock"
        Me.Text = "Page Stock"
    End Sub
End Class
