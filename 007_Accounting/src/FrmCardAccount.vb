''' <summary>
''' The "Card Account" screen (main menu item FrmCardAccount), opened from the main menu.
''' </summary>
Public Class FrmCardAccount
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCardAccount"
        Me.Text = "Card Account"
    End Sub
End Class
