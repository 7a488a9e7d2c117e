''' <summary>
''' The "Item Joins" screen (main menu item FrmItemJoins), opened from the main menu.
''' </summary>
Public Class FrmItemJoins
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmItemJoins"
        Me.Text = "Item Joins"
    End Sub
End Class
