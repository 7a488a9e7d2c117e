''' <summary>
''' The "Printer POS" screen (main menu item FrmPrinterPOS), opened from the main menu.
''' </summary>
Public Class FrmPrinterPOS
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmPrinterPOS"
        Me.Text = "Printer POS"
    End Sub
End Class
