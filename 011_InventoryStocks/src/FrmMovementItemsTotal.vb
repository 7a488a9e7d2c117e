''' <summary>
''' The "Movement Items Total" screen (main menu item FrmMovementItemsTotal), opened from the main menu.
''' </summary>
Public Class FrmMovementItemsTotal
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmMovementItemsTotal"
        Me.Text = "Movement Items Total"
    End Sub
End Class
