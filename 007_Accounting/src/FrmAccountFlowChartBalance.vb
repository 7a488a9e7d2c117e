''' <summary>
''' Chart of account balances, opened from the main menu.
''' </summary>
Public Class FrmAccountFlowChartBalance
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmAccountFlowChartBalance"
    End Sub
End Class
