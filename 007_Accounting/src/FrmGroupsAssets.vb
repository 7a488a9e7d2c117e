''' <summary>
''' The "Groups Assets" screen (main menu item FrmGroupsAssets), opened from the main menu.
''' </summary>
Public Class FrmGroupsAssets
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmGroupsAssets"
        Me.Text = "Groups Assets"
    End Sub
End Class
