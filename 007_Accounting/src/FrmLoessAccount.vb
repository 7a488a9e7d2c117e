''' <summary>
''' The "Loess Account" screen (main menu item FrmLoessAccount), opened from the main menu.
''' </summary>
Public Class FrmLoessAccount
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmLoessAccount"
        Me.Text = "Loess Account"
    End Sub
End Class
