''' <summary>
''' The item profit analysis over the branches, opened from the main menu.
''' </summary>
Public Class FrmProfitItemsSumBranches
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmProfitItemsSumBranches"
        Text = "FrmProfitItemsSumBranches"
    End Sub
End Class
