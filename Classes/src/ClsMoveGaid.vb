' Finds the movement entry recorded for one document and exposes its MoveID and MoveCode. Both are
' empty when nothing matches or the lookup throws.
Imports System.Data.SqlClient
Public Class ClsMoveGaid
    Public MoveID As String = ""
    Public MoveCode As String = ""

    Public Sub GetMoveGaid(ByVal DocID As String, ByVal BrID As String, ByVal FrmID As String)
        Try
            Using Conn As New SqlConnection
            Conn.ConnectionString = SqlConstring
            Dim Cmd As New SqlCommand
            Cmd.Connection = Conn
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            ' The branch, the form type (GaneralType) and the document number are passed as
            ' parameters. FinancialID is inserted into the text at call time, which limits the
            ' match to rows with its current value. Only the first row is read.
            Cmd.CommandText = "Select MoveID,MoveCode from ViewMovementsEntry Where BranchID=@BrID And FinancialID=" & FinancialID & " And GaneralType=@FrmID And DocNo=@DocID"
            Cmd.Parameters.AddWithValue("@BrID", BrID)
            Cmd.Parameters.AddWithValue("@FrmID", FrmID)
            Cmd.Parameters.AddWithValue("@DocID", DocID)
            Dim dr As SqlDataReader
            dr = Cmd.ExecuteReader()
            If (dr.Read()) = True Then
                MoveID = dr.Item("MoveID").ToString()
                MoveCode = dr.Item("MoveCode").ToString()

            Else
                MoveID = ""
                MoveCode = ""

            End If
            Cmd.Dispose()
            dr.Close()
            Conn.Close()
            End Using
        Catch ex As Exception
            MoveID = ""
            MoveCode = ""
        End Try
    End Sub
End Class
