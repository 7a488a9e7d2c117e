''' <summary>
''' The "Close Collecting Items" screen (main menu item FrmCloseCollectingItems), opened from the main menu.
''' </summary>
Public Class FrmCloseCollectingItems
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCloseCollectingItems"
        Me.Text = "Close Collecting Items"
    End Sub
End Class
