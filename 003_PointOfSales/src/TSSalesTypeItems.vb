''' <summary>
''' The "Sales Type Items" screen (main menu item TSSalesTypeItems), opened from the main menu.
''' </summary>
Public Class TSSalesTypeItems
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSSalesTypeItems"
        Me.Text = "Sales Type Items"
    End Sub
End Class
