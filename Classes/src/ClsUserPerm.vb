Imports System.Data.SqlClient
''' <summary>
''' The signed-in user's permission strings in a branch, from UserDataPermission.
''' </summary>
Public Class ClsUserPerm
    ''' <summary>
    ''' Within this class only GetDataUser writes these two strings, and it writes them only when a
    ''' row is found, so a call that finds no row or fails keeps whatever an earlier call left.
    ''' </summary>
    Public UserPermission As String = ""
    Public UserPermissionAcc As String = ""

    ''' <summary>
    ''' Fills the two public fields in place, so callers read them after this returns; a Nothing
    ''' argument fails on ToString inside the Try and leaves both fields as they were.
    ''' </summary>
    Public Sub GetDataUser(ByVal UserID As Object, ByVal BranchNo As Object)
        Try
            Using con As New SqlConnection(SqlConstring)
                con.Open()
                Using cmd As New SqlCommand("Select PermssisonString,PermssisonStringAcc From UserDataPermission Where UserID=@UserID And BranchID=@BranchID", con)
                    cmd.Parameters.AddWithValue("@UserID", UserID.ToString)
                    cmd.Parameters.AddWithValue("@BranchID", BranchNo.ToString)
                    Using rd As SqlDataReader = cmd.ExecuteReader
                        ' Only the first matching row is read; any further rows for the same user
                        ' and branch are ignored.
                        If rd.Read Then
                            UserPermission = rd("PermssisonString").ToString
                            UserPermissionAcc = rd("PermssisonStringAcc").ToString
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Class
