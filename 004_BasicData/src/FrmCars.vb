''' <summary>
''' The "Cars" screen (main menu item FrmCars), opened from the main menu.
''' </summary>
Public Class FrmCars
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCars"
        Me.Text = "Cars"
    End Sub
End Class
