''' <summary>
''' The "Carrier Good" screen (main menu item FrmCarrierGood), opened from the main menu.
''' </summary>
Public Class FrmCarrierGood
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCarrierGood"
        Me.Text = "Carrier Good"
    End Sub
End Class
