''' <summary>
''' The "Sales Type Class" screen (main menu item TSSalesTypeClass), opened from the main menu.
''' </summary>
Public Class TSSalesTypeClass
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSSalesTypeClass"
        Me.Text = "Sales Type Class"
    End Sub
End Class
