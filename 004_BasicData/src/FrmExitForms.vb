Public Class FrmExitForms
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' MainMDI finds the open window by this name (NOtOpen).
        Me.Name = "FrmExitForms"
    End Sub
End Class
