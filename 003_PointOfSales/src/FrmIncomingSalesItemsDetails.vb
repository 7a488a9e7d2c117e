''' <summary>
''' The "Incoming Sales Items Details" screen (main menu item FrmIncomingSalesItemsDetails), opened from the main menu.
''' </summary>
Public Class FrmIncomingSalesItemsDetails
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmIncomingSalesItemsDetails"
        Me.Text = "Incoming Sales Items Details"
    End Sub
End Class
