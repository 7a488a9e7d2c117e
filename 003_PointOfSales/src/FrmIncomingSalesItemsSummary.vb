''' <summary>
''' The "Incoming Sales Items Summary" screen (main menu item FrmIncomingSalesItemsSummary), opened from the main menu.
''' </summary>
Public Class FrmIncomingSalesItemsSummary
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmIncomingSalesItemsSummary"
        Me.Text = "Incoming Sales Items Summary"
    End Sub
End Class
