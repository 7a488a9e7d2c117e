''' <summary>
''' The "Sites No" screen (main menu item FrmSitesNo), opened from the main menu.
''' </summary>
Public Class FrmSitesNo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmSitesNo"
        Me.Text = "Sites No"
    End Sub
End Class
