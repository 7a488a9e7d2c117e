Public Class FrmLeaveForms
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' MainMDI finds the open window by this name (NOtOpen).
        Me.Name = "FrmLeaveForms"
    End Sub
End Class
