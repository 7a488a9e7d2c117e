''' <summary>
''' The "Depratments Pos" screen (main menu item FrmDepratmentsPos), opened from the main menu.
''' </summary>
Public Class FrmDepratmentsPos
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmDepratmentsPos"
        Me.Text = "Depratments Pos"
    End Sub
End Class
