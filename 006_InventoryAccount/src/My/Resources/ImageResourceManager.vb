Namespace My.Resources
    ''' <summary>
    ''' The resource manager of Resources.Designer.vb. Resources.resx keeps its images as PNG text (base64), the
    ''' form this build can embed; GetObject hands each back as the Bitmap its property casts to.
    ''' </summary>
    Friend Class ImageResourceManager
        Inherits Global.System.Resources.ResourceManager

        Public Sub New(ByVal baseName As String, ByVal assembly As Global.System.Reflection.Assembly)
            MyBase.New(baseName, assembly)
        End Sub

        Public Overrides Function GetObject(ByVal name As String, ByVal culture As Global.System.Globalization.CultureInfo) As Object
            Dim obj As Object = MyBase.GetObject(name, culture)
            If TypeOf obj Is String Then
                Return New System.Drawing.Bitmap(New System.IO.MemoryStream(Convert.FromBase64String(CStr(obj))))
            End If
            Return obj
        End Function
    End Class
End Namespace
