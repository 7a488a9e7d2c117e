''' <summary>
''' Trial balance of the account movements, opened from the main menu.
''' </summary>
Public Class FrmMovementsBalance
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmMovementsBalance"
    End Sub
End Class
