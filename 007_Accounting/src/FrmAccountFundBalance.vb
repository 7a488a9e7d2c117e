''' <summary>
''' Cash fund balances report, opened from the main menu.
''' </summary>
Public Class FrmAccountFundBalance
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmAccountFundBalance"
    End Sub
End Class
