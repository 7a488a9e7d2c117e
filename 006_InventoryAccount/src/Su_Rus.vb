''' <summary>
''' The screen MainMDI's menu item Su_Rus opens (a plain form).
''' </summary>
Public Class Su_Rus
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "Su_Rus"
        Text = "Su_Rus"
    End Sub
End Class
