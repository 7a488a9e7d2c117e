''' <summary>
''' The "Cost Center" screen (main menu item FrmCostCenter), opened from the main menu.
''' </summary>
Public Class FrmCostCenter
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCostCenter"
        Me.Text = "Cost Center"
    End Sub
End Class
