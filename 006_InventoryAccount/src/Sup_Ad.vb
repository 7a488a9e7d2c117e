''' <summary>
''' The screen MainMDI's menu item Sup_Ad opens (a plain form).
''' </summary>
Public Class Sup_Ad
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "Sup_Ad"
        Text = "Sup_Ad"
    End Sub
End Class
