''' <summary>
''' The "Profit Item Total" screen (main menu item FrmProfitItemTotal), opened from the main menu.
''' </summary>
Public Class FrmProfitItemTotal
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmProfitItemTotal"
        Me.Text = "Profit Item Total"
    End Sub
End Class
