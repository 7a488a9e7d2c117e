''' <summary>
''' The screen MainMDI's menu item Sup_Tm opens (a plain form).
''' </summary>
Public Class Sup_Tm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "Sup_Tm"
        Text = "Sup_Tm"
    End Sub
End Class
