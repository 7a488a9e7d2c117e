''' <summary>
''' The "Index Detalis" screen (main menu item FrmIndexDetalis), opened from the main menu.
''' </summary>
Public Class FrmIndexDetalis
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmIndexDetalis"
        Me.Text = "Index Detalis"
    End Sub
End Class
