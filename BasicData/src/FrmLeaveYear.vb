' Windows Forms screen for keeping the Holidays table: a grid lists the rows, the chosen row is
' shown in the edit fields, and parameterized commands insert, update or delete rows. The form
' switches between a browse state (BTNENABLEDTRUE: fields disabled, buttons limited by
' permissions) and an edit state (BtnEnableFalse: fields enabled, only Save and Undo active). New
' and Edit set the shared flag X before entering the edit state, and Save reads X after
' Validations passes to choose between insert and update. After a successful write, LoadLeave
' refills the shared DataTable so the grid matches the database. Keyboard shortcuts run the same
' routines as the buttons, but only while the matching button is enabled.
Option Compare Text
Imports System.Data.SqlClient

Public Class FrmLeaveYear
    Dim Clsmain As New Classes.ClsClasses
    Dim PermData As New Classes.ClsClasses
    ''' <summary>
    ''' Each of the four buttons stays enabled only when PermissionString grants its numeric code.
    ''' Because this runs after the buttons have been switched on, it can turn them back off.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        Dim perm As New Classes.ClsPermissions

        BtnNew.Enabled = perm.HasPermission(PermissionString, 361)
        BtnEdit.Enabled = perm.HasPermission(PermissionString, 363)
        BtnDelete.Enabled = perm.HasPermission(PermissionString, 362)
        BtnPrint.Enabled = perm.HasPermission(PermissionString, 364)
    End Sub
    ''' <summary>
    ''' The grid's data source. LoadLeave clears and refills this same instance rather than creating
    ''' a new table.
    ''' </summary>
    Dim Tb As New DataTable
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    '===================================================='
    Private Sub CLEARDATA()
        Dim ctrl As Object
        Dim ChildCtrl As Object
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Then
                ctrl.Text = ""
            End If
            ChildCtrl = Nothing
            For Each ChildCtrl In ctrl.controls
                If TypeOf ChildCtrl Is TextBox Or TypeOf ChildCtrl Is ComboBox Then
                    ChildCtrl.text = ""
                End If
            Next
        Next
    End Sub
	'===================================================='
	Public Sub EnableFalseTextBox(ByVal root As Control)
		' Recurses into each child before handling it, so fields inside nested containers at any
		' depth are disabled.
		For Each ctrl As Control In root.Controls
			EnableFalseTextBox(ctrl)
			If TypeOf ctrl Is TextBox Then
				DirectCast(ctrl, TextBox).Enabled = False
			End If
			If TypeOf ctrl Is ComboBox Then
				DirectCast(ctrl, ComboBox).Enabled = False
			End If
			If TypeOf ctrl Is DateTimePicker Then
				DirectCast(ctrl, DateTimePicker).Enabled = False
			End If
		Next
	End Sub
	'=========='
	Public Sub EnableTrueTextBox(ByVal root As Control)
		For Each ctrl As Control In root.Controls
			EnableTrueTextBox(ctrl)
			If TypeOf ctrl Is TextBox Then
				DirectCast(ctrl, TextBox).Enabled = True
			End If
			If TypeOf ctrl Is ComboBox Then
				DirectCast(ctrl, ComboBox).Enabled = True
			End If
			If TypeOf ctrl Is DateTimePicker Then
				DirectCast(ctrl, DateTimePicker).Enabled = True
			End If
		Next
	End Sub
	'===================================================='
	Private Sub BTNENABLEDTRUE()
		BtnNew.Enabled = True
		BtnUndo.Enabled = False
		BtnSave.Enabled = False
		BtnEdit.Enabled = True
		BtnExit.Enabled = True
		BtnDelete.Enabled = True
		BtnPrint.Enabled = True
		EnableFalseTextBox(Me)
		SetThisFormPermissions()
	End Sub
	'===================================================='
	Private Sub BtnEnableFalse()
		BtnNew.Enabled = False
		BtnSave.Enabled = True
		BtnUndo.Enabled = True
		BtnEdit.Enabled = False
		BtnExit.Enabled = False
		BtnDelete.Enabled = False
		BtnPrint.Enabled = False
		EnableTrueTextBox(Me)
	End Sub
    '======BTN SAVE CLOCK==========='
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then

            ' X is False only after BTNADDRECORD, which leads to an insert. BTNUPDATERECORD sets
            ' it True, and it also starts True.
            If X = False Then
                SAVERECORD()
            ElseIf X = True Then
                UPDATERECORD()

            End If
        End If
    End Sub
    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    '============================================================='
    Function Validations() As Boolean
		Validations = True
		If TxtNameComp.Text.Trim = "" Then
			MessageBox.Show(Clsmain.GetMsg("NameLeave"), Clsmain.GetMsg("HeaderRepN"))
            TxtNameComp.Focus()
            Validations = False
        ElseIf TxtNoL.Text = "" OrElse Val(TxtNoL.Text) <= 0 Then
			MessageBox.Show(Clsmain.GetMsg("NoLeave"), Clsmain.GetMsg("HeaderRepN"))
			TxtNoL.Focus()
			Validations = False

        ElseIf Clsmain.MaxAccount("Select Count(*)  From Holidays Where '" & DtStartDate.Text & "' Between StartDate and EndDate  and ID<>'" & TxtID.Text & "'") > 0 Then
			MessageBox.Show(Clsmain.GetMsg("RepetLeave"), Clsmain.GetMsg("HeaderRepN"))
            DtStartDate.Focus()
            Validations = False
        ElseIf Clsmain.MaxAccount("Select Count(*)  From Holidays Where '" & DTEndDate.Text & "' Between StartDate and EndDate and ID<>'" & TxtID.Text & "'") > 0 Then
			MessageBox.Show(Clsmain.GetMsg("RepetLeave"), Clsmain.GetMsg("HeaderRepN"))
            DTEndDate.Focus()
            Validations = False
        ElseIf HolidaysStartingWithin() > 0 Then
			MessageBox.Show(Clsmain.GetMsg("RepetLeave"), Clsmain.GetMsg("HeaderRepN"))
            DtStartDate.Focus()
            Validations = False
        Else



        End If

    End Function
    ''' <summary>
    ''' Other holidays that start inside the entered range, so one that the range encloses counts.
    ''' </summary>
    Private Function HolidaysStartingWithin() As Integer
        Using Con As New SqlConnection(SqlConstring), CMD As New SqlCommand("Select Count(*) From Holidays Where StartDate Between @StartDate and @EndDate and ID<>@ID", Con)
            CMD.Parameters.AddWithValue("@StartDate", DtStartDate.Text)
            CMD.Parameters.AddWithValue("@EndDate", DTEndDate.Text)
            ' A blank ID on a new record becomes 0 through Val.
            CMD.Parameters.AddWithValue("@ID", CInt(Val(TxtID.Text)))
            Con.Open()
            Return CInt(CMD.ExecuteScalar())
        End Using
    End Function
    '=============================================================='
    Sub SAVERECORD()
        Dim SqlConnection1 As New SqlConnection
        SqlConnection1.ConnectionString = SqlConstring
        SqlConnection1.Open()
        Dim CMD As New SqlCommand
        CMD.Connection = SqlConnection1
        CMD.CommandType = CommandType.Text
        Try
            CMD.CommandText = "Insert into Holidays (StartDate,EndDate,NoOfDays,LeName,LeNotes) Values (@StartDate,@EndDate,@NoOfDays,@LeName,@LeNotes)"
            CMD.Parameters.Add("@StartDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@EndDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@NoOfDays", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@LeName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@LeNotes", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMD.Parameters(0).Value = DtStartDate.Text
            CMD.Parameters(1).Value = DTEndDate.Text
            ' The text is handed to an Int parameter, so the provider converts it when the command
            ' runs. A value it cannot convert ends up in the Catch.
            CMD.Parameters(2).Value = TxtNoL.Text
            CMD.Parameters(3).Value = TxtNameComp.Text
            CMD.Parameters(4).Value = TxtJobDiscription.Text
            Dim result As Integer = CMD.ExecuteNonQuery()
            If result > 0 Then
                BTNENABLEDTRUE()
                LoadLeave()
                Beep()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
		CMD.Dispose()
		SqlConnection1.Close()
	End Sub
    '====================================================================='
    Sub UPDATERECORD()
        Dim SqlConnection1 As New SqlConnection
        SqlConnection1.ConnectionString = SqlConstring
        SqlConnection1.Open()
        Dim CMD As New SqlCommand
        CMD.Connection = SqlConnection1
        CMD.CommandType = CommandType.Text
        Try
            CMD.CommandText = "UPDATE dbo.Holidays SET " & _
                   "   StartDate=@StartDate,EndDate=@EndDate,NoOfDays=@NoOfDays,LeName=@LeName,LeNotes=@LeNotes where  ID=@ID"
            CMD.Parameters.Add("@StartDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@EndDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@NoOfDays", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@LeName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@LeNotes", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@ID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters(0).Value = DtStartDate.Text
            CMD.Parameters(1).Value = DTEndDate.Text
            CMD.Parameters(2).Value = TxtNoL.Text
            CMD.Parameters(3).Value = TxtNameComp.Text
            CMD.Parameters(4).Value = TxtJobDiscription.Text
            CMD.Parameters(5).Value = TxtID.Text
            Dim result As Integer = CMD.ExecuteNonQuery()
            If result > 0 Then
                LoadLeave()
                BTNENABLEDTRUE()
                Beep()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        CMD.Dispose()
        SqlConnection1.Close()

    End Sub
    ''' <summary>
    ''' Shared between BTNADDRECORD, BTNUPDATERECORD and BTNSAVEANDUPDATERECORD.
    ''' </summary>
    Dim X As Boolean = True
    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click
        BTNUPDATERECORD()
    End Sub
    Sub BTNUPDATERECORD()
        ' TxtID is filled only by ShowConData, so a record must have been shown before editing can
        ' start.
        If TxtID.Text = "" Then
			MessageBox.Show(Clsmain.GetMsg("SelectEditN"), Clsmain.GetMsg("HeaderRepN"))
        Else
            X = True
            BtnEnableFalse()
        End If
    End Sub
    Private Sub BtnUndo_Click(sender As System.Object, e As System.EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    Sub BTNUNDORECORD()
        ' Browse state is restored first, so the fields are locked again before they are reloaded.
        BTNENABLEDTRUE()
        ' Reloads the record chosen in the grid, discarding unsaved edits in the fields.
        If DataGridView1.CurrentRow IsNot Nothing Then ShowConData(DataGridView1.CurrentRow.Cells("ID").Value) Else CLEARDATA()
    End Sub
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Private Sub BtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelete.Click
        DELETEDRECORD()
    End Sub
    ''' <summary>
    ''' Enter is turned into Tab to move between fields; returning True consumes the key. Each
    ''' shortcut checks its button's Enabled state, so permissions and the edit state restrict keys
    ''' just as they restrict clicks. A disabled key falls through to the base handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            Windows.Forms.SendKeys.Send("{TAB}")
            Return True
        End If
        If keyData = Keys.F8 Then
            If BtnDelete.Enabled = True Then
                DELETEDRECORD()
                Return True
            Else

            End If
        End If
        If keyData = Keys.F2 Then
            If BtnNew.Enabled = True Then
                BTNADDRECORD()
                Return True
            Else

            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
                Return True
            Else

            End If
        End If
        If keyData = Keys.F6 Then
            If BtnUndo.Enabled = True Then
                BTNUNDORECORD()
                Return True
            Else

            End If
        End If
        If keyData = Keys.F3 Then
            If BtnEdit.Enabled = True Then
                BTNUPDATERECORD()
                Return True
            Else

            End If
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then
                BTNSAVEANDUPDATERECORD()
                Return True
            Else

            End If
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
                Return True
            Else

            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' The confirmation defaults to No (Button2). Any database failure shows the generic NotDeleteN
    ''' message rather than the exception text.
    ''' </summary>
    Sub DELETEDRECORD()

		If TxtID.Text = "" Then
			MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
		Else
			Dim Msg As String = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
			If Msg = MsgBoxResult.Yes Then
				Dim SqlConnection1 As New SqlConnection
				SqlConnection1.ConnectionString = SqlConstring
				SqlConnection1.Open()
				Dim CMD As New SqlCommand
				CMD.Connection = SqlConnection1
				CMD.CommandType = CommandType.Text

				Try
					CMD.CommandText = "Delete from dbo.Holidays   where  ID =@ID"
					CMD.Parameters.Add("@ID", SqlDbType.Int).Value = TxtID.Text
					Dim result As Integer = CMD.ExecuteNonQuery()
					If result > 0 Then
						LoadLeave()
					End If
				Catch ex As Exception
					MessageBox.Show(Clsmain.GetMsg("NotDeleteN"), Clsmain.GetMsg("HeaderRepN"))
				End Try
				CMD.Dispose()
				SqlConnection1.Close()
			Else

			End If

		End If
    End Sub
    ''' <summary>
    ''' Copies the row with the given ID into the fields. If no row matches, the fields are left as
    ''' they were. The connection is also closed in Finally so it is released on error.
    ''' </summary>
    Function ShowConData(ByVal ConNo As String)
        Dim Con As New SqlConnection
        Try
            Con.ConnectionString = SqlConstring
            Dim CMD As New SqlCommand
            CMD.Connection = Con
            Con.Open()
            CMD.CommandText = "Select * from dbo.Holidays where ID =@ID"
            CMD.Parameters.Add("@ID", SqlDbType.Int).Value = ConNo
            Dim dR As SqlDataReader = CMD.ExecuteReader
            If dR.Read Then
                TxtID.Text = ConNo
				DtStartDate.Text = dR("StartDate").ToString
				DTEndDate.Text = dR("EndDate").ToString
				TxtNameComp.Text = dR("LeName").ToString
				TxtJobDiscription.Text = dR("LeNotes").ToString
				' Set after the dates, whose change handlers recalculate the day count. Assigning
				' it last keeps the stored value on screen.
				TxtNoL.Text = dR("NoOfDays").ToString

			End If
			dR.Close()
			Con.Close()
		Catch ex As Exception
			MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
		Finally
			Con.Close()
        End Try
    End Function
	'=======================================================
	Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
		BTNPRINTED()
	End Sub
	''' <summary>
	''' Picks the report file by currentLanguage. Option Compare Text makes the comparison
	''' case-insensitive, so "ar-SA" also matches. Any other language leaves the path empty.
	''' Exceptions are ignored without a message.
	''' </summary>
	Function BTNPRINTED()
		Try
			Dim ReportString As String = ""
			Dim ObjDS As New Reports.DSReport
			ReportString = "Select * from Holidays "
			Dim ReportFilePath As String = ""

			If currentLanguage = "ar-Sa" Then
				ReportFilePath = Application.StartupPath & "\RbtHolidays.rpt"
			ElseIf currentLanguage = "en-Us" Then
				ReportFilePath = Application.StartupPath & "\RbtHolidaysEng.rpt"
			End If

			Dim Rep As New Reports.ClsReport
			Rep.SetvaluesForReport(ReportString, ObjDS, ReportFilePath, "Holidays")
			Dim Frm As New Reports.FrmMainReport
			Frm.Show()
		Catch ex As Exception
		End Try
	End Function
	''' <summary>
	''' Builds a new adapter and command builder on each call. Clear before Fill keeps deleted rows
	''' from lingering and stops rows from being appended twice.
	''' </summary>
	Private Sub LoadLeave()
        Ad = New SqlDataAdapter("Select ID,LeName,StartDate,EndDate,NoOfDays from Holidays", SqlConstring)
        cmd = New SqlCommandBuilder(Ad)
        Tb.Clear()
        Ad.Fill(Tb)
        DataGridView1.DataSource = Tb
    End Sub
	'============================================================================'
	Private Sub FrmLeaveYear_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		' The permission string must be read before BTNENABLEDTRUE, because that routine calls
		' SetThisFormPermissions, which depends on it.
		PermissionString = Clsmain.GetEnter6("UserDataPermissionHR", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
		BTNENABLEDTRUE()
		LoadLeave()
	End Sub
	Private Sub BtnNew_Click(sender As System.Object, e As System.EventArgs) Handles BtnNew.Click
		BTNADDRECORD()
	End Sub
	''' <summary>
	''' X is set before the fields change, so a later Save inserts. Both dates default to today,
	''' which gives a day count of 1.
	''' </summary>
	Sub BTNADDRECORD()
		X = False
		CLEARDATA()
		BtnEnableFalse()
		TxtNameComp.Focus()
		DtStartDate.Text = Format(Now, "yyyy/MM/dd")
		DTEndDate.Text = Format(Now, "yyyy/MM/dd")
		GetLeaveDayNo()
	End Sub
	''' <summary>
	''' Any error while reading the clicked row is ignored.
	''' </summary>
	Private Sub DataGridView1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
		Try
			ShowConData(DataGridView1.CurrentRow.Cells("ID").Value)
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	''' One handler serves both pickers for text and value changes, so any date change, including a
	''' load by ShowConData, recomputes the day count.
	''' </summary>
	Private Sub DtStartDate_TextChanged(sender As System.Object, e As System.EventArgs) Handles DtStartDate.TextChanged, DTEndDate.TextChanged, DtStartDate.ValueChanged, DTEndDate.ValueChanged

		GetLeaveDayNo()
	End Sub
	''' <summary>
	''' The count includes both ends. The same start and end date gives 0 + 1 = 1; days 10 to 12
	''' give 2 + 1 = 3. An end date before the start gives zero or less, which Validations rejects.
	''' If either date cannot be parsed, TxtNoL is left unchanged.
	''' </summary>
	Sub GetLeaveDayNo()
		Try
			TxtNoL.Text = DateAndTime.DateDiff("D", Format(CDate(DtStartDate.Text), "yyyy/MM/dd"), Format(CDate(DTEndDate.Text), "yyyy/MM/dd")) + 1
		Catch ex As Exception
		End Try
	End Sub
	'============================================================================================='
	Private Sub DtStartDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DtStartDate.ValueChanged

	End Sub
	Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

	End Sub

	''' <summary>
	''' Runs after Load has filled the grid and shows the current row, so the fields match the
	''' grid's selection from the start.
	''' </summary>
	Private Sub FrmLeaveYear_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
		If DataGridView1.Rows.Count > 0 Then
			ShowConData(DataGridView1.CurrentRow.Cells("ID").Value)
		End If
	End Sub

End Class
