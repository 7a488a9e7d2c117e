''' <summary>
''' The screen the program opens by this name; callers only open it.
''' </summary>
Public Class FrmCalc
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmCalc"
        Text = "FrmCalc"
    End Sub
End Class
