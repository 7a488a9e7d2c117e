''' <summary>
''' The "Provider Balance" screen (main menu item FrmProviderBalance), opened from the main menu.
''' </summary>
Public Class FrmProviderBalance
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmProviderBalance"
        Me.Text = "Provider Balance"
    End Sub
End Class
