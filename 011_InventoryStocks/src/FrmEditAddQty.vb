''' <summary>
''' The "Edit Add Qty" screen (main menu item FrmEditAddQty), opened from the main menu.
''' </summary>
Public Class FrmEditAddQty
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmEditAddQty"
        Me.Text = "Edit Add Qty"
    End Sub
End Class
