''' <summary>
''' The "Network Bank" screen (main menu item FrmNetworkBank), opened from the main menu.
''' </summary>
Public Class FrmNetworkBank
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmNetworkBank"
        Me.Text = "Network Bank"
    End Sub
End Class
