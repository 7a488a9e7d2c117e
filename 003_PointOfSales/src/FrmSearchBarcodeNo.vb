''' <summary>
''' The "Search Barcode No" screen (main menu item FrmSearchBarcodeNo), opened from the main menu.
''' </summary>
Public Class FrmSearchBarcodeNo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmSearchBarcodeNo"
        Me.Text = "Search Barcode No"
    End Sub
End Class
