''' <summary>
''' The "Import Provider" screen (main menu item FrmImportProvider), opened from the main menu.
''' </summary>
Public Class FrmImportProvider
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmImportProvider"
        Me.Text = "Import Provider"
    End Sub
End Class
