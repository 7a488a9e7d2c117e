''' <summary>
''' The "Search Doc" screen (main menu item FrmSearchDoc), opened from the main menu.
''' </summary>
Public Class FrmSearchDoc
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmSearchDoc"
        Me.Text = "Search Doc"
    End Sub
End Class
