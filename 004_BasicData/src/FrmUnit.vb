''' <summary>
''' The "Unit" screen (main menu item FrmUnit), opened from the main menu.
''' </summary>
Public Class FrmUnit
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmUnit"
        Me.Text = "Unit"
    End Sub
End Class
