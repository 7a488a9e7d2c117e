''' <summary>
''' The "Accounting Setting" screen (main menu item FrmAccountingSetting), opened from the main menu.
''' </summary>
Public Class FrmAccountingSetting
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmAccountingSetting"
        Me.Text = "Accounting Setting"
    End Sub
End Class
