''' <summary>
''' The "Dis Customer" screen (main menu item FrmDisCustomer), opened from the main menu.
''' </summary>
Public Class FrmDisCustomer
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmDisCustomer"
        Me.Text = "Dis Customer"
    End Sub
End Class
