' Looks up account IDs for a comma-separated list of account values and appends them, ordered by
' account value, to the public list, which nothing here clears, so results accumulate across
' calls.
Imports System.Data.SqlClient
Public Class ClsMainAccounts
    Public objSettAcc As New List(Of String)
    Public Sub GetAllMainAccounts(ByVal Value As String)
        Try


            Using cn As New SqlConnection
            cn.ConnectionString = SqlConstring
            Dim cmd As New SqlCommand
            cmd.Connection = cn

            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim items() As String = Value.Split(","c)
            Dim names As New List(Of String)
            For i As Integer = 0 To items.Length - 1
                Dim item As String = items(i).Trim()
                If item.Length >= 2 AndAlso item.StartsWith("'") AndAlso item.EndsWith("'") Then
                    ' A quoted item is unwrapped and its doubled quotes collapsed, so 'O''Neil'
                    ' becomes O'Neil; unquoted items stay trimmed.
                    item = item.Substring(1, item.Length - 2).Replace("''", "'")
                End If
                ' If every item is empty, "IN ()" fails and the error goes to the caller with the
                ' list unchanged.
                If item.Length > 0 Then
                    ' Names follow item position, so "a,,b" yields @p0 and @p2.
                    names.Add("@p" & i.ToString)
                    cmd.Parameters.AddWithValue("@p" & i.ToString, item)
                End If
            Next
            cmd.CommandText = "SELECT AccountValue,AccountID FROM MainAccCompany Where AccountValue in (" & String.Join(",", names) & ") Order By AccountValue"

            Dim rd As SqlDataReader

            rd = cmd.ExecuteReader
            While rd.Read
                If IsDBNull(rd("AccountID")) Then
                    ' A null AccountID is stored as "0", keeping one entry per matched row.
                    objSettAcc.Add("0")
                Else
                    objSettAcc.Add(rd("AccountID").ToString)
                End If
            End While
            cmd.Dispose()
            rd.Close()
            cn.Close()
            End Using

        Catch ex As Exception
            ' Rows read before a failure stay in the list.
            Throw
        End Try

    End Sub


End Class
