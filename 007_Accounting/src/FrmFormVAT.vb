''' <summary>
''' The "Form VAT" screen (main menu item FrmFormVAT), opened from the main menu.
''' </summary>
Public Class FrmFormVAT
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmFormVAT"
        Me.Text = "Form VAT"
    End Sub
End Class
