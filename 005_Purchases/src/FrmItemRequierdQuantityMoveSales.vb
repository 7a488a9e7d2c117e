''' <summary>
''' The screen the program opens by this name; callers only open it.
''' </summary>
Public Class FrmItemRequierdQuantityMoveSales
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmItemRequierdQuantityMoveSales"
        Text = "FrmItemRequierdQuantityMoveSales"
    End Sub
End Class
