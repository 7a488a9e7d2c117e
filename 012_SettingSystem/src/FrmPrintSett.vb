''' <summary>
''' The "Print Sett" screen (main menu item FrmPrintSett), opened from the main menu.
''' </summary>
Public Class FrmPrintSett
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmPrintSett"
        Me.Text = "Print Sett"
    End Sub
End Class
