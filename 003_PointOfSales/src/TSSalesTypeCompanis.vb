''' <summary>
''' The "Sales Type Companis" screen (main menu item TSSalesTypeCompanis), opened from the main menu.
''' </summary>
Public Class TSSalesTypeCompanis
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSSalesTypeCompanis"
        Me.Text = "Sales Type Companis"
    End Sub
End Class
