''' <summary>
''' The "Review Move Account" screen (main menu item FrmReviewMoveAccount), opened from the main menu.
''' </summary>
Public Class FrmReviewMoveAccount
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReviewMoveAccount"
        Me.Text = "Review Move Account"
    End Sub
End Class
