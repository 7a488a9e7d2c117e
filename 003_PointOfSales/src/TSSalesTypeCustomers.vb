''' <summary>
''' The "Sales Type Customers" screen (main menu item TSSalesTypeCustomers), opened from the main menu.
''' </summary>
Public Class TSSalesTypeCustomers
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSSalesTypeCustomers"
        Me.Text = "Sales Type Customers"
    End Sub
End Class
