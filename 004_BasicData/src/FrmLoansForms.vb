Public Class FrmLoansForms
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' MainMDI finds the open window by this name (NOtOpen).
        Me.Name = "FrmLoansForms"
    End Sub
End Class
