' Lists the main-data groups in a grid with each one's display order and active flag for the
' current branch, and saves them back to GroupOrder. Loading runs one query whose subselects read
' the stored order and flag per group, and the grid binds to the filled dataset. Saving deletes
' all of the branch's GroupOrder rows, then inserts one row per grid row, all inside one
' transaction.
Imports Classes
Public Class FrmGroupOrder

    Dim Clsmain As New ClsClasses

    Dim Tb As New DataSet
    Dim Ad As SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder

    ''' <summary>
    ''' Enter becomes a Tab keystroke, so it moves to the next field, and Escape closes the form.
    ''' Returning Nothing gives False, so every key also gets its normal handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then SendKeys.Send("{TAB}")
        If keyData = Keys.Escape Then Me.Close()
        Return Nothing
    End Function

    Private Sub FrmGroupOrder_Load(ByVal sender As System.Object,
                      ByVal e As System.EventArgs) Handles MyBase.Load
        FillGrid()
    End Sub

    Private Sub FillGrid()
        Dim fldName As String = ""
        ' The ar-Sa interface reads the Arabic name column, and en-Us reads the English one.
        If currentLanguage = "ar-Sa" Then
            fldName = "MName"
        ElseIf currentLanguage = "en-Us" Then
            fldName = "MNameEng"
        End If
        ' Groups are MainData rows with MFrmValue 2 and MNotes not '1', except those whose code
        ' appears as another such row's PerNo. A group with no GroupOrder row for this branch
        ' shows order 0 and Active 'True'.
        Ad = New SqlClient.SqlDataAdapter("Select MDCode," & fldName & " as MName,isnull((Select GroupIndex from GroupOrder where GroupOrder.MDCodeGroup=MainData.MDCode  and GroupOrder.BranchID=@BranchID),0) as OrderG ,isnull((Select Active from GroupOrder where GroupOrder.MDCodeGroup=MainData.MDCode  and GroupOrder.BranchID=@BranchID),'True') as Active from MainData where MFrmValue =2 and MNotes<>'1' and MDCode Not In (Select PerNo from MainData where MFrmValue=2)", SqlConstring)
        Ad.SelectCommand.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID
        cmd = New SqlClient.SqlCommandBuilder(Ad)
        ' Clearing first stops a reload from appending to the old rows.
        Tb.Clear()
        Ad.Fill(Tb, "Tab")
        DGVINVOICE.DataSource = Tb.Tables("Tab")
    End Sub

    Public Sub SaveRecord()
        Dim RowsAffected As Integer
        Using cn As New SqlClient.SqlConnection()
        cn.ConnectionString = SqlConstring
        If cn.State = ConnectionState.Closed Then cn.Open()

        Dim cmd As New SqlClient.SqlCommand()

        cmd.Connection = cn
        ' The delete and every insert share this transaction, so a failure keeps the branch's
        ' previous order.
        Dim myTrans As SqlClient.SqlTransaction = cn.BeginTransaction
        cmd.Transaction = myTrans
        cmd.CommandType = CommandType.Text
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "Delete from GroupOrder where BranchID=@BranchID"
            cmd.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID
            RowsAffected = cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()

            cmd.CommandText = "INSERT INTO GroupOrder ([BranchID],[MDCodeGroup],[GroupIndex],[Active]) VALUES (@BranchID,@MDCodeGroup,@GroupIndex,@Active)"
            ' Parameters are added once and refilled per row by position.
            cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MDCodeGroup", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@GroupIndex", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Active", SqlDbType.Bit).Direction = ParameterDirection.Input
            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                If Not Row.IsNewRow Then
                    cmd.Parameters(0).Value = BranchID
                    cmd.Parameters(1).Value = Row.Cells("MDCode").Value.ToString
                    ' Val turns a blank order cell into 0.
                    cmd.Parameters(2).Value = Val(Row.Cells("OrderG").Value)
                    cmd.Parameters(3).Value = Row.Cells("Active").Value.ToString
                    RowsAffected = cmd.ExecuteNonQuery()
                End If
            Next
            myTrans.Commit()
            ' RowsAffected holds the last statement's count, which is the delete's if the grid has
            ' no rows.
            If RowsAffected > 0 Then Me.Close()
        Catch ex As Exception
            ' Any error undoes the delete as well, and its message is shown.
            myTrans.Rollback()
            MsgBox(ex.Message)
        End Try

        cmd.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Numbers the Sr column 1, 2, 3 in grid order, skipping the new-row placeholder.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    row.Cells("Sr").Value = i
                    i = i + 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Call SaveRecord()
    End Sub
End Class
