''' <summary>
''' The "Movement Items Details" screen (main menu item FrmMovementItemsDetails), opened from the main menu.
''' </summary>
Public Class FrmMovementItemsDetails
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmMovementItemsDetails"
        Me.Text = "Movement Items Details"
    End Sub
End Class
