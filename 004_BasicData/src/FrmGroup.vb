''' <summary>
''' The "Group" screen (main menu item FrmGroup), opened from the main menu.
''' </summary>
Public Class FrmGroup
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmGroup"
        Me.Text = "Group"
    End Sub
End Class
