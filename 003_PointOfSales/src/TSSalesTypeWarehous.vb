''' <summary>
''' The "Sales Type Warehous" screen (main menu item TSSalesTypeWarehous), opened from the main menu.
''' </summary>
Public Class TSSalesTypeWarehous
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSSalesTypeWarehous"
        Me.Text = "Sales Type Warehous"
    End Sub
End Class
