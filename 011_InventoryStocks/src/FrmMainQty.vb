''' <summary>
''' The "Main Qty" screen (main menu item FrmMainQty), opened from the main menu.
''' </summary>
Public Class FrmMainQty
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmMainQty"
        Me.Text = "Main Qty"
    End Sub
End Class
