''' <summary>
''' The "Customer Items" screen (main menu item FrmCustomerItems), opened from the main menu.
''' </summary>
Public Class FrmCustomerItems
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCustomerItems"
        Me.Text = "Customer Items"
    End Sub
End Class
