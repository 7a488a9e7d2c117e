Imports System.IO
Imports System.Text
''' <summary>
''' The e-invoice QR code: the seller, VAT number, time, total and VAT written as tag-length-value
''' fields (tags 1 to 5) and Base64, and the QR image of that text.
''' </summary>
Public Class ClsTLV
    Private Shared Sub AddTag(ByVal ms As MemoryStream, ByVal Tag As Byte, ByVal Value As Object)
        Dim b() As Byte = Encoding.UTF8.GetBytes(If(Value Is Nothing OrElse IsDBNull(Value), "", Value.ToString))
        ms.WriteByte(Tag)
        ms.WriteByte(CByte(Math.Min(b.Length, 255)))
        ms.Write(b, 0, Math.Min(b.Length, 255))
    End Sub

    Public Shared Function ToBase64QrString(ByVal SellerName As Object, ByVal VatNo As Object, ByVal TimeStamp As Object, ByVal Total As Object, ByVal VatTotal As Object) As String
        Using ms As New MemoryStream
            AddTag(ms, 1, SellerName)
            AddTag(ms, 2, VatNo)
            AddTag(ms, 3, TimeStamp)
            AddTag(ms, 4, Total)
            AddTag(ms, 5, VatTotal)
            Return Convert.ToBase64String(ms.ToArray)
        End Using
    End Function

    ''' <summary>The QR image (300 x 300) of a text, such as the Base64 of ToBase64QrString.</summary>
    Public Shared Function Base64TLV_ToQrImage(ByVal Text As Object) As Bitmap
        Dim s As String = If(Text Is Nothing OrElse IsDBNull(Text), "", Text.ToString)
        If s = "" Then Return New Bitmap(1, 1)
        Dim writer As New ZXing.BarcodeWriter With {
            .Format = ZXing.BarcodeFormat.QR_CODE,
            .Options = New ZXing.QrCode.QrCodeEncodingOptions With {.Width = 300, .Height = 300, .Margin = 1, .CharacterSet = "UTF-8"}
        }
        Return writer.Write(s)
    End Function

    Public Shared Function ImageToBytes(ByVal Img As Image) As Byte()
        If Img Is Nothing Then Return New Byte() {}
        Using ms As New MemoryStream
            Img.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray
        End Using
    End Function

    ''' <summary>The text of the QR code in an image, "" when none is found.</summary>
    Public Shared Function ImageToQrText(ByVal Img As Bitmap) As String
        If Img Is Nothing Then Return ""
        Dim reader As New ZXing.BarcodeReader
        reader.Options.PossibleFormats = New List(Of ZXing.BarcodeFormat) From {ZXing.BarcodeFormat.QR_CODE}
        Dim r = reader.Decode(Img)
        Return If(r Is Nothing, "", r.Text)
    End Function
End Class
