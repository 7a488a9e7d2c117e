' Lets the logged-in user send a task message to other users and read the task messages addressed
' to himself, all stored in the TasksMessages table. On load one grid is filled with every user
' plus an unchecked selection column U, and a second grid with the current user's own messages.
' Sending checks that there is a title, a body and at least one ticked user. It then inserts one
' row per ticked user through one reused command and logs each insert with SaveAllTransfer. In the
' messages grid the UD column deletes a message after confirmation and reloads, and the ShowM
' column marks the message read and shows its task and response text.
Imports System.Data.SqlClient
Public Class FrmTask
    Dim ClsMain As New Classes.ClsClasses
    ''' <summary>
    ''' Tb, Ad and cmd back the users grid, and Tb1, Ad1 and cmd1 back the messages grid. The tables
    ''' are created once and cleared before each fill, so each grid keeps the same data source
    ''' across reloads.
    ''' </summary>
    Dim Tb As New DataTable
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Dim Tb1 As New DataTable
    Dim Ad1 As SqlDataAdapter
    Dim cmd1 As SqlCommandBuilder
    ''' <summary>
    ''' FrmTask_Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FrmTask_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '=================================================
        If currentLanguage = "ar-Sa" Then
        ElseIf currentLanguage = "en-Us" Then
            ' Only the English culture mirrors the layout. The Arabic branch keeps the positions
            ' set in the designer.
            flipflop()
        End If
        My.Application.ChangeUICulture(currentLanguage)
        '=================================================
        LoadDispayUser()
        ' The messages are loaded here and loaded again whenever TabPage2 is selected.
        LoadDispayMessage()
    End Sub
    '''<summary>
    ''' ---------- ( Close ) ----------
    '''</summary>
    ''' <param name="msg"></param>
    ''' <param name="keyData"></param>
    ''' <remarks>Close</remarks>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Escape closes the form whichever control has focus. Returning True stops the key from
        ' being handled again.
        If keyData = Keys.Escape Then
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' flipflop
    ''' </summary>
    Public Sub flipflop()
        ' Mirrors only controls that sit directly on a TabPage that is itself a child of one of
        ' the form's direct children. Controls nested deeper keep their positions.
        For Each ctrl As Control In Me.Controls
            For Each ctrl2 As Control In ctrl.Controls
                If TypeOf ctrl2 Is TabPage Then
                    For Each ctrl3 As Control In ctrl2.Controls
                        With ctrl3
                            ' The new Left is the old gap from the right edge, and Top is
                            ' unchanged. For example, a page 600 wide holding a control with Left
                            ' 20 and Width 100 moves it to Left 600 - 120 = 480.
                            .Location = New Point(Val(ctrl2.Width - (ctrl3.Left + ctrl3.Width)), ctrl3.Top)
                        End With
                    Next
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' LoadDispayMessage
    ''' </summary>
    ''' <remarks>LoadDispayMessage</remarks>
    Private Sub LoadDispayMessage()
        '_______________
        Try
            ' The UserID parameter limits the list to messages addressed to the logged-in user.
            Ad1 = New SqlDataAdapter("SELECT ID,Title,Task,ResponseTask,TimeInsert FROM TasksMessages where UserID=@UserID", SqlConstring)
            Ad1.SelectCommand.Parameters.AddWithValue("@UserID", UserLoginID)
            cmd1 = New SqlCommandBuilder(Ad1)
            ' The table is cleared first because Fill appends rows, so a reload would otherwise
            ' show every message twice.
            Tb1.Clear()
            Ad1.Fill(Tb1)
            DataGridView3.DataSource = Tb1
            ' The detail box is hidden so text from a previously shown message does not stay on
            ' screen after a reload.
            TxtMessageShow.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, ClsMain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' LoadDispayUser
    ''' </summary>
    Private Sub LoadDispayUser()
        '_______________
        Try
            ' U is a constant column that exists only in the result, not in UsersData. It starts
            ' every user as unselected for sending.
            Ad = New SqlDataAdapter("SELECT UserID,UserName,'False' as U FROM UsersData ", SqlConstring)
            cmd = New SqlCommandBuilder(Ad)
            Tb.Clear()
            Ad.Fill(Tb)
            DataGridView2.DataSource = Tb
        Catch ex As Exception
            MessageBox.Show(ex.Message, ClsMain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' ValidateSendMessage
    ''' </summary>
    ''' <remarks>ValidateSendMessage</remarks>
    Private Function ValidateSendMessage() As Boolean
        '------------------------------------------
        If Trim(TxtTitle.Text) = "" Then
            ' The label's own text serves as the warning, and focus moves to the empty field. A
            ' title made only of spaces counts as empty because it is trimmed.
            MessageBox.Show(Label2.Text.Trim, ClsMain.GetMsg("HeaderRepN"))
            TxtTitle.Focus()
            Return False
        End If
        If Trim(TxtMessages.Text) = "" Then
            MessageBox.Show(Label3.Text.Trim, ClsMain.GetMsg("HeaderRepN"))
            TxtMessages.Focus()
            Return False
        End If
        ' The loop stops at the first ticked user. The placeholder new row is skipped because its
        ' cells hold no value.
        Dim r As Boolean = False
        For Each row As DataGridViewRow In DataGridView2.Rows
            If (Not row.IsNewRow) Then
                If (row.Cells("U").Value = True) Then
                    r = True
                    Exit For
                End If
            End If
        Next
        If r = False Then
            MessageBox.Show(ClsMain.GetMsg("SelectUserN"), ClsMain.GetMsg("HeaderRepN"))
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' SelectALLTrueU
    ''' </summary>
    Private Sub SelectALLTrueU()
        ' Ticks every row's U cell. InsertUserMessage sends only to rows whose U is True.
        For Each row As DataGridViewRow In DataGridView2.Rows
            row.Cells("U").Value = True
        Next
    End Sub
    ''' <summary>
    ''' SelectALLFalseU
    ''' </summary>
    Private Sub SelectALLFalseU()
        For Each row As DataGridViewRow In DataGridView2.Rows
            row.Cells("U").Value = False
        Next
    End Sub
    ''' <summary>
    ''' BtnSelectAllU_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>BtnSelectAllU_Click</remarks>
    Private Sub BtnSelectAllU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectAllU.Click
        SelectALLTrueU()
    End Sub
    ''' <summary>
    ''' BtnUnseletAllU_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>BtnUnseletAllU_Click</remarks>
    Private Sub BtnUnseletAllU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUnseletAllU.Click
        SelectALLFalseU()
    End Sub
    ''' <summary>
    ''' BbtSendMessage_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>BbtSendMessage_Click</remarks>
    Private Sub BbtSendMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BbtSendMessage.Click
        ' Validation happens inside InsertUserMessage, so nothing is written when the form is
        ' incomplete.
        InsertUserMessage()
    End Sub
    ''' <summary>
    ''' DataGridView3_CellClick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DataGridView3_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellClick
        Try
            ' Header clicks have RowIndex -1 and are ignored.
            If e.RowIndex >= 0 Then
                If e.ColumnIndex = DataGridView3.Columns("UD").Index Then
                    ' The grid is reloaded only when a row was really deleted. Exit Sub keeps the
                    ' ShowM check from running against a row that may have gone.
                    If DeleteUserMessage(DataGridView3.Rows(e.RowIndex).Cells("ID").Value.ToString) = True Then
                        LoadDispayMessage()
                    End If
                    Exit Sub
                End If
                If e.ColumnIndex = DataGridView3.Columns("ShowM").Index Then
                    TxtMessageShow.Visible = True
                    ' The message is marked read before its text is shown. Any error here or below
                    ' is swallowed by the empty Catch.
                    UPDATERECORD(DataGridView3.Rows(e.RowIndex).Cells("ID").Value.ToString)
                    ' Builds a two-part view, the task text under a TaskUser heading and the
                    ' response under a NotesUser heading. Both are read from the grid row, not
                    ' from the database.
                    TxtMessageShow.Text = " ---------- ( " & ClsMain.GetMsg("TaskUser") & " ) ----------" & vbNewLine & DataGridView3.Rows(e.RowIndex).Cells("Task").Value.ToString & vbNewLine & "---------- ( " & ClsMain.GetMsg("NotesUser") & " ) ----------" & vbNewLine & DataGridView3.Rows(e.RowIndex).Cells("ResponseTask").Value.ToString
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' UPDATERECORD
    ''' </summary>
    ''' <param name="ID"></param>
    Sub UPDATERECORD(ByVal ID As String)
        '__________________________________
        Try
            Using connection As New SqlConnection(SqlConstring)
                Dim cmd As New SqlCommand
                cmd.Connection = connection
                cmd.CommandType = CommandType.Text
                connection.Open()
                ' Matching on both UserID and ID means only a message belonging to the logged-in
                ' user can be marked read.
                cmd.CommandText = "Update TasksMessages set ReadTask='True' where UserID =@UserID And ID=@ID"
                cmd.Parameters.AddWithValue("@UserID", UserLoginID)
                cmd.Parameters.AddWithValue("@ID", ID)
                cmd.ExecuteNonQuery()
                '================================================================
                ClsMain.SaveAllTransfer("قراءة مهام", 24, 1, ID, 0)
                cmd.Dispose()
            End Using
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' DataGridView3_CellContentClick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick
    End Sub
    ''' <summary>
    ''' InsertUserMessage
    ''' </summary>
    Private Sub InsertUserMessage()
        ' Validation runs before any connection is opened.
        If ValidateSendMessage() = False Then Return
        Try
            Dim RowsAffects As Integer = 0
            Using connection As New SqlConnection(SqlConstring)
                Dim cmd As New SqlCommand
                cmd.Connection = connection
                cmd.CommandType = CommandType.Text
                connection.Open()
                cmd.CommandText = "Insert Into TasksMessages (UserID,Title,Task,TimeInsert,ReadTask,ResponseTask) values (@UserID,@Title,@Task,@TimeInsert,@ReadTask,@ResponseTask)"
                ' Parameters are declared once with fixed types and only their values change per
                ' recipient, so one open connection and one command serve all ticked users.
                cmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@Title", SqlDbType.NText).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@Task", SqlDbType.NText).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@TimeInsert", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@ReadTask", SqlDbType.Bit).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@ResponseTask", SqlDbType.NText).Direction = ParameterDirection.Input
                For Each row As DataGridViewRow In DataGridView2.Rows
                    If (Not row.IsNewRow) Then
                        If (row.Cells("U").Value = True) Then
                            cmd.Parameters(0).Value = row.Cells("UserID").Value
                            cmd.Parameters(1).Value = TxtTitle.Text
                            cmd.Parameters(2).Value = TxtMessages.Text
                            ' The time is stored as text in year/month/day hour:minute form. It is
                            ' taken again for each row, so recipients of one send can differ by a
                            ' minute.
                            cmd.Parameters(3).Value = Format(Now, "yyyy/MM/dd HH:mm")
                            ' Each new task starts unread (ReadTask 0) with an empty response.
                            cmd.Parameters(4).Value = 0
                            cmd.Parameters(5).Value = ""
                            ' Counts across all recipients. Three ticked users each inserting one
                            ' row give RowsAffects = 3.
                            RowsAffects += cmd.ExecuteNonQuery()
                            '================================================================
                            ClsMain.SaveAllTransfer("إضافة مهام", 24, 0, row.Cells("UserID").Value, 0)
                        End If
                    End If
                Next
                cmd.Dispose()
            End Using
            ' The form closes after any successful insert. If an exception stops the loop, rows
            ' already inserted stay in the table, because no transaction wraps the loop.
            If RowsAffects > 0 Then
                Me.Close()
            Else
                MessageBox.Show(ClsMain.GetMsg("NotDone"), ClsMain.GetMsg("HeaderRepN"))
            End If
        Catch ex As Exception
            MessageBox.Show(ClsMain.GetMsg("NotDone") & vbNewLine & ex.Message, ClsMain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' DeleteUserMessage
    ''' </summary>
    Private Function DeleteUserMessage(ByVal ID As String) As Boolean
        Try
            ' Choosing No returns False, so the caller does not reload the grid.
            Dim result As DialogResult = MessageBox.Show(ClsMain.GetMsg("DeleteN") & vbNewLine & ClsMain.GetMsg("ConN"), ClsMain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
            If result = System.Windows.Forms.DialogResult.Yes Then
                Dim RowsAffects As Integer = 0
                Using connection As New SqlConnection(SqlConstring)
                    Dim cmd As New SqlCommand
                    cmd.Connection = connection
                    cmd.CommandType = CommandType.Text
                    connection.Open()
                    ' Unlike the read update, the delete matches on ID alone.
                    cmd.CommandText = "Delete from [TasksMessages] where ID=@ID"
                    ' CInt throws on a non-numeric ID. That lands in the Catch and returns False.
                    cmd.Parameters.Add("@ID", SqlDbType.Int).Value = CInt(ID)
                    RowsAffects = cmd.ExecuteNonQuery()
                    '================================================================
                    ClsMain.SaveAllTransfer("حذف مهام", 24, 2, ID, 0)
                    cmd.Dispose()
                    ' Returning inside Using still disposes the connection.
                    Return RowsAffects > 0
                End Using
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Reloading on every switch to this tab brings in tasks received since the last load.
        If TabControl1.SelectedTab Is TabPage2 Then
            LoadDispayMessage()
        End If
    End Sub

    Private Sub TxtTitle_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTitle.KeyUp
        ' Enter in the title moves straight to the message body.
        If e.KeyCode = Keys.Enter Then
            TxtMessages.Focus()
        End If
    End Sub

    Private Sub TxtTitle_TextChanged(sender As Object, e As EventArgs) Handles TxtTitle.TextChanged
    End Sub
End Class
