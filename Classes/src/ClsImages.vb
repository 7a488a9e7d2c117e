''' <summary>Pictures kept in the database (byte arrays) turned into images and back.</summary>
Public Class ClsImages
End Class
