' ZeroGaid ends a branch's batch posting connection and resets the shared posting fields to empty
' and "0". The structures hold pending transfer entries, batch posting requests with row indexes,
' and per-row success results.
Imports System.Data.SqlClient

Partial Public Class ClsPostingAcc
    Public Sub ZeroGaid(branchId As String)

        EndBatchPostConnection(branchId)
        GaidPostNo = ""
        GaidPostMNo = ""
        PostGaidOnly = "0"
        TypeLoadSett = "0"
    End Sub

    Private Structure PendingTransferEntry
        Public DisForm As String
        Public TypeForm As Integer
        Public NameButton As Integer
        Public InvoiceNo As String
        Public BranchId As String
    End Structure

    Public Structure PostBatchItem
        Public FrmValue As String
        Public InvoiceCode As String
        Public Net As String
        Public RowIndex As Integer
    End Structure

    Public Structure PostBatchItemResult
        Public RowIndex As Integer
        Public Succeeded As Boolean
    End Structure

End Class
