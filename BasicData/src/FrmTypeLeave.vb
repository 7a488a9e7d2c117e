' Maintains the rows of the LeaveType table through one form with a browse mode and an edit mode.
' In browse mode, picking an entry in LisBSearch loads that row into the fields through
' ShowBranches. New and Edit switch to edit mode, and the X flag records which of the two started
' it. Save runs Validations and then inserts or updates according to X. BTNENABLEDTRUE and
' BtnEnableFalse flip the buttons and input controls between the two modes, and the stored
' permissions can then turn New, Edit and Delete back off. Option Compare Text makes every string
' comparison here ignore case, so currentLanguage = "ar-Sa" also matches "ar-SA".
Option Compare Text
Imports System.Data.SqlClient
Public Class FrmTypeLeave
    Dim Clsmain As New Classes.ClsClasses
    Dim PermData As New Classes.ClsClasses

    ''' <summary>
    ''' False while a new record is being entered and True while an existing one is being edited. It
    ''' starts as True and is read by Validations and BTNSAVEANDUPDATERECORD.
    ''' </summary>
    Dim X As Boolean = True
    ''' <summary>
    ''' The order matters: the list is filled before the first row is shown, and PermissionString
    ''' must be loaded before BTNENABLEDTRUE, which ends by applying the permissions.
    ''' </summary>
    Private Sub FrmTypeLeave_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 0 makes TxtSearch match on LeaveTypeID.
        CmbSearch.SelectedIndex = 0
        FillCom()
        PermissionString = Clsmain.GetEnter6("UserDataPermissionHR", "PermssisonString",
                           "UserID", ModBaiscData.UserLoginID, "BranchID", BranchID)
        LisBSearch_SelectedIndexChanged(sender, e)
        BTNENABLEDTRUE()
    End Sub

    ''' <summary>
    ''' This runs at the end of BTNENABLEDTRUE, after all three buttons have been enabled, so a
    ''' missing permission can only turn a button off. Code 162 gates New, 164 gates Edit and 163
    ''' gates Delete.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        Dim perm As New Classes.ClsPermissions
        BtnNew.Enabled = perm.HasPermission(PermissionString, 162)
        BtnEdit.Enabled = perm.HasPermission(PermissionString, 164)
        BtnDelete.Enabled = perm.HasPermission(PermissionString, 163)
    End Sub

    ''' <summary>
    ''' The list shows the Arabic or the English name depending on currentLanguage, and its value is
    ''' always LeaveTypeID, which ShowBranches later receives.
    ''' </summary>
    Public Sub FillCom()
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("LeaveType", "LeaveTypeNameAr", "LeaveTypeID", LisBSearch)
        Else
            Clsmain.FILLCOMBOBOX4("LeaveType", "LeaveTypeNameEn", "LeaveTypeID", LisBSearch)
        End If
    End Sub
    ''' <summary>
    ''' Blanks TextBox and ComboBox text on the form itself and in the direct children of each
    ''' top-level control. Controls nested deeper than that keep their text.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each Control As Object In Me.Controls
            If TypeOf Control Is TextBox Or TypeOf Control Is ComboBox Then
                Control.Text = ""
            End If
            For Each cho As Control In Control.Controls
                If TypeOf cho Is TextBox Or TypeOf cho Is ComboBox Then
                    With cho
                        .Text = ""
                    End With
                End If
            Next
        Next

    End Sub
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        BTNADDRECORD()
    End Sub

    ''' <summary>
    ''' Switches to insert mode, clears the fields, proposes the next ID from MaxRecord2 and ticks
    ''' ChkLeave by default.
    ''' </summary>
    Public Sub BTNADDRECORD()
        X = False
        CLEARDATA()
        BtnEnableFalse()
        TxtDepNo.Text = Clsmain.MaxRecord2("LeaveType", "LeaveTypeID")
        TxtNameArb.Focus()
        ChkLeave.Checked = True
    End Sub

    ''' <summary>
    ''' Depth-first recursion locks every TextBox and ComboBox under root. Each level then
    ''' re-enables the search box and search combo, so the user can still search while the fields
    ''' are locked.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each control As Control In root.Controls
            EnableFalseTextBox(control)
            If TypeOf control Is TextBox Then
                CType(control, TextBox).Enabled = False
            End If
            If TypeOf control Is ComboBox Then
                CType(control, ComboBox).Enabled = False
            End If

        Next
        TxtSearch.Enabled = True
        CmbSearch.Enabled = True
    End Sub
    ''' <summary>
    ''' This mirrors EnableFalseTextBox, but the search controls end up disabled, so the user can't
    ''' search while editing.
    ''' </summary>
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each control As Control In root.Controls
            EnableTrueTextBox(control)
            If TypeOf control Is TextBox Then
                CType(control, TextBox).Enabled = True
            End If
            If TypeOf control Is ComboBox Then
                CType(control, ComboBox).Enabled = True
            End If

        Next
        TxtSearch.Enabled = False
        CmbSearch.Enabled = False


    End Sub
    ''' <summary>
    ''' Puts the form in browse mode. The permission check comes last so it can override the buttons
    ''' enabled above.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnDelete.Enabled = True
        LisBSearch.Enabled = True
        EnableFalseTextBox(Me)
        SetThisFormPermissions()
    End Sub
    ''' <summary>
    ''' Puts the form in edit mode. The list is disabled so that a change of selection can't
    ''' overwrite the fields being edited through ShowBranches.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnDelete.Enabled = False
        LisBSearch.Enabled = False
        EnableTrueTextBox(Me)

    End Sub
    ''' <summary>
    ''' Nothing is written unless Validations passes, and X then chooses between insert and update.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() Then
            If X = False Then
                SAVERECORD()
            ElseIf X = True Then
                UPDATERECORD()

            End If
        End If

    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' A blank name is first filled from the other language. For example, with only English "Sick"
    ''' entered, the Arabic field also becomes "Sick". When both are blank, both stay blank and the
    ''' name check below fails.
    ''' </summary>
    Public Function Validations() As Boolean
        If (TxtNameArb.Text.Trim = "") Then
            TxtNameArb.Text = TxtNameEng.Text
        End If
        If (TxtNameEng.Text.Trim = "") Then
            TxtNameEng.Text = TxtNameArb.Text
        End If

        Validations = True
        If TxtDepNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtDepNo.Focus()
            Validations = False
            Return Validations
        End If
        If TxtNameArb.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
            TxtNameArb.Focus()
            Validations = False
            Return Validations
        End If

        ' Only new records are checked for a taken ID. Any count other than "0" rejects the save.
        If X = False Then
            Dim count As Object
            count = Clsmain.GetCount3("LeaveType", "LeaveTypeID", TxtDepNo.Text)
            If count = "0" Then
            Else
                MessageBox.Show(Clsmain.GetMsg("NoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                TxtDepNo.Focus()
                Validations = False
                Return Validations
            End If
        End If
        ' Checks the Arabic name for duplicates against other rows, with the current LeaveTypeID
        ' passed as the row to exclude. If that check passes, the function returns the True set
        ' earlier.
        Dim count33 As Object
        count33 = Clsmain.GetCountNot5("LeaveType", "LeaveTypeNameAr", TxtNameArb.Text, "LeaveTypeID", TxtDepNo.Text)
        If count33 = "0" Then
        Else
            MessageBox.Show(Clsmain.GetMsg("NameFoundN"), Clsmain.GetMsg("HeaderRepN"))
            TxtNameArb.Focus()
            Validations = False

            Return Validations
        End If


    End Function
    ''' <summary>
    ''' Opens a connection, inserts the row, writes an audit entry and returns to browse mode on
    ''' success. The connection is closed after the Try either way.
    ''' </summary>
    Public Sub SAVERECORD()
        Dim CNNOFFERS As New SqlConnection
        Dim DC As Integer
        CNNOFFERS.ConnectionString = SqlConstring
        CNNOFFERS.Open()
        Dim CMDOFFERS As New SqlCommand
        CMDOFFERS.Connection = CNNOFFERS
        CMDOFFERS.CommandType = CommandType.Text

        Try


            ' The VALUES list has no column names, so the table's columns must be in this order:
            ' ID, Arabic name, English name, ChLeaveYear, ChLeavePayroall.
            CMDOFFERS.CommandText = "Insert into dbo.LeaveType values (@LeaveTypeID,@LeaveTypeNameAr,@LeaveTypeNameEn,@ChLeaveYear,@ChLeavePayroall)"
            CMDOFFERS.Parameters.Add("@LeaveTypeID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMDOFFERS.Parameters.Add("@LeaveTypeNameAr", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMDOFFERS.Parameters.Add("@LeaveTypeNameEn", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMDOFFERS.Parameters.Add("@ChLeaveYear", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMDOFFERS.Parameters.Add("@ChLeavePayroall", SqlDbType.Bit).Direction = ParameterDirection.Input


            CMDOFFERS.Parameters(0).Value = TxtDepNo.Text
            CMDOFFERS.Parameters(1).Value = TxtNameArb.Text
            CMDOFFERS.Parameters(2).Value = TxtNameEng.Text
            CMDOFFERS.Parameters(3).Value = ChkLeave.Checked
            ' The payroll flag is always stored as False. The form has no control for it.
            CMDOFFERS.Parameters(4).Value = False


            DC = CMDOFFERS.ExecuteNonQuery()
            ' The audit entry is written whenever the insert raised no exception. The third
            ' argument marks the action: 0 here, 1 for an update and 2 for a delete, all under
            ' code 225.
            Clsmain.SaveAllTransfer("إضافة نوع إجازة", 225, 0, TxtDepNo.Text, 0)


            ' The form only returns to browse mode when a row was written. Otherwise Save and Undo
            ' stay active so the user can retry. Any exception is shown to the user.
            If DC > 0 Then
                TxtDepNo.ReadOnly = True
                BTNENABLEDTRUE()
                FillCom()
                Beep()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        CMDOFFERS.Dispose()
        CNNOFFERS.Close()
    End Sub
    ''' <summary>
    ''' Updates the row whose LeaveTypeID matches TxtDepNo, with the same parameters as SAVERECORD.
    ''' If no row matches, DC is 0 and the form stays in edit mode.
    ''' </summary>
    Public Sub UPDATERECORD()
        Dim CNNOFFERS As New SqlConnection
        Dim DC As Integer
        CNNOFFERS.ConnectionString = SqlConstring
        CNNOFFERS.Open()
        Dim CMDOFFERS As New SqlCommand
        CMDOFFERS.Connection = CNNOFFERS
        CMDOFFERS.CommandType = CommandType.Text
        Try
            CMDOFFERS.CommandText = "UPDATE dbo.LeaveType SET  LeaveTypeNameAr = @LeaveTypeNameAr,LeaveTypeNameEn=@LeaveTypeNameEn,ChLeaveYear=@ChLeaveYear,ChLeavePayroall=@ChLeavePayroall where LeaveTypeID=@LeaveTypeID"

            CMDOFFERS.Parameters.Add("@LeaveTypeID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMDOFFERS.Parameters.Add("@LeaveTypeNameAr", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMDOFFERS.Parameters.Add("@LeaveTypeNameEn", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMDOFFERS.Parameters.Add("@ChLeaveYear", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMDOFFERS.Parameters.Add("@ChLeavePayroall", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMDOFFERS.Parameters(0).Value = TxtDepNo.Text
            CMDOFFERS.Parameters(1).Value = TxtNameArb.Text
            CMDOFFERS.Parameters(2).Value = TxtNameEng.Text
            CMDOFFERS.Parameters(3).Value = ChkLeave.Checked
            CMDOFFERS.Parameters(4).Value = False
            DC = CMDOFFERS.ExecuteNonQuery()

            Clsmain.SaveAllTransfer("تعديل نوع إجازة", 225, 1, TxtDepNo.Text, 0)


            If DC > 0 Then
                TxtDepNo.ReadOnly = True
                BTNENABLEDTRUE()
                FillCom()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        CMDOFFERS.Dispose()
        CNNOFFERS.Close()
    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNUPDATERECORD()
    End Sub

    ''' <summary>
    ''' Editing needs a loaded record. X is set to True before the mode switch so that Save later
    ''' chooses UPDATERECORD.
    ''' </summary>
    Public Sub BTNUPDATERECORD()
        If TxtDepNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        X = True
        TxtNameArb.Focus()
        BtnEnableFalse()
    End Sub
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    ''' <summary>
    ''' Leaves edit mode and reloads the row still selected in the list, which discards unsaved
    ''' changes, including a half-entered new record.
    ''' </summary>
    Public Sub BTNUNDORECORD()
        BTNENABLEDTRUE()
        TxtDepNo.ReadOnly = True
        ShowBranches(LisBSearch.SelectedValue)
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETEDRECORD()
    End Sub
   
    ''' <summary>
    ''' Shortcuts check the matching button's Enabled state, so they follow the same mode and
    ''' permission rules as the buttons. F2 is New, F3 Edit, F5 Save, F6 Undo, F8 Delete and Escape
    ''' Exit. A key acted on goes no further; any other key passes on to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Enter moves focus to the next control the way Tab does.
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
            Return True
        End If
        If keyData = Keys.F8 Then
            If BtnDelete.Enabled = True Then
                DELETEDRECORD()
                Return True
            Else
                ' Exit Function returns False without calling the base method, so a shortcut whose
                ' button is disabled is simply dropped.
                Exit Function
            End If
        End If
        If keyData = Keys.F2 Then
            If BtnNew.Enabled = True Then
                BTNADDRECORD()
                Return True
            Else
                Exit Function
            End If
        End If

        If keyData = Keys.F6 Then
            If BtnUndo.Enabled = True Then
                BTNUNDORECORD()
                Return True
            Else
                Exit Function
            End If
        End If

        If keyData = Keys.F3 Then
            If BtnEdit.Enabled = True Then
                BTNUPDATERECORD()
                Return True
            Else
                Exit Function
            End If
        End If

        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then
                BTNSAVEANDUPDATERECORD()
                Return True
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
                Return True
            Else
                Exit Function
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Asks for confirmation first. Button2 makes No the default, so pressing Enter on the prompt
    ''' does not delete.
    ''' </summary>
    Public Sub DELETEDRECORD()
        If TxtDepNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Dim reply As String
        reply = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
        If reply = vbYes Then
            Dim CNNOFFERS As New SqlConnection
            Dim DC As Integer
            CNNOFFERS.ConnectionString = SqlConstring
            CNNOFFERS.Open()
            Dim CMDOFFERS As New SqlCommand
            CMDOFFERS.Connection = CNNOFFERS
            CMDOFFERS.CommandType = CommandType.Text
            Try

                CMDOFFERS.CommandText = "Delete from dbo.LeaveType   where  LeaveTypeID =@LeaveTypeID"
                ' Only the ID is needed for the delete. AddWithValue sends it as the text typed in
                ' TxtDepNo.
                CMDOFFERS.Parameters.AddWithValue("@LeaveTypeID", TxtDepNo.Text)
                DC = CMDOFFERS.ExecuteNonQuery()
                Clsmain.SaveAllTransfer("حذف نوع إجازة", 225, 2, TxtDepNo.Text, 0)

                ' Only the list is refreshed here. The fields keep the deleted row's values until
                ' another entry is selected.
                If DC > 0 Then
                    FillCom()
                End If


            Catch ex As Exception
                ' Any failure shows the generic "not deleted" message instead of the exception
                ' text.
                MessageBox.Show(Clsmain.GetMsg("NotDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            End Try
            CMDOFFERS.Dispose()
            CNNOFFERS.Close()
        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Any error while loading the selected row is discarded, so the fields simply keep what they
    ''' showed before.
    ''' </summary>
    Private Sub LisBSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LisBSearch.SelectedIndexChanged
        Try
            ShowBranches(LisBSearch.SelectedValue)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads one LeaveType row into the fields and returns no value. When no row matches, the
    ''' fields are left unchanged.
    ''' </summary>
    Public Function ShowBranches(ByVal ValueID As String) As Object
        Dim CNNOFFERS As New SqlConnection
        Try
            CNNOFFERS.ConnectionString = SqlConstring
            Dim CMDOFFERS As New SqlCommand
            CMDOFFERS.Connection = CNNOFFERS
            Dim READEROFFERS As SqlDataReader
            CNNOFFERS.Open()
            CMDOFFERS.CommandText = "select * from LeaveType where LeaveTypeID =@LeaveTypeID"
            CMDOFFERS.Parameters.AddWithValue("@LeaveTypeID", ValueID)
            READEROFFERS = CMDOFFERS.ExecuteReader
            If READEROFFERS.Read Then
                TxtDepNo.Text = (READEROFFERS.Item("LeaveTypeID").ToString)
                TxtNameArb.Text = (READEROFFERS.Item("LeaveTypeNameAr").ToString)
                TxtNameEng.Text = (READEROFFERS.Item("LeaveTypeNameEn").ToString)
                ' ChLeaveYear goes through its string form, so "True" or "False" converts to a
                ' Boolean. A null gives "", whose conversion throws, and the empty Catch then
                ' leaves the fields already set above.
                ChkLeave.Checked = CType((READEROFFERS.Item("ChLeaveYear").ToString), Boolean)
            End If
            READEROFFERS.Close()
            CNNOFFERS.Close()
        Catch ex As Exception
        Finally
            ' This Close also runs after the Close in the Try block. Calling Close on a closed
            ' connection does nothing.
            CNNOFFERS.Close()
        End Try
    End Function


    ''' <summary>
    ''' Search index 0 filters on LeaveTypeID and index 1 filters on the name column for the current
    ''' language. The list's display column follows the language in both cases, and any other index
    ''' does nothing.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged
        If CmbSearch.SelectedIndex = 0 Then
            If currentLanguage = "ar-Sa" Then
                Clsmain.SearchTabNo6("LeaveType", "LeaveTypeNameAr", "LeaveTypeID", "LeaveTypeID", TxtSearch.Text, LisBSearch)

            Else
                Clsmain.SearchTabNo6("LeaveType", "LeaveTypeNameEn", "LeaveTypeID", "LeaveTypeID", TxtSearch.Text, LisBSearch)

            End If
        ElseIf CmbSearch.SelectedIndex = 1 Then
            If currentLanguage = "ar-Sa" Then
                Clsmain.SearchTabNo6("LeaveType", "LeaveTypeNameAr", "LeaveTypeID", "LeaveTypeNameAr", TxtSearch.Text, LisBSearch)
            Else
                Clsmain.SearchTabNo6("LeaveType", "LeaveTypeNameEn", "LeaveTypeID", "LeaveTypeNameEn", TxtSearch.Text, LisBSearch)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Switches the keyboard input to Arabic for the Arabic name. Any error is ignored.
    ''' </summary>
    Private Sub TxtNameArb_GotFocus(sender As Object, e As EventArgs) Handles TxtNameArb.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("AR")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switches the keyboard input to English for the English name. Any error is ignored.
    ''' </summary>
    Private Sub TxtNameEng_GotFocus(sender As Object, e As EventArgs) Handles TxtNameEng.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This handler is wired to TxtDepNo. It lets through Enter (13), character 0, Backspace (8)
    ''' and digits. For example, "5" passes IsNumeric while "a" does not and is discarded by Handled
    ''' = True.
    ''' </summary>
    Private Sub TxtBranchPhone_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDepNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
End Class
