''' <summary>
''' The "Funds" screen (main menu item FrmFunds), opened from the main menu.
''' </summary>
Public Class FrmFunds
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmFunds"
        Me.Text = "Funds"
    End Sub
End Class
