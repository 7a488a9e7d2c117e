''' <summary>
''' The "Warehouse" screen (main menu item FrmWarehouse), opened from the main menu.
''' </summary>
Public Class FrmWarehouse
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmWarehouse"
        Me.Text = "Warehouse"
    End Sub
End Class
