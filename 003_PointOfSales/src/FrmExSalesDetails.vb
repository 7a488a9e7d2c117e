''' <summary>
''' The "Ex Sales Details" screen (main menu item FrmExSalesDetails), opened from the main menu.
''' </summary>
Public Class FrmExSalesDetails
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmExSalesDetails"
        Me.Text = "Ex Sales Details"
    End Sub
End Class
