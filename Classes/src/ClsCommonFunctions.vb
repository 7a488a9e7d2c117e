''' <summary>Small helpers the department screens share.</summary>
Public Class ClsCommonFunctions
End Class
