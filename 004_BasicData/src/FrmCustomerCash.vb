''' <summary>
''' The "Customer Cash" screen (main menu item FrmCustomerCash), opened from the main menu.
''' </summary>
Public Class FrmCustomerCash
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCustomerCash"
        Me.Text = "Customer Cash"
    End Sub
End Class
