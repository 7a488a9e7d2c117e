''' <summary>
''' The "Items Provider" screen (main menu item FrmItemsProvider), opened from the main menu.
''' </summary>
Public Class FrmItemsProvider
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmItemsProvider"
        Me.Text = "Items Provider"
    End Sub
End Class
