''' <summary>
''' A user's permissions are a string of '0' and '1', one character for each numbered permission
''' (UserDataPermission.PermssisonString, UserDataPermissionHR for the HR screens).
''' </summary>
Public Class ClsPermissions
    Public ReadOnly PermissionStringLength As Integer = 2000
    Public ReadOnly PermissionStringLengthHR As Integer = 2000

    ''' <summary>True when the character at position PermissionNo (1-based) is '1'.</summary>
    Public Function HasPermission(ByVal PermissionString As Object, ByVal PermissionNo As Integer) As Boolean
        Dim s As String = If(PermissionString Is Nothing, "", PermissionString.ToString)
        If PermissionNo < 1 OrElse PermissionNo > s.Length Then Return False
        Return s.Chars(PermissionNo - 1) = "1"c
    End Function
End Class
