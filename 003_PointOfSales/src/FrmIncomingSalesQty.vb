''' <summary>
''' The "Incoming Sales Qty" screen (main menu item FrmIncomingSalesQty), opened from the main menu.
''' </summary>
Public Class FrmIncomingSalesQty
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmIncomingSalesQty"
        Me.Text = "Incoming Sales Qty"
    End Sub
End Class
