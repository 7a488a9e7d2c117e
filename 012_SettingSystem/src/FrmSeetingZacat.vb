''' <summary>
''' The "Seeting Zacat" screen (main menu item FrmSeetingZacat), opened from the main menu.
''' </summary>
Public Class FrmSeetingZacat
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmSeetingZacat"
        Me.Text = "Seeting Zacat"
    End Sub
End Class
