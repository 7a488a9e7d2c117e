''' <summary>
''' The "Copy Item" screen (main menu item FrmCopyItem), opened from the main menu.
''' </summary>
Public Class FrmCopyItem
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCopyItem"
        Me.Text = "Copy Item"
    End Sub
End Class
