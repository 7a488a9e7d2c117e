''' <summary>
''' One cashier closing, opened from the closings report with its number in CodeNo.
''' </summary>
Public Class FrmInventoryCashClose
    Inherits Form

    Public Sub New()
        Name = "FrmInventoryCashClose"
    End Sub
    Public CodeNo As String = ""
End Class
