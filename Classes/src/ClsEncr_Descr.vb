Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Turns the values the program keeps for itself (user passwords in UsersData, the trial counter
''' and licence values in the registry) into text that can't be read (AES, Base64), and back.
''' An empty text stays empty.
''' </summary>
Public Class ClsEncr_Descr
    Private Shared Function NewAes() As Aes
        Dim a As Aes = Aes.Create()
        Using sha As SHA256 = SHA256.Create()
            a.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(ApplicationName & "|Encr_Descr"))
        End Using
        Using md5 As MD5 = MD5.Create()
            a.IV = md5.ComputeHash(Encoding.UTF8.GetBytes(ApplicationName))
        End Using
        Return a
    End Function

    Public Shared Function Encrypt(ByVal Text As Object) As String
        Dim s As String = If(Text Is Nothing OrElse IsDBNull(Text), "", Text.ToString)
        If s = "" Then Return ""
        Using a As Aes = NewAes(), enc As ICryptoTransform = a.CreateEncryptor()
            Dim b() As Byte = Encoding.UTF8.GetBytes(s)
            Return Convert.ToBase64String(enc.TransformFinalBlock(b, 0, b.Length))
        End Using
    End Function

    ''' <summary>The text Encrypt was given; "" for an empty or unreadable value.</summary>
    Public Shared Function Decrypt(ByVal Text As Object) As String
        Dim s As String = If(Text Is Nothing OrElse IsDBNull(Text), "", Text.ToString)
        If s = "" Then Return ""
        Try
            Using a As Aes = NewAes(), dec As ICryptoTransform = a.CreateDecryptor()
                Dim b() As Byte = Convert.FromBase64String(s)
                Return Encoding.UTF8.GetString(dec.TransformFinalBlock(b, 0, b.Length))
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
