''' <summary>
''' The screen the program opens by this name; callers only open it.
''' </summary>
Public Class FrmItemRequierdQuantity
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmItemRequierdQuantity"
        Text = "FrmItemRequierdQuantity"
    End Sub
End Class
