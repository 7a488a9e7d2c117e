Imports System.Data.SqlClient
''' <summary>A branch's name and e-mail from BranchsAndWarehouse.</summary>
Public Class ClsBranchData
    ''' <summary>
    ''' These stay as they were unless a matching row is read.
    ''' </summary>
    Public BWBrWaName As String = ""
    Public BWEmail As String = ""

    Public Sub GetBranchData(ByVal BranchNo As Object)
        ' Any failure, such as a closed server or a Nothing BranchNo, is swallowed and leaves both
        ' fields unchanged.
        Try
            Using con As New SqlConnection(SqlConstring)
                con.Open()
                ' Only rows of BWType 0 qualify, and only the first one returned is read.
                Using cmd As New SqlCommand("Select BWBrWaName,BWEmail From BranchsAndWarehouse Where BWCode=@BWCode And BWType=0", con)
                    cmd.Parameters.AddWithValue("@BWCode", BranchNo.ToString)
                    Using rd As SqlDataReader = cmd.ExecuteReader
                        If rd.Read Then
                            BWBrWaName = rd("BWBrWaName").ToString
                            BWEmail = rd("BWEmail").ToString
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Class
