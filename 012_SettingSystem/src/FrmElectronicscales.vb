''' <summary>
''' The "Electronicscales" screen (main menu item FrmElectronicscales), opened from the main menu.
''' </summary>
Public Class FrmElectronicscales
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmElectronicscales"
        Me.Text = "Electronicscales"
    End Sub
End Class
