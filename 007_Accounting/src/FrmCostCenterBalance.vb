''' <summary>
''' The "Cost Center Balance" screen (main menu item FrmCostCenterBalance), opened from the main menu.
''' </summary>
Public Class FrmCostCenterBalance
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCostCenterBalance"
        Me.Text = "Cost Center Balance"
    End Sub
End Class
