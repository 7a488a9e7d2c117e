''' <summary>
''' Movements book report, opened from the main menu.
''' </summary>
Public Class FrmMovementBook
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmMovementBook"
    End Sub
End Class
