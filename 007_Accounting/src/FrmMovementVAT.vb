''' <summary>
''' The "Movement VAT" screen (main menu item FrmMovementVAT), opened from the main menu.
''' </summary>
Public Class FrmMovementVAT
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmMovementVAT"
        Me.Text = "Movement VAT"
    End Sub
End Class
