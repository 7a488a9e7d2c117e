''' <summary>
''' The "Review Balance Account" screen (main menu item FrmReviewBalanceAccount), opened from the main menu.
''' </summary>
Public Class FrmReviewBalanceAccount
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReviewBalanceAccount"
        Me.Text = "Review Balance Account"
    End Sub
End Class
