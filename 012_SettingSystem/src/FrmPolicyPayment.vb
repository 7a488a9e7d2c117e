''' <summary>
''' The "Policy Payment" screen (main menu item FrmPolicyPayment), opened from the main menu.
''' </summary>
Public Class FrmPolicyPayment
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmPolicyPayment"
        Me.Text = "Policy Payment"
    End Sub
End Class
