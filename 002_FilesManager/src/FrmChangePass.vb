''' <summary>
''' The "Change Pass" screen (main menu item FrmChangePass), opened from the main menu.
''' </summary>
Public Class FrmChangePass
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmChangePass"
        Me.Text = "Change Pass"
    End Sub
End Class
