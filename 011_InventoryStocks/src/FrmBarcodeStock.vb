''' <summary>
''' The "Barcode Stock" screen (main menu item FrmBarcodeStock), opened from the main menu.
''' </summary>
Public Class FrmBarcodeStock
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmBarcodeStock"
        Me.Text = "Barcode Stock"
    End Sub
End Class
