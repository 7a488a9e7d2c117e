''' <summary>
''' The "Edit Sub Qty" screen (main menu item FrmEditSubQty), opened from the main menu.
''' </summary>
Public Class FrmEditSubQty
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmEditSubQty"
        Me.Text = "Edit Sub Qty"
    End Sub
End Class
