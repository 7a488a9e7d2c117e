''' <summary>
''' The screen MainMDI's menu item FrnCal opens (a plain form).
''' </summary>
Public Class FrnCal
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrnCal"
        Text = "FrnCal"
    End Sub
End Class
