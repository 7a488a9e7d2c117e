''' <summary>
''' The "Expired Items" screen (main menu item FrmExpiredItems), opened from the main menu.
''' </summary>
Public Class FrmExpiredItems
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmExpiredItems"
        Me.Text = "Expired Items"
    End Sub
End Class
