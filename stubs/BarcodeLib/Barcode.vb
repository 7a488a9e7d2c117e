' Stand-in for the barcode library BarcodeLib, class Barcode, which BasicData (FrmItems.FieldsAndConstructor.vb)
' holds as a field. It draws a Code 128 barcode of the data given through ZXing.Net.
Imports ZXing

Public Class Barcode
    Public Property Width As Integer = 300
    Public Property Height As Integer = 150
    Public Property IncludeLabel As Boolean

    ''' <summary>Draws the data as a Code 128 barcode of the set size.</summary>
    Public Function Encode(ByVal data As String) As System.Drawing.Image
        Dim writer As New BarcodeWriter With {
            .Format = BarcodeFormat.CODE_128,
            .Options = New Common.EncodingOptions With {.Width = Width, .Height = Height, .PureBarcode = Not IncludeLabel}}
        Return writer.Write(data)
    End Function
End Class
