' Maintains employee leave orders in the LeaveOrder table: the form lists one employee's orders in
' a grid, loads a clicked order into its fields, and inserts, updates, deletes and prints orders.
' It switches between a browse state (BTNENABLEDTRUE, inputs disabled) and an edit state
' (BtnEnableFalse, inputs enabled), and many handlers read BtnSave.Enabled to tell which state is
' active. The field X decides whether Save inserts or updates, and Validations must pass before
' either runs. While editing, day counts and a payment amount are recomputed from the date pickers
' and from payroll values fetched through Clsmain. Option Compare Text makes the string
' comparisons with =, < and > in this file case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Public Class FrmLeaveOrder
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    ''' <summary>
    ''' Tb is the one DataTable bound to DataGridView1; LoadLeave clears and refills it in place, so
    ''' the grid keeps the same data source object.
    ''' </summary>
    Dim Tb As New DataTable
    ''' <summary>
    ''' Ad and cmd are replaced on each LoadLeave, with cmd holding a SqlCommandBuilder over Ad;
    ''' SAVERECORD, UPDATERECORD and DELETEDRECORD declare a local cmd that hides this field inside
    ''' those methods.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' X picks the save path: BTNADDRECORD sets it False so Save inserts, BTNUPDATERECORD sets it
    ''' True so Save updates; it starts as True.
    ''' </summary>
    Dim X As Boolean = True
''' <summary>
''' A caller can set LeaveID before the form loads; Load then shows that order, selects its grid row
''' and resets LeaveID to empty.
''' </summary>
Public LeaveID As String = ""

    ''' <summary>
    ''' The order of steps matters: the combos are filled before a leave type is chosen,
    ''' PermissionString is read before BTNENABLEDTRUE uses it, and CalnderID sets the month format
    ''' before ShowConData parses a stored payment month with it.
    ''' </summary>
    Private Sub FrmLeaveOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only the English culture mirrors the layout; Arabic and any other culture keep the
        ' designer layout.
        If UCase(currentLanguage) = UCase("ar-Sa") Then
            'Arobic
        ElseIf UCase(currentLanguage) = UCase("en-Us") Then
            'English  
            flipflop()
        End If
        FillComboBoxes()
        ' The guard avoids setting SelectedIndex 0 on an empty combo, which would throw.
        If CmTypeLeave.Items.Count > 0 Then CmTypeLeave.SelectedIndex = 0
        ' Called directly so that the employee name and the grid are filled for whatever employee
        ' is selected after FillComboBoxes, without waiting for a user selection.
        CmbEmpNo_SelectedIndexChanged(sender, e)



        ' SetThisFormPermissions, called from BTNENABLEDTRUE on the next line, reads this string,
        ' so it has to be loaded first.
        PermissionString = Clsmain.GetEnter6("UserDataPermissionHR", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)

        BTNENABLEDTRUE()
        CalnderID = Clsmain.GetEnter2("SettingSystemHR", "TypeCalendarNo")
        ' CalnderID "0" gives a year-first month format; any other value gives month-first, which
        ' changes both the stored DateAddPayment text and the pattern ShowConData uses to read it
        ' back.
        If CalnderID = "0" Then DtTypePayment.CustomFormat = "yyyy/MM" Else DtTypePayment.CustomFormat = "MM/yyyy"
        ' ShowConData fills the fields before MoveRecord selects the grid row, which needs the
        ' grid already filled by the LoadLeave call above.
        If LeaveID <> "" Then
            ShowConData(LeaveID)
            MoveRecord(LeaveID)
            LeaveID = ""
        End If
        ' Runs last so that its disabling of edit buttons is not undone by BTNENABLEDTRUE or
        ' SetThisFormPermissions earlier in Load.
        ArchiveFiles()
    End Sub
    ''' <summary>
    ''' Each of the four buttons is set directly to the result of HasPermission for its numeric
    ''' code, so calling this after buttons were enabled leaves each one enabled only when the
    ''' permission string grants it.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 219)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 221)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 220)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 223)
    End Sub
    ''' <summary>
    ''' Blanks TextBox and ComboBox text on the form and on the direct children of each top-level
    ''' control only; controls nested two or more containers deep keep their text. Date pickers and
    ''' check boxes are not touched.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each ctl In Controls
            If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Then ctl.Text = ""
            For Each ctltxt As Control In ctl.Controls
                If TypeOf ctltxt Is TextBox Or TypeOf ctltxt Is ComboBox Then ctltxt.Text = ""
            Next
        Next
    End Sub
    ';''''''''MODULES ON CLICK AND KEY PRESS

    'DISABLE IN FORM LOAD ALL CONTROL WITHIN   PNlCONTROL AND PNLDATA
    Sub EnableFalseTextBox(ByVal root As Control)
        ' Recurses before testing each control, so text boxes, combos and date pickers at every
        ' depth under root are disabled; buttons, check boxes and panels keep their state.
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                Dim t As TextBox = TryCast(ctrl, TextBox)
                t.Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                Dim t As ComboBox = TryCast(ctrl, ComboBox)
                t.Enabled = False
            End If
            If TypeOf ctrl Is DateTimePicker Then
                Dim t As DateTimePicker = TryCast(ctrl, DateTimePicker)
                t.Enabled = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirror of EnableFalseTextBox: enables the same three control types at every depth under
    ''' root.
    ''' </summary>
    Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                Dim t As TextBox = TryCast(ctrl, TextBox)
                t.Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                Dim t As ComboBox = TryCast(ctrl, ComboBox)
                t.Enabled = True
            End If
            If TypeOf ctrl Is DateTimePicker Then
                Dim t As DateTimePicker = TryCast(ctrl, DateTimePicker)
                t.Enabled = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Puts the form in browse state; Save and Undo are disabled, which is what CheckReLeave,
    ''' ChkLeave_CheckedChanged and the date and payment handlers test to skip recalculation.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnNew.Enabled = True
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True

        ' Disables all inputs first, then the lines below re-enable just the employee selectors
        ' and browse button so another employee can still be picked.
        Call EnableFalseTextBox(Me)
        ' Must follow the blanket Enabled = True lines above, otherwise New, Edit, Delete and
        ' Print would ignore the user's permissions.
        SetThisFormPermissions()
        ' Reads BtnSave.Enabled, so it has to run after Save was disabled above; it then enables
        ' the work print button only when ChRe is checked.
        CheckReLeave()
        ChkLeave.Enabled = False
        ' Panel2 stays disabled in browse state whatever ChkLeave holds; ChkLeave_CheckedChanged
        ' only toggles it while editing.
        Panel2.Enabled = False
        CmbEmpNo.Enabled = True
        CmbEmpName.Enabled = True
        btnBrowse.Enabled = True
    End Sub
    ''' <summary>
    ''' Puts the form in edit state for both new and edited orders; Exit is disabled too, so Escape
    ''' in ProcessCmdKey does nothing until Save or Undo returns to browse state.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnNew.Enabled = False
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False

        ' Enables every text box, combo and picker, after which the lines below turn a few back
        ' off, such as the employee selectors, so the employee of an order cannot change mid-edit.
        Call EnableTrueTextBox(Me)
        btnPrintWork.Enabled = False
        ChkLeave.Enabled = False
        Panel2.Enabled = True
        CmbEmpNo.Enabled = False
        CmbEmpName.Enabled = False
        btnBrowse.Enabled = False
        ' ChkLeave is only editable for users holding permission code 256; BTNADDRECORD copies
        ' this Enabled state into ChkLeave.Checked.
        If ClsPer.HasPermission(PermissionString, 256) Then ChkLeave.Enabled = True
    End Sub
    ''' <summary>
    ''' Validations runs first; on failure nothing is written and the form stays in edit state so
    ''' the user can correct the field that got focus.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            If X = False Then
                Call SAVERECORD()
            ElseIf X = True Then
                Call UPDATERECORD()
            End If
        End If
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Call BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order and the first failing one shows its message, moves focus and
    ''' returns False; later checks are reached only when all earlier ones pass.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True

        If CmbEmpNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("EmpNo"), Clsmain.GetMsg("HeaderRepN"))
            CmbEmpNo.Focus()
            Return False
        ElseIf CmbEmpName.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("EmpNa"), Clsmain.GetMsg("HeaderRepN"))
            CmbEmpName.Focus()
            Return False
        ElseIf TxtOrderNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtOrderNo.Focus()
            Return False
            ' check leave type
        ElseIf CmTypeLeave.SelectedValue = 0 Then
            CmTypeLeave.Focus()
            Return False
        ElseIf DTLeaveStart.Text > DTPLeaveEnd.Text Then
            MessageBox.Show(Clsmain.GetMsg("Dateleave"), Clsmain.GetMsg("HeaderRepN"))
            DTPLeaveEnd.Focus()
            Return False

        Else
            ' With a return marked, the return date has to be strictly later than the end date; an
            ' equal date is refused as well.
            If ChRe.Checked = True Then
                If DTPLeaveEnd.Text >= DtRetLeave.Text Then
                    MessageBox.Show(Clsmain.GetMsg("DateBack"), Clsmain.GetMsg("HeaderRepN"))
                    DTPLeaveEnd.Focus()
                    Return False
                End If
            End If

            ' The return, start and end dates are checked in that order with GetLeaveWeek, and
            ' then start, end and return with GetLeaveYear; a result of 1 from either for any date
            ' refuses the save with that date's message.
            If Clsmain.GetLeaveWeek(DtRetLeave.Text) = 1 Then
                MessageBox.Show(Clsmain.GetMsg("WorkLeave"), Clsmain.GetMsg("HeaderRepN"))
                DtRetLeave.Focus()
                Return False
            ElseIf Clsmain.GetLeaveWeek(DTLeaveStart.Text) = 1 Then
                MessageBox.Show(Clsmain.GetMsg("WorkLeaveSt"), Clsmain.GetMsg("HeaderRepN"))
                DTLeaveStart.Focus()
                Return False
            ElseIf Clsmain.GetLeaveWeek(DTPLeaveEnd.Text) = 1 Then
                MessageBox.Show(Clsmain.GetMsg("WorkLeaveEn"), Clsmain.GetMsg("HeaderRepN"))
                DTPLeaveEnd.Focus()
                Return False

            ElseIf Clsmain.GetLeaveYear(DTLeaveStart.Text) = 1 Then
                MessageBox.Show(Clsmain.GetMsg("WorkLeaveSt"), Clsmain.GetMsg("HeaderRepN"))
                DTLeaveStart.Focus()
                Return False
            ElseIf Clsmain.GetLeaveYear(DTPLeaveEnd.Text) = 1 Then
                MessageBox.Show(Clsmain.GetMsg("WorkLeaveEn"), Clsmain.GetMsg("HeaderRepN"))
                DTPLeaveEnd.Focus()
                Return False
            ElseIf Clsmain.GetLeaveYear(DtRetLeave.Text) = 1 Then
                MessageBox.Show(Clsmain.GetMsg("WorkLeave"), Clsmain.GetMsg("HeaderRepN"))
                DtRetLeave.Focus()
                Return False
            ElseIf ChkLeave.Checked = True Then
                If Clsmain.GetEnter4("LeaveType", "ChLeaveYear", "LeaveTypeID", CmTypeLeave.SelectedValue) = True Then
                    Dim G As String = Clsmain.GetLeaveNo(CmbEmpNo.Text, DTLeaveStart.Text, "2")

                    ' Val turns the balance and the requested days into numbers, so with a balance
                    ' of 10 and 12 requested days the user is asked, and answering Yes saves
                    ' anyway while No moves focus to the end date.
                    If Val(G) < Val(TxtNoLeave.Text) Then
                        Dim q As String = MessageBox.Show(Clsmain.GetMsg("LeaveNo") & " = " & G & vbNewLine & Clsmain.GetMsg("LeaveNoE") & " = " & Val(TxtNoLeave.Text) & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                        If q = vbNo Then
                            DTPLeaveEnd.Focus()
                            Return False
                        Else
                            Return True
                        End If
                    Else
                        Return True
                    End If
                Else
                    Return True
                End If
            Else
                Return True
            End If
        End If


    End Function
    ''' <summary>
    ''' Opens its own connection for one INSERT built from the current field values; the Catch shows
    ''' the exception text and leaves the form in edit state.
    ''' </summary>
    Public Sub SAVERECORD()

        Dim cnn As New SqlConnection
        cnn.ConnectionString = SqlConstring
        cnn.Open()

        Dim cmd As New SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.Text
        Try
            cmd.CommandText = "Insert into LeaveOrder (LeaveOrderNo,EmployeeCode,LeaveOrderDate,TypeLeaveID,LeaveStart,LeaveEnd,LAddress,Mobile,Note,LeaveDone,CountDayLeave,RetLeaveDone,ReDate,ChPayment,TypePaymentID,Amount,DateAddPayment,CountDayLeaveWork) Values (@LeaveOrderNo,@EmployeeCode,@LeaveOrderDate,@TypeLeaveID,@LeaveStart," & vbTab & "@LeaveEnd,@LAddress,@Mobile,@Note,@LeaveDone,@CountDayLeave,@RetLeaveDone,@ReDate,@ChPayment,@TypePaymentID,@Amount,@DateAddPayment,@CountDayLeaveWork)"


            ' Parameters are added in a fixed order and then filled by index below, so the Add
            ' order and the index assignments have to stay in step; a parameter inserted in the
            ' middle shifts every value after it.
            cmd.Parameters.Add("@LeaveOrderNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@EmployeeCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@LeaveOrderDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@TypeLeaveID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@LeaveStart", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@LeaveEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@LAddress", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Mobile", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Note", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@LeaveDone", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@CountDayLeave", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@RetLeaveDone", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ReDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ChPayment", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@TypePaymentID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Amount", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@DateAddPayment", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@CountDayLeaveWork", SqlDbType.Float).Direction = ParameterDirection.Input


            ' The order number text goes into an Int parameter, so text that is not a whole number
            ' fails at execution and lands in the Catch.
            cmd.Parameters(0).Value = TxtOrderNo.Text
            cmd.Parameters(1).Value = CmbEmpNo.Text
            cmd.Parameters(2).Value = DtOrder.Text
            cmd.Parameters(3).Value = CmTypeLeave.SelectedValue
            cmd.Parameters(4).Value = DTLeaveStart.Text
            cmd.Parameters(5).Value = DTPLeaveEnd.Text
            cmd.Parameters(6).Value = TxtAddress.Text
            cmd.Parameters(7).Value = TxtMobile.Text
            cmd.Parameters(8).Value = TxtNote.Text
            cmd.Parameters(9).Value = ChkLeave.Checked
            cmd.Parameters(10).Value = Val(TxtNoLeave.Text)
            cmd.Parameters(11).Value = ChRe.Checked
            cmd.Parameters(12).Value = DtRetLeave.Text

            ' ChPayment is True for any payment choice except index 0, the choice that also forces
            ' the amount to 0 in CmbTypePayment_SelectedIndexChanged.
            If CmbTypePayment.SelectedIndex <> 0 Then
                cmd.Parameters(13).Value = True
            Else
                cmd.Parameters(13).Value = False
            End If

            ' The combo's position is stored as TypePaymentID, so reordering the combo items
            ' changes the meaning of rows already saved.
            cmd.Parameters(14).Value = CmbTypePayment.SelectedIndex
            cmd.Parameters(15).Value = Val(TxtAmount.Text)
            ' The month picker's text gets "/01" appended, so a year-first month becomes a
            ' yyyy/MM/01 string and a month-first one becomes MM/yyyy/01; ShowConData reads it
            ' back with the same pattern.
            cmd.Parameters(16).Value = DtTypePayment.Text + "/" + "01"

            cmd.Parameters(17).Value = Val(TxtLeaveNotWork.Text)
            Dim y As Integer
            y = cmd.ExecuteNonQuery
            ' Only a reported insert returns to browse state and reloads the grid; LoadLeave also
            ' blanks the entry fields through CLEARDATA.
            If y > 0 Then
                TxtOrderNo.ReadOnly = True
                BTNENABLEDTRUE()
                LoadLeave()
                Beep()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        cmd.Dispose()
        cnn.Close()
    End Sub
    ''' <summary>
    ''' Same parameter set and field mapping as SAVERECORD, sent as an UPDATE of the row whose
    ''' LeaveOrderNo matches the order number field.
    ''' </summary>
    Public Sub UPDATERECORD()

        Dim cnn As New SqlConnection
        cnn.ConnectionString = SqlConstring
        cnn.Open()

        Dim cmd As New SqlCommand
        cmd.Connection = cnn
        cmd.CommandType = CommandType.Text
        Try

            ' LeaveOrderNo appears only in the WHERE clause, so an edit cannot renumber an order.
            cmd.CommandText = "UPDATE dbo.LeaveOrder SET    EmployeeCode=@EmployeeCode, LeaveOrderDate=@LeaveOrderDate,TypeLeaveID=@TypeLeaveID,LeaveEnd=@LeaveEnd,LAddress=@LAddress,Note=@Note,LeaveDone=@LeaveDone,CountDayLeave=@CountDayLeave,LeaveStart=@LeaveStart,RetLeaveDone=@RetLeaveDone,ReDate=@ReDate,Mobile=@Mobile,ChPayment=@ChPayment,TypePaymentID=@TypePaymentID,Amount=@Amount,DateAddPayment=@DateAddPayment,CountDayLeaveWork=@CountDayLeaveWork where  LeaveOrderNo=@LeaveOrderNo"


            cmd.Parameters.Add("@LeaveOrderNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@EmployeeCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@LeaveOrderDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@TypeLeaveID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@LeaveStart", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@LeaveEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@LAddress", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Mobile", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Note", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@LeaveDone", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@CountDayLeave", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@RetLeaveDone", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ReDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ChPayment", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@TypePaymentID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Amount", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@DateAddPayment", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@CountDayLeaveWork", SqlDbType.Float).Direction = ParameterDirection.Input

            cmd.Parameters(0).Value = TxtOrderNo.Text
            cmd.Parameters(1).Value = CmbEmpNo.Text
            cmd.Parameters(2).Value = DtOrder.Text
            cmd.Parameters(3).Value = CmTypeLeave.SelectedValue
            cmd.Parameters(4).Value = DTLeaveStart.Text
            cmd.Parameters(5).Value = DTPLeaveEnd.Text
            cmd.Parameters(6).Value = TxtAddress.Text
            cmd.Parameters(7).Value = TxtMobile.Text
            cmd.Parameters(8).Value = TxtNote.Text
            cmd.Parameters(9).Value = ChkLeave.Checked
            cmd.Parameters(10).Value = Val(TxtNoLeave.Text)
            cmd.Parameters(11).Value = ChRe.Checked
            cmd.Parameters(12).Value = DtRetLeave.Text

            If CmbTypePayment.SelectedIndex <> 0 Then
                cmd.Parameters(13).Value = True
            Else
                cmd.Parameters(13).Value = False
            End If

            cmd.Parameters(14).Value = CmbTypePayment.SelectedIndex
            cmd.Parameters(15).Value = Val(TxtAmount.Text)
            cmd.Parameters(16).Value = DtTypePayment.Text + "/" + "01"

            cmd.Parameters(17).Value = Val(TxtLeaveNotWork.Text)

            Dim y As Integer
            y = cmd.ExecuteNonQuery
            ' When no row matches, y is 0 and the form stays in edit state without any message.
            If y > 0 Then
                LoadLeave()
                TxtOrderNo.ReadOnly = True
                BTNENABLEDTRUE()

                Beep()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        cmd.Dispose()
        cnn.Close()

    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        Call BTNUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Switches to edit state, then narrows it: a payroll row for this employee in the payment
    ''' month locks the leave type and Panel5, and a leave type without ChLeaveYear locks Panel5
    ''' alone.
    ''' </summary>
    Public Sub BTNUPDATERECORD()
        If TxtOrderNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        Else
            X = True

            BtnEnableFalse()
            Dim CountDate As String

            ' GetAnyDays gives the day part appended to the payment month, building the
            ' PayRollDate string that the payroll count below is matched against.
            CountDate = Clsmain.GetAnyDays(DtTypePayment.Text, CalnderID)
            ' SqlText quotes both values; any count above 0 counts as an existing payroll entry
            ' for that month.
            If Clsmain.MaxAccount("Select count(*) from PayRoll where EmployeeCode=" + SqlText(CmbEmpNo.Text) + " and PayRollDate=" + SqlText(DtTypePayment.Text + "/" + CountDate)) > 0 Then
                CmTypeLeave.Enabled = False
                Panel5.Enabled = False

                Exit Sub
            ElseIf Clsmain.GetEnter4("LeaveType", "ChLeaveYear", "LeaveTypeID", CmTypeLeave.SelectedValue) = False Then
                Panel5.Enabled = False
                Exit Sub
            Else
                Panel5.Enabled = True
            End If
        End If
    End Sub
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        Call BTNUNDORECORD()
    End Sub
    ''' <summary>
    ''' Returns to browse state without reloading, so the fields keep any edited values until
    ''' another order is loaded.
    ''' </summary>
    Public Sub BTNUNDORECORD()
        BTNENABLEDTRUE()
        TxtOrderNo.ReadOnly = True

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        Call DELETEDRECORD()
    End Sub


    ''' <summary>
    ''' Maps function keys to the same actions as the buttons (F2 new, F3 edit, F4 print, F5 save,
    ''' F6 undo, F8 delete, Escape exit), each only when its button is enabled, so permission and
    ''' state rules apply to keys too; every path returns False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.F8 Then
            If BtnDelete.Enabled = True Then
                DELETEDRECORD()
            Else
                Exit Function
            End If
        End If


        If keyData = Keys.F2 Then
            If BtnNew.Enabled = True Then
                BTNADDRECORD()
            Else
                Exit Function
            End If
        End If

        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
                Exit Function
            End If
        End If

        If keyData = Keys.F6 Then
            If BtnUndo.Enabled = True Then
                BTNUNDORECORD()
            Else
                Exit Function
            End If
        End If

        If keyData = Keys.F3 Then
            If BtnEdit.Enabled = True Then
                BTNUPDATERECORD()
            Else
                Exit Function
            End If
        End If

        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then
                BTNSAVEANDUPDATERECORD()
            Else
                Exit Function
            End If
        End If

        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
            Else
                Exit Function
            End If
        End If
    End Function

    ''' <summary>
    ''' Needs an order number in the field and a Yes answer; the dialog's second button (No) is the
    ''' default, so pressing Enter cancels.
    ''' </summary>
    Public Sub DELETEDRECORD()
        If TxtOrderNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        Else
            Dim v As String = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)

            If v = vbYes Then
                Dim cnn As New SqlConnection
                cnn.ConnectionString = SqlConstring
                cnn.Open()

                Dim cmd As New SqlCommand
                cmd.Connection = cnn
                cmd.CommandType = CommandType.Text
                Try

                    cmd.CommandText = "Delete from dbo.LeaveOrder   where  LeaveOrderNo =@LeaveOrderNo"
                    ' The order number text is converted by the Int parameter, and a failure there
                    ' is raised at execution inside the Try.
                    cmd.Parameters.Add("@LeaveOrderNo", SqlDbType.Int).Value = TxtOrderNo.Text

                    Dim y As Integer
                    y = cmd.ExecuteNonQuery
                    If y > 0 Then
                        ' LoadLeave refreshes the grid and blanks the fields through CLEARDATA, so
                        ' the deleted order no longer shows.
                        LoadLeave()

                    End If
                Catch ex As Exception
                    ' Every failure shows the same NotDeleteN message, and the exception text is
                    ' not shown.
                    MessageBox.Show(Clsmain.GetMsg("NotDeleteN"), Clsmain.GetMsg("HeaderRepN"))
                End Try
                cmd.Dispose()
                cnn.Close()
            Else
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads one LeaveOrder row by number into the fields; when no row matches, the fields keep
    ''' what they held, and any exception closes the connection and shows its message.
    ''' </summary>
    Function ShowConData(ByVal ConNo As String)
        Dim cnn As New SqlConnection
        Try
            cnn.ConnectionString = SqlConstring
            Dim Cmd As New SqlCommand
            Cmd.Connection = cnn
            cnn.Open()
            Cmd.CommandText = "Select * from dbo.LeaveOrder where LeaveOrderNo =@LeaveOrderNo"
            Cmd.Parameters.Add("@LeaveOrderNo", SqlDbType.Int).Value = ConNo
            Dim Dr As SqlDataReader

            Dr = Cmd.ExecuteReader

            'Fill textboxes with data from sql table
            If Dr.Read() Then
                ' The employee code is assigned before the other fields, so any grid reload that
                ' the employee combo's selection handler triggers runs before they are filled.
                CmbEmpNo.Text = Dr("EmployeeCode").ToString

                TxtOrderNo.Text = Dr("LeaveOrderNo").ToString

                DtOrder.Text = Dr("LeaveOrderDate").ToString

                ' The type ID is set as a string; the combo selects the item whose value matches
                ' it.
                CmTypeLeave.SelectedValue = Dr("TypeLeaveID").ToString

                DTLeaveStart.Text = Dr("LeaveStart").ToString

                DTPLeaveEnd.Text = Dr("LeaveEnd").ToString
                TxtAddress.Text = Dr("LAddress").ToString
                TxtMobile.Text = Dr("Mobile").ToString
                TxtNote.Text = Dr("Note").ToString
                ' The bit columns arrive as "True" or "False" text, which VB converts to Boolean
                ' when assigned to Checked.
                ChkLeave.Checked = Dr("LeaveDone").ToString
                ChRe.Checked = Dr("RetLeaveDone").ToString
                DtRetLeave.Text = Dr("ReDate").ToString
                TxtNoLeave.Text = Dr("CountDayLeave").ToString
                ' Val turns a null amount, which gives empty text, into 0.
                TxtAmount.Text = Val(Dr("Amount").ToString)
                ' DateAddPayment is the month picker's text with "/01" appended (SAVERECORD), which
                ' Mono's picker does not take back as its text.
                Dim PayDate As Date
                ' The pattern is the picker's current CustomFormat plus "/dd", matching what
                ' SAVERECORD wrote, so a row saved under a different CalnderID setting fails the
                ' parse and goes to the fallback.
                If Date.TryParseExact(Dr("DateAddPayment").ToString, DtTypePayment.CustomFormat & "/dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, PayDate) Then
                    DtTypePayment.Value = PayDate
                Else
                    DtTypePayment.Text = Dr("DateAddPayment").ToString
                End If
                ' The stored TypePaymentID is used as the combo position, the reverse of
                ' SAVERECORD.
                CmbTypePayment.SelectedIndex = Val(Dr("TypePaymentID").ToString)
                TxtLeaveNotWork.Text = Val(Dr("CountDayLeaveWork").ToString)

                ' Re-evaluated because ChRe changes while loading; outside edit state this enables
                ' the work print button for orders with a return marked.
                CheckReLeave()

            End If

            Dr.Close()
            Cmd.Dispose()
            cnn.Close()
        Catch ex As Exception
            cnn.Close()
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

    End Function
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Call BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Prints the work report for the current order, with a LeaveDue column taken from GetLeaveNo;
    ''' any error, such as a non-numeric order number in CInt, ends it silently.
    ''' </summary>
    Function BTNPRINTED1()
        Try
            Dim CountDayL As String = ""

            If TxtOrderNo.Text = "" Then
                MessageBox.Show(Clsmain.GetMsg("SelectEditN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Function
            Else

                If ChRe.Checked = True Then
                    ' The due balance is measured at the return date when a return is marked,
                    ' otherwise at the end date.
                    CountDayL = Clsmain.GetLeaveNo(CmbEmpNo.Text, DtRetLeave.Text, "2")
                Else
                    CountDayL = Clsmain.GetLeaveNo(CmbEmpNo.Text, DTPLeaveEnd.Text, "2")
                End If

                Dim SQL As String = ""
                Dim dst As New Reports.DSReport
                ' The balance is spliced into the select list as a literal column, and the
                ' employee code goes through SqlText quoting.
                SQL = "Select ViewLeave.*," & CountDayL & " as LeaveDue from ViewLeave where EmployeeCode=" & SqlText(CmbEmpNo.Text) & " and LeaveOrderNo=" & CInt(TxtOrderNo.Text).ToString()
                Dim ReportName As String = ""
                ' Only the Arabic and English cultures choose a report file; any other culture
                ' leaves ReportName empty.
                If UCase(currentLanguage) = UCase("ar-Sa") Then
                    'Arobic
                    ReportName = Application.StartupPath & "\RbtLeaveOrderWork.rpt"
                ElseIf UCase(currentLanguage) = UCase("en-Us") Then
                    'English
                    ReportName = Application.StartupPath & "\RbtLeaveOrderWorkEng.rpt"
                End If
                Dim r As New Reports.ClsReport
                r.SetvaluesForReport(SQL, dst, ReportName, "ViewLeave")
                Dim Frm As New Reports.FrmMainReport
                Frm.Show()
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Asks FrmOptionsPrintSearch for the print scope, builds a ViewLeave query for it and opens
    ''' the report form; exceptions end the method silently.
    ''' </summary>
    Function BTNPRINTED()
        Try

            Dim FrmP As New FrmOptionsPrintSearch
            FrmP.EmpID = CmbEmpNo.Text
            FrmP.TypeFrm = "FrmLeav"
            ' Shown modally, so PrintOpID and SqlTypefrm are read only after the user closes the
            ' options form.
            FrmP.ShowDialog()

            Dim SQL As String = ""
            Dim dst As New Reports.DSReport
            ' An empty PrintOpID ends printing with no report; option "1" prints the current
            ' order, "2" every order, "3" every order of the current employee.
            If FrmP.PrintOpID = "" Then
                Exit Function
            ElseIf FrmP.PrintOpID = "1" Then
                ' CInt on an empty or non-numeric order number throws here, and the empty Catch
                ' then ends printing with no message.
                SQL = "Select * from ViewLeave where EmployeeCode=" & SqlText(CmbEmpNo.Text) & " and LeaveOrderNo=" & CInt(TxtOrderNo.Text).ToString() & FrmP.SqlTypefrm & " Order By LeaveOrderNo "
            ElseIf FrmP.PrintOpID = "2" Then
                ' LeaveOrderNo<>0 gives a WHERE clause that SqlTypefrm can extend with " and ..."
                ' conditions.
                SQL = "Select * from ViewLeave where LeaveOrderNo<>0" & FrmP.SqlTypefrm & " Order By LeaveOrderNo "
            ElseIf FrmP.PrintOpID = "3" Then
                SQL = "Select * from ViewLeave where EmployeeCode=" & SqlText(CmbEmpNo.Text) & FrmP.SqlTypefrm & " Order By LeaveOrderNo "
            End If
            Dim ReportName As String = ""
            If UCase(currentLanguage) = UCase("ar-Sa") Then
                'Arobic
                ReportName = Application.StartupPath & "\RbtLeaveOrder.rpt"
            ElseIf UCase(currentLanguage) = UCase("en-Us") Then
                'English
                ReportName = Application.StartupPath & "\RbtLeaveOrderEng.rpt"
            End If
            Dim r As New Reports.ClsReport
            r.SetvaluesForReport(SQL, dst, ReportName, "ViewLeave")
            Dim Frm As New Reports.FrmMainReport
            Frm.Show()

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Lets through Enter (13), NUL (0), Backspace (8) and characters IsNumeric accepts, such as
    ''' digits; anything else is swallowed. TxtOrderNo is also handled by TxtContNo_KeyPress, which
    ''' applies the same rule.
    ''' </summary>
    Private Sub TxtBranchPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMobile.KeyPress, TxtOrderNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Refills the grid with the selected employee's orders from ViewLeave, then blanks the entry
    ''' fields, so each caller (employee change, save, update, delete) ends with no order showing.
    ''' </summary>
    Private Sub LoadLeave()
        Dim LeaveTypeNameAr As String = ""
        If UCase(currentLanguage) = UCase("ar-Sa") Then
            'Arobic
            LeaveTypeNameAr = "LeaveTypeNameAr"
        Else
            LeaveTypeNameAr = "LeaveTypeNameEn"
        End If
        ' The language picks which name column is read, but it is always aliased LeaveTypeNameAr,
        ' so the grid column name stays the same in both languages.
        Ad = New SqlDataAdapter("Select LeaveOrderNo," & LeaveTypeNameAr & " as LeaveTypeNameAr,LeaveStart,LeaveEnd,Mobile,CountDayLeave,CountDayLeaveWork,LeaveDone from ViewLeave where EmployeeCode =@EmployeeCode", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@EmployeeCode", CmbEmpNo.Text)
        cmd = New SqlCommandBuilder(Ad)
        ' Clearing the shared table before Fill avoids appending the new employee's rows to the
        ' previous ones.
        Tb.Clear()
        Ad.Fill(Tb)
        DataGridView1.DataSource = Tb
        CLEARDATA()

    End Sub
    ''' <summary>
    ''' Mirrors each child of a top-level panel horizontally inside its panel: new left = panel
    ''' width - (left + width), so in a 500-wide panel a control at left 20 and width 100 moves to
    ''' left 380. Nested containers and controls directly on the form keep their positions.
    ''' </summary>
    Sub flipflop()
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is Panel Then
                For Each ctl2 As Control In ctl.Controls
                    ctl2.Location = New Point(Val(ctl.Width - (ctl2.Left + ctl2.Width)), ctl2.Top)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Selects the grid row whose LeaveOrderNo equals It and returns that row's index as a string.
    ''' </summary>
    Function MoveRecord(ByVal It As String) As String
        Try
            MoveRecord = ""

            For Each Row As DataGridViewRow In DataGridView1.Rows
                ' The cell value is compared with the string It; under VB late binding a numeric
                ' cell and numeric text compare as numbers.
                If Row.Cells("LeaveOrderNo").Value = It Then
                    MoveRecord = Row.Cells("LeaveOrderNo").RowIndex.ToString
                    Exit For
                End If
            Next

            ' Column 1 of the found row becomes current; when no row matched, MoveRecord is still
            ' "" and CInt throws, which the Catch turns into an empty return.
            DataGridView1.CurrentCell = DataGridView1.Item(1, CInt(MoveRecord))

        Catch ex As Exception
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' When FYear is True, New, Edit, Delete, Save and Undo are disabled, so only printing and exit
    ''' stay available.
    ''' </summary>
    Sub ArchiveFiles()

        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False

            BtnDelete.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Fills the leave type combo and two employee combos, one showing codes and one showing names
    ''' in the current language, with the code as the value in both.
    ''' </summary>
    Sub FillComboBoxes()
        Dim S As String

        Dim DS As New DataSet
        If UCase(currentLanguage) = UCase("ar-Sa") Then
            'ARABIC
            S = "SELECT LeaveTypeID,LeaveTypeNameAr,LeaveTypeNameEn FROM LeaveType"
        Else
            S = "SELECT LeaveTypeID,LeaveTypeNameEn,LeaveTypeNameAr FROM LeaveType"
        End If


        ' The "2" argument is passed as given to filldataset along with the language-specific
        ' select.
        Clsmain.filldataset(CmTypeLeave, DS, S, "2")

        ' Both employee combos read ViewEmployessStatus with the same "Active" and 0 arguments, so
        ' they list the same employees.
        Clsmain.FILLCOMBOBOX6("ViewEmployessStatus", "EmployeeCode", "EmployeeCode", "Active", 0, CmbEmpNo)
        If UCase(currentLanguage) = UCase("ar-Sa") Then
            'Arobic
            Clsmain.FILLCOMBOBOX6("ViewEmployessStatus", "EmployeeNameA", "EmployeeCode", "Active", 0, CmbEmpName)
        Else
            'seng  ViewEmployees
            Clsmain.FILLCOMBOBOX6("ViewEmployessStatus", "EmployeeNameE", "EmployeeCode", "Active", 0, CmbEmpName)
        End If

    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        Call BTNADDRECORD()
    End Sub

    ''' <summary>
    ''' Prepares a new order: X = False makes Save insert, the fields are cleared, and the next
    ''' order number from MaxRecordC2 is placed in the order number field.
    ''' </summary>
    Public Sub BTNADDRECORD()
        X = False
        CLEARDATA()
        ' Edit state is entered before the dates are set below, so their TextChanged handlers see
        ' Save enabled and recompute the day counts.
        BtnEnableFalse()
        TxtOrderNo.Text = Clsmain.MaxRecordC2("LeaveOrder", "LeaveOrderNo")
        ' Leaves the leave type at 0, which Validations refuses until a real type is chosen.
        CmTypeLeave.SelectedValue = 0


        ChRe.Checked = False
        ' ChkLeave was just enabled or disabled by BtnEnableFalse according to permission 256, so
        ' only users who hold it start a new order with the box checked.
        ChkLeave.Checked = ChkLeave.Enabled


        ' Start, order and end dates all start at today, so the day count comes out as 1 minus the
        ' GetLeaveWeek value for today.
        DTLeaveStart.Text = Format(Now, "yyyy/MM/dd")
        DtOrder.Text = Format(Now, "yyyy/MM/dd")
        DTPLeaveEnd.Text = Format(Now, "yyyy/MM/dd")
        ' Always set in year-first form, even when CalnderID has set a month-first CustomFormat.
        DtTypePayment.Text = Format(Now, "yyyy/MM")
        CmbTypePayment.SelectedIndex = 0
        CmTypeLeave.Focus()


    End Sub


    ';''''''''''''''' Search Buttons 
    Private Sub CmbEmpNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbEmpNo.KeyUp, BtnBrowse.KeyUp, CmbEmpName.KeyUp
        On Error Resume Next
        ' Enter moves focus to the next field in the entry order; On Error Resume Next ignores any
        ' error from the focus call.
        Select Case e.KeyCode
            Case Keys.Enter
                CmTypeLeave.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Shows the name for the selected code in the current language and reloads the grid for that
    ''' employee; errors are ignored.
    ''' </summary>
    Private Sub CmbEmpNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbEmpNo.SelectedIndexChanged
        Try
            If UCase(currentLanguage) = UCase("ar-Sa") Then
                'Arobic
                CmbEmpName.Text = Clsmain.GetEnter4("ViewEmployessStatus", "EmployeeNameA", "EmployeeCode", CmbEmpNo.Text)
            Else
                'seng  ViewEmployees
                CmbEmpName.Text = Clsmain.GetEnter4("ViewEmployessStatus", "EmployeeNameE", "EmployeeCode", CmbEmpNo.Text)
            End If
            LoadLeave()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reverse lookup of SelectedIndexChanged above: the chosen name finds its employee code, then
    ''' the grid reloads; setting the code combo's text can also trigger that combo's own handler.
    ''' </summary>
    Private Sub CmbEmpName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbEmpName.SelectionChangeCommitted

        Try
            If UCase(currentLanguage) = UCase("ar-Sa") Then
                'Arobic
                CmbEmpNo.Text = Clsmain.GetEnter4("ViewEmployessStatus", "EmployeeCode", "EmployeeNameA", CmbEmpName.Text)
            Else
                'seng  ViewEmployees
                CmbEmpNo.Text = Clsmain.GetEnter4("ViewEmployessStatus", "EmployeeCode", "EmployeeNameE", CmbEmpName.Text)
            End If
            LoadLeave()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The same key filter as TxtBranchPhone_KeyPress, applied to the two day-count fields and the
    ''' order number field.
    ''' </summary>
    Private Sub TxtContNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNoLeave.KeyPress, TxtLeaveNotWork.KeyPress, TxtOrderNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Any failure, such as a click when no row is current, is ignored.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            Call ShowConData(DataGridView1.CurrentRow.Cells("LeaveOrderNo").Value)


        Catch ex As Exception
        End Try
    End Sub
    Private Sub ChRe_CheckedChanged(sender As Object, e As EventArgs) Handles ChRe.CheckedChanged
        CheckReLeave()
    End Sub
    ''' <summary>
    ''' The work print button is enabled only in browse state and only when ChRe is checked; in edit
    ''' state it is always disabled.
    ''' </summary>
    Sub CheckReLeave()
        If BtnSave.Enabled = False Then
            If ChRe.Checked = True Then
                btnPrintWork.Enabled = True
            Else
                btnPrintWork.Enabled = False
            End If
        Else
            btnPrintWork.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Acts only while editing: checking enables Panel2, unchecking disables it and also clears
    ''' ChRe, whose handler then updates the work print button.
    ''' </summary>
    Private Sub ChkLeave_CheckedChanged(sender As Object, e As EventArgs) Handles ChkLeave.CheckedChanged
        Try
            If BtnSave.Enabled = True Then
                If ChkLeave.Checked = True Then
                    Panel2.Enabled = True
                Else
                    Panel2.Enabled = False
                    ChRe.Checked = False
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Public Sub BTNFINDRECORD()


    End Sub

    Private Sub BtnDetails_Click(sender As Object, e As EventArgs)
        Call BTNFINDRECORD()
    End Sub

    ''' <summary>
    ''' Opens FrmSearchData modally with Frm = 9 and copies the returned NOR into the employee code
    ''' combo unless it is "0".
    ''' </summary>
    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        Dim FrmS As New FrmSearchData
        FrmS.Frm = 9
        FrmS.ShowDialog()
        If FrmS.NOR = "0" Then
        Else
            CmbEmpNo.Text = FrmS.NOR
        End If
    End Sub

    Private Sub CmbEmpName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbEmpName.SelectedIndexChanged
    End Sub

    Private Sub DTLeaveStart_KeyUp(sender As Object, e As KeyEventArgs) Handles DTLeaveStart.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DTPLeaveEnd.Focus()
        End Select
    End Sub

    Private Sub DTLeaveStart_Leave(sender As Object, e As EventArgs) Handles DTLeaveStart.Leave

    End Sub

    Private Sub DTPLeaveEnd_KeyUp(sender As Object, e As KeyEventArgs) Handles DTPLeaveEnd.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtMobile.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Shared by the three date pickers; it recomputes both day counts only while editing, so
    ''' loading an order in browse state leaves the stored counts untouched.
    ''' </summary>
    Private Sub DTLeaveStart_TextChanged(sender As Object, e As EventArgs) Handles DTLeaveStart.TextChanged, DTPLeaveEnd.TextChanged, DtRetLeave.TextChanged
        If btnSave.Enabled = True Then
            Dim LWorkVecw As Integer = "0"
            Dim LWorkReVec As Integer = "0"
            LWorkVecw = Clsmain.GetLeaveWeek(DTPLeaveEnd.Text)
            ' Days counted inclusively minus the GetLeaveWeek value of the end date: start and end
            ' four days apart give 4 + 1 = 5, and 4 if GetLeaveWeek returns 1.
            TxtNoLeave.Text = DateDiff("D", Format(CDate(DTLeaveStart.Text), "yyyy/MM/dd"), Format(CDate(DTPLeaveEnd.Text), "yyyy/MM/dd")) + 1 - LWorkVecw

            ' The return date minus one day is passed to GetLeaveWeek, so the day before the
            ' return is the one tested.
            LWorkReVec = Clsmain.GetLeaveWeek(DateAdd("D", -1, Format(CDate(DtRetLeave.Text), "yyyy/MM/dd")))
            ' Days strictly between end and return, minus that value: with the return three days
            ' after the end, 3 - 1 = 2, and 1 if GetLeaveWeek returned 1.
            TxtLeaveNotWork.Text = DateDiff("D", Format(CDate(DTPLeaveEnd.Text), "yyyy/MM/dd"), Format(CDate(DtRetLeave.Text), "yyyy/MM/dd")) - 1 - LWorkReVec
        End If
    End Sub
    Private Sub TxtNoLeave_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNoLeave.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DTLeaveStart.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Typing a day count drives the dates: the end becomes start + (days - 1) and the return start
    ''' + days, which in turn fires the recomputation in DTLeaveStart_TextChanged.
    ''' </summary>
    Private Sub TxtNoLeave_Leave(sender As Object, e As EventArgs) Handles TxtNoLeave.Leave
        If BtnSave.Enabled = True Then
            DTPLeaveEnd.Text = DateAdd("D", Val(TxtNoLeave.Text) - 1, Format(CDate(DTLeaveStart.Text), "yyyy/MM/dd"))
            ' With 5 days, the end lands four days after the start and the return five days after
            ' it.
            DtRetLeave.Text = DateAdd("D", Val(TxtNoLeave.Text), Format(CDate(DTLeaveStart.Text), "yyyy/MM/dd"))
        End If
        ' The amount is refreshed for any payment choice other than 0, using the new day count.
        If CmbTypePayment.SelectedIndex <> 0 Then
            GetAmountAbseDays()
        End If
    End Sub
    Private Sub BtnPrintWork_Click(sender As Object, e As EventArgs) Handles BtnPrintWork.Click
        BTNPRINTED1()
    End Sub
    ''' <summary>
    ''' Computes the payment amount as a daily rate times the day count: the rate is a sum of
    ''' dbo.PayrollDes values for the payment month divided by a day divisor.
    ''' </summary>
    Sub GetAmountAbseDays()
        Try
            Dim DayMoType As String = ""
            Dim CountDate2 As String = ""
            CountDate2 = Clsmain.GetAnyDays(DtTypePayment.Text, CalnderID)
            ' A DayMoType setting of 0 takes the divisor from GetAnyDays for the payment month;
            ' any other setting uses a fixed 30.
            If Clsmain.GetEnter2("SettingSystemHR", "DayMoType") = 0 Then
                DayMoType = CountDate2
            Else
                DayMoType = "30"
            End If
            Dim CountSelep As String = ""
            ' The payroll date is the month text plus the GetAnyDays day part, quoted by SqlText,
            ' as in BTNUPDATERECORD.
            Dim PayDate As String = SqlText(DtTypePayment.Text + "/" + CountDate2)
            Dim EmpCode As String = SqlText(CmbEmpNo.Text)
            ' Each payment choice sums a different set of PayrollDes codes: 1 alone, 1 to 5, 1 and
            ' 2, 1, 2 and 5, or 1 and 3; choice 0 matches no branch, leaving the rate empty.
            If CmbTypePayment.SelectedIndex = 1 Then
                CountSelep = Clsmain.MaxAccount("Select dbo.PayrollDes(EmployeeCode," + PayDate + ",'',1) as Net from EmployeesDetails where EmployeeCode =" + EmpCode + " ") / DayMoType

            ElseIf CmbTypePayment.SelectedIndex = 2 Then

                CountSelep = Clsmain.MaxAccount("Select dbo.PayrollDes(EmployeeCode," + PayDate + ",'',1) + dbo.PayrollDes(EmployeeCode," + PayDate + ",'',2) + dbo.PayrollDes(EmployeeCode," + PayDate + ",'',3) + dbo.PayrollDes(EmployeeCode," + PayDate + ",'',4) + dbo.PayrollDes(EmployeeCode," + PayDate + ",'',5)  as Net from EmployeesDetails where EmployeeCode =" + EmpCode + " ") / DayMoType
            ElseIf CmbTypePayment.SelectedIndex = 3 Then
                CountSelep = Clsmain.MaxAccount("Select dbo.PayrollDes(EmployeeCode," + PayDate + ",'',1) + dbo.PayrollDes(EmployeeCode," + PayDate + ",'',2) as Net from EmployeesDetails where EmployeeCode =" + EmpCode + " ") / DayMoType
            ElseIf CmbTypePayment.SelectedIndex = 4 Then
                CountSelep = Clsmain.MaxAccount("Select dbo.PayrollDes(EmployeeCode," + PayDate + ",'',1) + dbo.PayrollDes(EmployeeCode," + PayDate + ",'',2) + dbo.PayrollDes(EmployeeCode," + PayDate + ",'',5) as Net from EmployeesDetails where EmployeeCode =" + EmpCode + " ") / DayMoType
            ElseIf CmbTypePayment.SelectedIndex = 5 Then
                CountSelep = Clsmain.MaxAccount("Select dbo.PayrollDes(EmployeeCode," + PayDate + ",'',1) + dbo.PayrollDes(EmployeeCode," + PayDate + ",'',3) as Net from EmployeesDetails where EmployeeCode =" + EmpCode + " ") / DayMoType
            End If
            ' An empty rate gives Val 0, so the amount is 0; otherwise, for example, a sum of 3000
            ' over a divisor of 30 gives 100 a day, and 5 days give 500, rounded to two decimals.
            TxtAmount.Text = Math.Round(Val(Val(CountSelep) * Val(TxtNoLeave.Text)), 2)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Wraps a value in single quotes for splicing into SQL text and doubles any quote inside, so
    ''' a'b becomes 'a''b'; Nothing becomes ''.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then value = ""
        Return "'" & value.Replace("'", "''") & "'"
    End Function
    Private Sub CmbTypePayment_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypePayment.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtAmount.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Only a user's commit triggers the recalculation; choice 0 gives an amount of 0.
    ''' </summary>
    Private Sub CmbTypePayment_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbTypePayment.SelectionChangeCommitted
        GetAmountAbseDays()
    End Sub

    Private Sub CmTypeLeave_KeyUp(sender As Object, e As KeyEventArgs) Handles CmTypeLeave.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtNoLeave.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' A leave type without ChLeaveYear locks Panel5 and the payment combo and resets the payment
    ''' to choice 0, which while editing also zeroes and locks the amount; errors are ignored.
    ''' </summary>
    Private Sub CmTypeLeave_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmTypeLeave.SelectionChangeCommitted
        Try
            If Clsmain.GetEnter4("LeaveType", "ChLeaveYear", "LeaveTypeID", CmTypeLeave.SelectedValue) = False Then
                Panel5.Enabled = False
                CmbTypePayment.Enabled = False
                CmbTypePayment.SelectedIndex = 0
            Else
                Panel5.Enabled = True
                CmbTypePayment.Enabled = True
            End If

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Changing the payment month recomputes the amount only while editing and only when some days
    ''' are entered.
    ''' </summary>
    Private Sub DtTypePayment_ValueChanged(sender As Object, e As EventArgs) Handles DtTypePayment.ValueChanged
        If BtnSave.Enabled = True Then
            If Val(TxtNoLeave.Text) > 0 Then
                GetAmountAbseDays()
            End If
        End If
    End Sub

    ''' <summary>
    ''' While editing, choice 0 forces the amount to 0 and makes it read-only; any other choice
    ''' makes it editable without changing it.
    ''' </summary>
    Private Sub CmbTypePayment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypePayment.SelectedIndexChanged
        If BtnSave.Enabled = True Then


            If CmbTypePayment.SelectedIndex = 0 Then
                TxtAmount.Text = 0
                TxtAmount.ReadOnly = True
            Else
                TxtAmount.ReadOnly = False
            End If
        End If
    End Sub

    Private Sub TxtAddress_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtAddress.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtNote.Focus()
        End Select
    End Sub

    Private Sub TxtAddress_TextChanged(sender As Object, e As EventArgs) Handles TxtAddress.TextChanged

    End Sub

    Private Sub TxtMobile_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtMobile.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtAddress.Focus()
        End Select
    End Sub

    Private Sub TxtMobile_TextChanged(sender As Object, e As EventArgs) Handles TxtMobile.TextChanged

    End Sub

    Private Sub TxtNote_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNote.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ChkLeave.Focus()
        End Select
    End Sub

    Private Sub TxtNote_TextChanged(sender As Object, e As EventArgs) Handles TxtNote.TextChanged

    End Sub

    ''' <summary>
    ''' Enter goes to the return date when it is visible; otherwise to the payment combo, or
    ''' straight to Save when the payment combo is disabled.
    ''' </summary>
    Private Sub ChRe_KeyUp(sender As Object, e As KeyEventArgs) Handles ChRe.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If DtRetLeave.Visible = True Then
                    DtRetLeave.Focus()
                Else
                    If CmbTypePayment.Enabled = False Then
                        BtnSave.Focus()
                    Else
                        CmbTypePayment.Focus()
                    End If
                End If
        End Select
    End Sub

    Private Sub ChkLeave_KeyUp(sender As Object, e As KeyEventArgs) Handles ChkLeave.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ChRe.Focus()
        End Select
    End Sub
    Private Sub TxtAmount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtAmount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub

    Private Sub CmTypeLeave_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmTypeLeave.SelectedIndexChanged

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DtRetLeave_ValueChanged(sender As Object, e As EventArgs) Handles DtRetLeave.ValueChanged

    End Sub
End Class
