''' <summary>
''' The "Contract Details" screen (main menu item FrmContractDetails), opened from the main menu.
''' </summary>
Public Class FrmContractDetails
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmContractDetails"
        Me.Text = "Contract Details"
    End Sub
End Class
