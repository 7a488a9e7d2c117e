''' <summary>
''' The "Customers Balance" screen (main menu item FrmCustomersBalance), opened from the main menu.
''' </summary>
Public Class FrmCustomersBalance
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCustomersBalance"
        Me.Text = "Customers Balance"
    End Sub
End Class
