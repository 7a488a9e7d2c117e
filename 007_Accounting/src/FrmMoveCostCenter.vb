''' <summary>
''' The "Move Cost Center" screen (main menu item FrmMoveCostCenter), opened from the main menu.
''' </summary>
Public Class FrmMoveCostCenter
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmMoveCostCenter"
        Me.Text = "Move Cost Center"
    End Sub
End Class
