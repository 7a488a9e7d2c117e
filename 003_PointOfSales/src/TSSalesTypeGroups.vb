''' <summary>
''' The "Sales Type Groups" screen (main menu item TSSalesTypeGroups), opened from the main menu.
''' </summary>
Public Class TSSalesTypeGroups
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSSalesTypeGroups"
        Me.Text = "Sales Type Groups"
    End Sub
End Class
