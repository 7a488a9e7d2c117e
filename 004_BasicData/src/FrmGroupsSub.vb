Public Class FrmGroupsSub
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' MainMDI finds the open window by this name (NOtOpen).
        Me.Name = "FrmGroupsSub"
    End Sub
End Class
