''' <summary>
''' The "Ex Sales Total" screen (main menu item FrmExSalesTotal), opened from the main menu.
''' </summary>
Public Class FrmExSalesTotal
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmExSalesTotal"
        Me.Text = "Ex Sales Total"
    End Sub
End Class
