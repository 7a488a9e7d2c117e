' Builds, checks, saves, edits, deletes and undoes journal-entry documents, each a header row in
' MoveGaid plus one detail row per line of DGVINVOICE. The shared flag X steers the flow:
' NEWRECORD and NEWRECORD1 set it False so the next save inserts, BTNEDITRECORD sets it True so
' the next save deletes the stored header through Delete_MoveGaid and writes it back.
' BTNEDITRECORD also keeps DateBefer, AmountBefer and RecordBefer for the audit call that
' SaveRecord makes. Saving runs BTNSAVEANDUPDATERECORD, then Validations, which refreshes the
' totals through SUMTotal, then SaveRecord, which writes the header and all lines in one SQL
' transaction.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports Classes
Imports Classes.Clsmain

Partial Public Class FrmMovementsEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the form for a new entry: X False makes the next save an insert, the controls and Tb
    ''' are emptied, the ID and entry number are refilled, the current time and date are stamped,
    ''' and the combos and cost center are set to their defaults.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            X = False
            CLEARDATA()
            Tb.Clear()
            TxtID.Text = MaxRecord2("MoveGaid", "MoveID")


            ' When GaidSerialNo is "True", numbering comes from ViewMovementsEntry filtered also
            ' by GaneralType 16; otherwise it comes from MoveGaid filtered only by branch and
            ' financial year.
            If GaidSerialNo = "True" Then

                TxtEntryNo.Text = MaxRecord8("ViewMovementsEntry", "MoveCode", "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", "16")
            Else
                TxtEntryNo.Text = MaxRecord6("MoveGaid", "MoveCode", "BranchID", BranchID, "FinancialID", FinancialID)
            End If
            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            DTDocNo.Text = DTInvoice.Text
            ' Leaving the number editable has two effects: Validations then checks it for
            ' duplicates, and SaveRecord keeps the typed value instead of fetching a new one.
            TxtEntryNo.ReadOnly = False

            BtnEnableFalse()
            CmbAccountName.Text = ""
            CmbAccountName.SelectedValue = "0"
            CmbGaidType.SelectedIndex = 2
            TxtEntryNo.Focus()
            TxtEntryNo.SelectAll()
            CmbCostCenter.SelectedValue = 0
            TxtCenterNo.Text = 0
            TxtGT.Text = 16
            ChPost.Checked = False


            PostGaid(UserLoginID)

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Same as NEWRECORD but without CLEARDATA, Tb.Clear or the CmbGaidType reset, so the lines
    ''' already in the grid stay and can be saved as a new document under a fresh ID and number.
    ''' </summary>
    Private Sub NEWRECORD1()
        Try
            X = False

            TxtID.Text = MaxRecord2("MoveGaid", "MoveID")


            If GaidSerialNo = "True" Then

                TxtEntryNo.Text = MaxRecord8("ViewMovementsEntry", "MoveCode", "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", "16")

            Else
                TxtEntryNo.Text = MaxRecord6("MoveGaid", "MoveCode", "BranchID", BranchID, "FinancialID", FinancialID)
            End If

            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            DTDocNo.Text = DTInvoice.Text

            TxtEntryNo.ReadOnly = False
            BtnEnableFalse()
            CmbAccountName.Text = ""
            CmbAccountName.SelectedValue = "0"


            TxtEntryNo.Focus()
            TxtEntryNo.SelectAll()
            CmbCostCenter.SelectedValue = 0
            TxtCenterNo.Text = 0
            TxtGT.Text = 16
            ChPost.Checked = False


            ' The kept lines are stamped with type 16 and, if the user agrees, today's date,
            ' before PostGaid runs.
            RepetDataDocuments()
            PostGaid(UserLoginID)

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' Asks the question once for the whole grid. A Yes sets every row's DateGr to today in
    ''' yyyy/MM/dd form, while GaneralType becomes 16 on every row either way. Any exception ends
    ''' the loop with no message, leaving rows already visited changed.
    ''' </summary>
    Public Sub RepetDataDocuments()
        Try
            Dim RDD As Boolean = False
            If MessageBox.Show(GetMsg("ChangeDateDocuments"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
                RDD = True
            End If
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If RDD Then
                    row.Cells("DateGr").Value = Format(Now, "yyyy/MM/dd")

                End If
                row.Cells("GaneralType").Value = 16
            Next

        Catch ex As Exception

        End Try
    End Sub
    Private Sub CLEARDATA()
        Dim CTR As Control
        ' Me.Controls holds only the form's direct children, so the loop does not reach text or
        ' combo boxes inside containers; the three named controls are cleared explicitly whatever
        ' their parent.
        For Each CTR In Me.Controls
            If TypeOf CTR Is TextBox Or TypeOf CTR Is ComboBox Then
                CTR.Text = ""
            End If
        Next
        CmbAccountName.Text = ""
        TxtAccountNo.Text = ""
        TxtCenterNo.Text = ""
    End Sub
    Private Sub SUMTotal()
        'debit,credit,total,net
        TxtDebitNet.Text = 0
        TxtCreditNet.Text = 0

        For Each row As DataGridViewRow In DGVINVOICE.Rows
            TxtDebitNet.Text = Val(row.Cells("DebitLocal").Value) + Val(TxtDebitNet.Text)
            TxtCreditNet.Text = Val(row.Cells("CreditLocal").Value) + Val(TxtCreditNet.Text)
        Next

        ' The difference is rounded to 3 decimals before formatting, e.g. 10.0004 - 10 gives 0.
        TxtDifBalance.Text = Math.Round(Val(TxtDebitNet.Text) - Val(TxtCreditNet.Text), 3)

        TxtDebitNet.Text = GetDis(Val(TxtDebitNet.Text))
        TxtCreditNet.Text = GetDis(Val(TxtCreditNet.Text))
        TxtDifBalance.Text = GetDis(Val(TxtDifBalance.Text))

        ' Rows.Count counts every grid row, including the placeholder row when the grid shows one.
        TxtNo.Text = DGVINVOICE.Rows.Count
    End Sub

    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    Private Sub BTNSAVEANDUPDATERECORD()
        ' A save needs both a passing Validations and at least one row in the grid.
        If Validations() = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                SaveRecord()
            Else
                MessageBox.Show(GetMsg("AccLessNoN"), GetMsg("HeaderRepN"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' A delete needs a loaded ID and a Yes answer. Then the user either holds permission 581 or
    ''' passes FrmConfimPasswordPIN with a nonzero P; P = 0 cancels.
    ''' </summary>
    Private Sub DELETERECORDmESSGE()
        If TxtID.Text <> "" Then
            If MessageBox.Show(GetMsg("DeleteDocN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
                If Not ClsPer.HasPermission(PermissionString, 581) Then
                    Dim FRMFRMConfimPasswordPIN As New FrmConfimPasswordPIN
                    FRMFRMConfimPasswordPIN.ShowDialog()
                    If FRMFRMConfimPasswordPIN.P = 0 Then
                        Exit Sub
                    End If
                End If

                DeleteRecord()
            End If
        Else
            MessageBox.Show(GetMsg("GaidDeleteN"), GetMsg("HeaderRepN"))
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub
    'Delete All Record 
    Private Sub DeleteRecord()
        Dim n As Integer
        Dim committed As Boolean = False
        ' Removes the lines and then the header inside one transaction, so a failure on any
        ' statement rolls back every delete already made.
        Using con As New SqlConnection(SqlConstring)
            con.Open()
            Using sqlTran As SqlTransaction = con.BeginTransaction
                Using cmd As New SqlCommand
                    With cmd
                        .Connection = con
                        .Transaction = sqlTran
                        .CommandType = CommandType.Text
                        Try

                            .Parameters.Clear()
                            .CommandText = "Delete from MoveGaidDetails    Where  ID=@ID"
                            .Parameters.Add("@ID", SqlDbType.Int).Direction = ParameterDirection.Input

                            ' Only detail rows present in the grid are deleted, each by its own ID
                            ' cell; the new-row placeholder is skipped because its ID cell holds
                            ' no value.
                            For Each row As DataGridViewRow In DGVINVOICE.Rows
                                If Not row.IsNewRow Then
                                    .Parameters(0).Value = row.Cells("ID").Value.ToString
                                    n = .ExecuteNonQuery
                                End If
                            Next

                            .Parameters.Clear()
                            .CommandText = "Delete from MoveGaid   Where  MoveID=@MoveID"
                            .Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(0).Value = TxtID.Text
                            n = .ExecuteNonQuery

                            sqlTran.Commit()
                            ' The flag is set right after Commit so that an error in the logging
                            ' or list refresh below does not call Rollback on a finished
                            ' transaction, which would throw.
                            committed = True
                            ' The amount and row count sent to the log are read from the form
                            ' before BTNLASTRECORD runs.
                            SaveAllTransferDoc("حذف سند قيد", 35, 2, TxtEntryNo.Text, BranchID, GetDisNo(TxtDebitNet.Text), 0, DGVINVOICE.Rows.Count, 0, DTInvoice.Text, "")

                            FILLCOMBOBOXUSER6("MoveGaid", "MoveCode", "MoveID", "BranchID", BranchID, LisNo, "", PermissionString)
                            BTNLASTRECORD()
                            Beep()
                        Catch ex As Exception
                            If Not committed Then sqlTran.Rollback()
                            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
                        End Try
                    End With
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' One transaction writes the header through Insert_MoveGaid and every line through
    ''' Insert_MoveGaidDetail. In edit mode (X True) the stored document is first removed through
    ''' Delete_MoveGaid under the same MoveID. In new mode the ID is refetched, and the entry number
    ''' too when the field is read-only.
    ''' </summary>
    Sub SaveRecord()
        Dim n As Integer
        Dim committed As Boolean = False
        Using con As New SqlConnection(SqlConstring)
            con.Open()
            Using sqlTran As SqlTransaction = con.BeginTransaction
                Using cmd As New SqlCommand
                    With cmd
                        .Connection = con
                        .Transaction = sqlTran
                        .CommandType = CommandType.StoredProcedure
                        Try

                            If X = True Then
                                .Parameters.Clear()
                                .CommandText = "Delete_MoveGaid"
                                .Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters(0).Value = TxtID.Text
                                n = .ExecuteNonQuery
                            ElseIf X = False Then

' Retry target: a new auto-numbered entry whose header insert reports no affected rows jumps back
' here to fetch a fresh ID and number inside the same transaction.
Start1:
                                TxtID.Text = MaxRecord2("MoveGaid", "MoveID")
                                If TxtEntryNo.ReadOnly = True Then
                                    TxtEntryNo.Text = MaxRecord6("MoveGaid", "MoveCode", "BranchID", BranchID, "FinancialID", FinancialID)
                                End If
                            End If
                            .Parameters.Clear()
                            .CommandText = "Insert_MoveGaid"
                            ' Parameters are filled by position, so each Add must stay in the same
                            ' order as the index used on the next line (0 to 11).
                            .Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(0).Value = TxtID.Text
                            .Parameters.Add("@MoveCode", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(1).Value = TxtEntryNo.Text
                            .Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(2).Value = BranchID
                            .Parameters.Add("@TimeGa", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(3).Value = TxtTime.Text
                            .Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(4).Value = DTInvoice.Text
                            .Parameters.Add("@MoveGaidType", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(5).Value = CmbGaidType.SelectedValue
                            .Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                            .Parameters(6).Value = False
                            .Parameters.Add("@UserID ", SqlDbType.Int).Direction = ParameterDirection.Input
                            ' New entries record the current user. Edits keep UserOldNo when
                            ' ChangeUserNo is "True", otherwise they also record the current user.
                            If Not X Then
                                .Parameters(7).Value = UserLoginID
                            Else
                                If ChangeUserNo = "True" Then
                                    .Parameters(7).Value = UserOldNo
                                Else
                                    .Parameters(7).Value = UserLoginID
                                End If
                            End If
                            .Parameters.Add("@DebitGaid", SqlDbType.Money).Direction = ParameterDirection.Input
                            .Parameters(8).Value = GetDisNo(TxtDebitNet.Text)

                            .Parameters.Add("@CreditGaid", SqlDbType.Money).Direction = ParameterDirection.Input
                            .Parameters(9).Value = GetDisNo(TxtCreditNet.Text)
                            .Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters(10).Value = FinancialID
                            .Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            ' CalnderID 0 fills DateHi through ConvertDateCalendarH; any other
                            ' value uses ConvertDateCalendarG. The detail loop below makes the
                            ' same choice for each row.
                            If CalnderID = 0 Then
                                .Parameters(11).Value = ConvertDateCalendarH(DTInvoice.Text)
                            Else
                                .Parameters(11).Value = ConvertDateCalendarG(DTInvoice.Text)
                            End If

                            n = .ExecuteNonQuery
                            ' For a new entry with a typed number, Exit Sub leaves the Using
                            ' blocks, and disposing the uncommitted transaction rolls it back, so
                            ' nothing is saved and no message appears. In edit mode a zero count
                            ' does not stop the save.
                            If n <= 0 Then

                                If X = False Then

                                    If TxtEntryNo.ReadOnly = True Then
                                        GoTo Start1
                                    End If
                                    Exit Sub
                                End If
                            End If

                            ' Every line is linked to the header through TxtID. Cell values are
                            ' read with ToString, so an empty cell raises an exception that the
                            ' Catch below turns into a rollback of the whole document. Val turns
                            ' amounts such as "12.5" into 12.5 and an empty string into 0.
                            For Each row As DataGridViewRow In DGVINVOICE.Rows
                                If Not row.IsNewRow Then
                                    .Parameters.Clear()
                                    .CommandText = "Insert_MoveGaidDetail"
                                    .Parameters.Add("@MovementID", SqlDbType.Int).Direction = ParameterDirection.Input
                                    .Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                    .Parameters.Add("@DocNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                    .Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                                    .Parameters.Add("@Details", SqlDbType.NText).Direction = ParameterDirection.Input
                                    .Parameters.Add("@DebitLocal", SqlDbType.Money).Direction = ParameterDirection.Input
                                    .Parameters.Add("@CreditLocal", SqlDbType.Money).Direction = ParameterDirection.Input
                                    .Parameters.Add("@GaneralType", SqlDbType.Int).Direction = ParameterDirection.Input
                                    .Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                                    .Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input

                                    .Parameters(0).Value = TxtID.Text
                                    .Parameters(1).Value = row.Cells("AccID").Value.ToString
                                    .Parameters(2).Value = row.Cells("DocNo").Value.ToString
                                    .Parameters(3).Value = row.Cells("DateGr").Value.ToString

                                    .Parameters(4).Value = row.Cells("Details").Value.ToString
                                    .Parameters(5).Value = Val(row.Cells("DebitLocal").Value.ToString)
                                    .Parameters(6).Value = Val(row.Cells("CreditLocal").Value.ToString)
                                    .Parameters(7).Value = Val(row.Cells("GaneralType").Value.ToString)
                                    If CalnderID = 0 Then
                                        .Parameters(8).Value = ConvertDateCalendarH(row.Cells("DateGr").Value.ToString)
                                    Else
                                        .Parameters(8).Value = ConvertDateCalendarG(row.Cells("DateGr").Value.ToString)

                                    End If

                                    .Parameters(9).Value = row.Cells("CostCenterID").Value.ToString

                                    n = .ExecuteNonQuery
                                End If
                            Next

                            sqlTran.Commit()
                            committed = True
                            ' n now holds the count from the last detail insert, or from the
                            ' header insert when the grid has no lines, and it alone decides
                            ' whether the steps below run.
                            If n > 0 Then
                                BtnNew.Focus()
                                TxtEntryNo.ReadOnly = True
                                BTNENABLEDTRUE()

                                ' A new entry logs an addition, refills the number list with the
                                ' new code and moves to the last record. An edit logs the before
                                ' and after values taken in BTNEDITRECORD, then reloads the same
                                ' number through ListNoShow.
                                If X = False Then
                                    SaveAllTransfer("إضافة سند قيد", 35, 0, TxtEntryNo.Text, BranchID)
                                    FILLCOMBOBOXUSER6("MoveGaid", "MoveCode", "MoveID", "BranchID", BranchID, LisNo, TxtEntryNo.Text, PermissionString)
                                    BTNLASTRECORD()
                                Else
                                    SaveAllTransferDoc("تعديل سند قيد", 35, 1, TxtEntryNo.Text, BranchID, GetDisNo(AmountBefer), GetDisNo(TxtDebitNet.Text), RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)

                                    LisNo.Text = TxtEntryNo.Text
                                    ListNoShow()
                                    GetDeleteOREdit()
                                End If
                                UpdateDoneGaid()
                                Beep()

                            End If
                        Catch ex As Exception
                            If Not committed Then sqlTran.Rollback()
                            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
                        End Try
                    End With
                End Using
            End Using
        End Using

    End Sub


    ''' <summary>
    ''' Redisplays the document named in LisNo, then refreshes the record count.
    ''' </summary>
    Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()

    End Sub

    ''' <summary>
    ''' Needs an entry number on screen, plus permission 581 or a PIN confirmation with a nonzero P.
    ''' X True makes the next save replace the stored document. The current date, debit total and
    ''' row count are kept as the before values for the edit log, then the line-entry fields are
    ''' reset.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtEntryNo.Text = "" Then
            MessageBox.Show(GetMsg("GaidEditN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If


        If Not ClsPer.HasPermission(PermissionString, 581) Then
            Dim FRMFRMConfimPasswordPIN As New FrmConfimPasswordPIN
            FRMFRMConfimPasswordPIN.ShowDialog()
            If FRMFRMConfimPasswordPIN.P = 0 Then
                Exit Sub
            End If
        End If

        X = True
        BtnEnableFalse()
        DGVINVOICE.Dock = DockStyle.Bottom

        DateBefer = DTInvoice.Text
        AmountBefer = TxtDebitNet.Text
        RecordBefer = DGVINVOICE.Rows.Count
        ClearText()
    End Sub

    ''' <summary>
    ''' Some failures only set the result to False and go on checking, so more than one message can
    ''' appear, e.g. number "A12" that is also a duplicate. A bad date, a date outside the year, or
    ''' unequal totals end the check at once.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True

        If Not IsNumeric(TxtEntryNo.Text) Then
            MessageBox.Show(GetMsg("GaidNoN"), GetMsg("HeaderRepN"))
            TxtEntryNo.Focus()
            Validations = False
        End If

        If IsDate(DTInvoice.Text) Then


        Else
            DTInvoice.Focus()
            Validations = False
            Exit Function
        End If
        ' Must run before the range check so that CLsYear holds the bounds of the current
        ' FinancialID.
        Call CLsYear.GetFinancialYear(FinancialID)
        If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
            MessageBox.Show(GetMsg("DateNotInYearN"), GetMsg("HeaderRepN"))
            DTInvoice.Focus()
            Validations = False
            Exit Function
        End If


        ' The duplicate search runs only when the number is editable; GetCount7 must return the
        ' string "0" for the number to count as unused.
        If TxtEntryNo.ReadOnly = True Then
        ElseIf GetCount7("MoveGaid", "BranchID", BranchID, "FinancialID", FinancialID, "MoveCode", TxtEntryNo.Text) = "0" Then

        Else
            MessageBox.Show(GetMsg("GaidFoundN"), GetMsg("HeaderRepN"))
            TxtEntryNo.Focus()
            Validations = False
        End If
        ' Totals are recomputed from the grid first, so the balance check never uses stale values.
        ' Example: debit 150 against credit 149.99 is rejected.
        SUMTotal()
        If Not Val(GetDisNo(TxtDebitNet.Text)) = Val(GetDisNo(TxtCreditNet.Text)) Then
            MessageBox.Show(GetMsg("DebitNotCreditN"), GetMsg("HeaderRepN"))
            Validations = False
            Exit Function
        End If

    End Function

    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub
    'Undo
    Private Sub BTNUNDORECORD()
        ' A Yes discards the on-screen changes without saving, returns to insert mode, re-enables
        ' the buttons and loads the last record.
        If MessageBox.Show(GetMsg("UndoDocNo"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
        End If
    End Sub
    Private Sub BtnUndo_Click(sender As System.Object, e As System.EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears the fields for the next line. When RepDis converts to True, DocNo, Note and the cost
    ''' center are kept, so several lines can share them. The line date always follows the document
    ''' date.
    ''' </summary>
    Sub ClearText()
        TxtCredit.Text = ""
        TxtDebit.Text = ""

        TxtGT.Text = 16
        If Not CBool(RepDis) Then
            TxtDocNo.Text = ""
            TxtNote.Text = ""
            CmbCostCenter.SelectedValue = 0
        End If

        CmbAccountName.Text = ""
        CmbAccountName.SelectedValue = "0"
        DTDocNo.Text = DTInvoice.Text

    End Sub
    ''' <summary>
    ''' Copies each row's AccID and CostCenterID values into its AccountName and CostCenter cells,
    ''' skipping the placeholder row.
    ''' </summary>
    Private Sub FillData()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Not row.IsNewRow Then
                row.Cells("AccountName").Value = row.Cells("AccID").Value
                row.Cells("CostCenter").Value = row.Cells("CostCenterID").Value
            End If
        Next
    End Sub

End Class
