''' <summary>
''' The "Stagnant Items" screen (main menu item FrmStagnantItems), opened from the main menu.
''' </summary>
Public Class FrmStagnantItems
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmStagnantItems"
        Me.Text = "Stagnant Items"
    End Sub
End Class
