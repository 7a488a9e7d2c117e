Imports System.Data.SqlClient

Public Class FrmCustomerGiftsPoints
    ''' <summary>
    ''' Shared helper for combo filling, localized messages, single-value lookups, record numbering
    ''' and audit logging; every database helper call on this form goes through it.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Evaluates numeric permission codes against the PermissionString loaded in the Shown handler;
    ''' every call before that string is set sees whatever value it held before.
    ''' </summary>
    Dim ClsPer As New Classes.ClsPermissions
    Dim ClsYear As New Classes.ClsFinancialYear
    ''' <summary>
    ''' Rebuilt on each grid load (FillGridAdju and BtnAddCustomer_Click) with the query whose
    ''' result is poured into TbD.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    ''' <summary>
    ''' Builder attached to Ad on each reload; GetSetting and SaveRecord declare their own local
    ''' cmd, which hides this field inside those methods.
    ''' </summary>
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' The one table the grid is bound to; it is cleared and refilled in place rather than
    ''' replaced, so the grid binding and any rows SaveRecord later walks always come from this
    ''' instance.
    ''' </summary>
    Dim TbD As New DataTable
    ''' <summary>
    ''' Set through GetTypeAddj before the form is shown; when it is "1" the Shown handler approves
    ''' the displayed document at once.
    ''' </summary>
    Dim adjuR As String = ""
    ''' <summary>
    ''' Points-per-unit ratio from SettingSystem, kept as text; the two Leave handlers convert
    ''' between points and amount with it, and "0" makes both conversions yield 0.
    ''' </summary>
    Dim DisPoint As String = "0"
    ''' <summary>
    ''' True means the next save rewrites an existing document (delete, then re-insert); False means
    ''' a new document is inserted. NEWRECORD and BTNUNDORECORD set it False, BTNEDITRECORD and
    ''' BTNDONEECORD set it True.
    ''' </summary>
    Dim X As Boolean = True
    ''' <summary>
    ''' The gift-type combo is filled with the name column of the current language; English also
    ''' mirrors the layout. GetSetting runs last so DisPoint and CalnderID are ready before any
    ''' Leave handler or save uses them.
    ''' </summary>
    Private Sub FrmCustomerGiftsPoints_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX6("MainDataDefault", "MDDName", "MDDValueNo", "MDDFrmValue", "15", " Order By MDDValueNo", CmbType)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX6("MainDataDefault", "MDDNameEng", "MDDValueNo", "MDDFrmValue", "15", " Order By MDDValueNo", CmbType)
            flipflop()
        End If
        GetSetting()
    End Sub
    ''' <summary>
    ''' Mirrors the horizontal position of each control sitting directly inside a top-level Panel:
    ''' new Left = panel width - (Left + Width). Example: panel 500 wide, control at Left 20 with
    ''' Width 100 moves to Left 380. Controls placed directly on the form or nested deeper than one
    ''' panel keep their position.
    ''' </summary>
    Sub flipflop()
        For Each c As Control In Me.Controls
            ' We need a reference to the same control
            Dim child = c
            child = Nothing
            ' Restrict to Panels only
            If TypeOf c Is Panel Then
                ' Loop through each child of the current control and flip its X coordinate
                For Each ctl As Control In c.Controls
                    ' We need a reference to the same control
                    Dim child2 = ctl
                    With child2
                        ' Reset the X coordinate: Parent Width - (Horizontal location of the end of the control _ 
                        '                            - Current control width)
                        .Location = New Point(CInt(Val(c.Width - (ctl.Left + ctl.Width))), ctl.Top)
                    End With
                    ' Clean up
                    child2 = Nothing
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' While Save is enabled the form is in new/edit mode, so closing asks for confirmation and any
    ''' answer other than Yes cancels the close. An exception here is swallowed and the close goes
    ''' ahead.
    ''' </summary>
    Private Sub FrmCustomerGiftsPoints_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If Me.BtnSave.Enabled = True Then
                If System.Windows.Forms.MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCustomerGiftsPoints_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Must run before BTNENABLEDTRUE, because SetThisFormPermissions inside it reads
        ' PermissionString to narrow the New/Edit/Delete buttons.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        Call BTNENABLEDTRUE()
        ' LisNo holds every InvoiceID and is the navigation list; its SelectedIndex is what
        ' first/previous/next/last move and what GetInvoiceShow loads.
        Clsmain.FILLCOMBOBOX4("CustomerGiftPoint", "InvoiceID", "InvoiceID", LisNo)
        ' A document number passed in through GetTypeAddj opens that document directly; otherwise
        ' the last one is shown. DocNoR is cleared afterwards so a later opening does not reuse
        ' it.
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            TxtInvoiceNo.Text = LisNo.SelectedValue
            Call GetInvoiceShow()

        Else
            Call BTNLASTRECORD()
        End If
        DocNoR = ""
        ' Runs after a document is displayed, so the approval in BTNDONEECORD saves the fields
        ' just loaded.
        If adjuR = "1" Then
            Call BTNDONEECORD()
        End If

    End Sub
    ''' <summary>
    ''' Reads only the first SettingSystem row; when the table is empty, CalnderID and DisPoint keep
    ''' their previous values. Val turns a non-numeric setting into 0.
    ''' </summary>
    Sub GetSetting()
        Using conn As New SqlClient.SqlConnection(SqlConstring)

            conn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT TypeCalendarNo,DisPoint FROM  SettingSystem", conn)

                Using drSET As SqlClient.SqlDataReader = cmd.ExecuteReader
                    If drSET.Read Then
                        CalnderID = Val(drSET("TypeCalendarNo"))
                        DisPoint = Val(drSET("DisPoint"))
                    End If
                End Using
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Copies the selected InvoiceID into the number box, loads header and customers, refreshes the
    ''' position label and navigation buttons, then applies ArchiveFiles last so its lock overrides
    ''' anything enabled earlier. Any exception leaves the form as far as it got.
    ''' </summary>
    Sub GetInvoiceShow()
        Try
            TxtInvoiceNo.Text = LisNo.SelectedValue
            Call LoadDispayInvoices()
            Call RecordCount()
            ArchiveFiles()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' When FYear is True the five editing buttons are switched off; BtnDone and BtnSendSMS are not
    ''' touched here.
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
    ''' Runs after BTNENABLEDTRUE has enabled New/Edit/Delete, so each one stays enabled only if its
    ''' permission code is granted.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        ' تعيين صلاحيات الأزرار بناءً على الصلاحية الرئيسية
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 826)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 827)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 828)
    End Sub
    ''' <summary>
    ''' Called by another form before this one is shown; both values are consumed and DocNoR is
    ''' cleared in the Shown handler.
    ''' </summary>
    Public Function GetTypeAddj(ByVal Addj As String, ByVal DocNo As String)
        adjuR = Addj
        DocNoR = DocNo

    End Function
    ''' <summary>
    ''' Loads the header row for the number in TxtInvoiceNo. If no row matches, the fields keep
    ''' their previous contents, but the customer grid and its colours are refreshed either way.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try

            Using ConnectDB As New SqlConnection(SqlConstring)
                ConnectDB.Open()
                Using comDisplayInv As New SqlCommand("Select * from CustomerGiftPoint where InvoiceID=@InvoiceID", ConnectDB)
                    comDisplayInv.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
                    Using drMain As SqlDataReader = comDisplayInv.ExecuteReader
                        If drMain.Read Then
                            TxtInvoiceNo.Text = drMain("InvoiceID").ToString
                            DTInvoice.Text = drMain("DateGr").ToString
                            TxtNameGift.Text = drMain("NameGif").ToString
                            ' CInt(Val(...)) turns an empty or non-numeric stored type into 0
                            ' instead of throwing.
                            CmbType.SelectedValue = CInt(Val(drMain("TypeGift").ToString))
                            TxtPointCount.Text = Val(drMain("PointCount").ToString)
                            TxtAmountPoint.Text = Math.Round(Val(drMain("PointDis").ToString), 2)
                            ' Remembered so that an edit save can keep the original creator when
                            ' ChangeUserNo is "True".
                            UserOldNo = drMain("UserID").ToString
                            Call PostGaid(drMain("UserID").ToString)
                            ' The bit column reads as "True"/"False" and converts to Boolean. An
                            ' approved document cannot be approved again but may be messaged; an
                            ' unapproved one may be approved but not messaged, each subject to its
                            ' permission code.
                            If drMain("Done").ToString Then
                                BtnDone.Enabled = False
                                BtnSendSMS.Enabled = ClsPer.HasPermission(PermissionString, 829)
                                LblPost.BackColor = Color.Green
                                LblPost.Text = Clsmain.GetMsg("Done")

                            Else
                                BtnDone.Enabled = ClsPer.HasPermission(PermissionString, 830)
                                BtnSendSMS.Enabled = False
                                LblPost.BackColor = Color.Red

                                LblPost.Text = Clsmain.GetMsg("NotDone")
                            End If

                        End If
                    End Using
                End Using
            End Using
            Call FillGridAdju()
            FillData()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Puts the creating user's name into the window title; nothing changes while the number box is
    ''' empty.
    ''' </summary>
    Sub PostGaid(UserIDR As String)
        Try
            If TxtInvoiceNo.Text <> "" Then

                Me.Text = Clsmain.GetMsg("CustomerOffersGifts") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)


            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Loads the document's customers from the view. AmountPoint = open + movement balance and
    ''' CurrentPoint = DisPoint × that balance, both rounded to 2 places. Example: DisPoint 10,
    ''' balances 12.5 and 3 give AmountPoint 15.5 and CurrentPoint 155.
    ''' </summary>
    Private Sub FillGridAdju()
        Ad = New SqlDataAdapter("Select ID,PoCustomerCardNo,PoCustomerMobile,PoCustomerName,Round(((Select isnull(DisPoint,0) from SettingSystem) * (PoOpenBalance+PoMoveBalance)),2) as CurrentPoint,Round(PoOpenBalance+PoMoveBalance,2) as  AmountPoint from View_CustomerGiftsPoint where InvoiceID =@InvoiceID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
        cmd = New SqlCommandBuilder(Ad)
        ' Clearing instead of creating a new table keeps the grid bound to TbD, which SaveRecord
        ' and the cell-click delete rely on.
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
    End Sub
    Private Sub BtnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrevious.Click
        Call BTNPREVIETRECORD()
    End Sub
    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        Call BTNNEXTRECORD()
    End Sub
    Private Sub BtnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLast.Click
        Call BTNLASTRECORD()
    End Sub
    ''' <summary>
    ''' Navigation only moves LisNo's index and reloads. RecordCount disables the buttons at either
    ''' end, so previous/next are not offered past the first or last item.
    ''' </summary>
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        Call GetInvoiceShow()
    End Sub
    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex -= 1
        Call GetInvoiceShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex += 1
        Call GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' On an empty list Count - 1 is -1, which clears the selection; GetInvoiceShow then finds no
    ''' document and RecordCount clears the fields.
    ''' </summary>
    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        Call GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' Shows the position as current-of-count and enables the backward buttons only above index 0
    ''' and the forward buttons only below the last index. Example: 3 items at index 0 shows 1 of 3,
    ''' with First/Previous off and Next/Last on. An empty list shows 0 of 0, disables all four and
    ''' clears the form.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim count, cur As Integer
            Dim benext As Boolean = False
            Dim befor As Boolean = False
            count = LisNo.Items.Count
            cur = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") & cur.ToString & Clsmain.GetMsg("ToN") & count.ToString
            If LisNo.SelectedIndex > 0 Then
                benext = True
            End If
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
                befor = True
            End If
            BtnFirst.Enabled = benext
            BtnPrevious.Enabled = benext
            BtnNext.Enabled = befor
            BtnLast.Enabled = befor

            If count = 0 Then

                Call CLEARDATA()
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFirst.Click
        Call BTNFIRSTRECORD()
    End Sub
    ''' <summary>
    ''' Locks navigation while a document is being created or edited, so moving away cannot discard
    ''' unsaved grid changes.
    ''' </summary>
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub
    ''' <summary>
    ''' Row index of the last clicked cell, as text; it is set only in edit mode and reset after a
    ''' deletion.
    ''' </summary>
    Dim DeleteROW As String = ""
    ''' <summary>
    ''' Grid rows can be removed only while Save is enabled, by clicking the Delete column and
    ''' confirming. FillData then recolours the remaining rows.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If BtnSave.Enabled = True Then
                DeleteROW = ""
                DeleteROW = e.RowIndex.ToString
                If e.ColumnIndex = Me.DGVINVOICE.Columns.Item("Delete").Index Then
                    If System.Windows.Forms.MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(Me.DGVINVOICE.Rows(CInt(DeleteROW)).DataBoundItem, DataRowView).Delete()

                        FillData()
                        DeleteROW = ""
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Handling this event stops the grid from showing its default data-error dialog; errors are
    ''' ignored.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' 0x100 and 0x104 are the Windows key-down and system-key-down messages. Each function key
    ''' mirrors a toolbar button and runs it only when that button is enabled, but the key is
    ''' reported handled (True) even when it is disabled. F4, F7 and F9–F11 fall through to the base
    ''' handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If msg.Msg = &H100 OrElse msg.Msg = &H104 Then

            Select Case keyData

                Case Keys.F2
                    If BtnNew.Enabled = True Then
                        Call NEWRECORD()
                    End If
                    Return True
                Case Keys.F3
                    If BtnEdit.Enabled = True Then
                        Call BTNEDITRECORD()
                    End If
                    Return True
                Case Keys.F5
                    If BtnSave.Enabled = True Then
                        Call BTNSAVEANDUPDATERECORD()
                    End If
                    Return True
                Case Keys.F6
                    If BtnUndo.Enabled = True Then
                        Call BTNUNDORECORD()
                    End If
                    Return True

                Case Keys.F8
                    If BtnDelete.Enabled = True Then
                        Call DELETERECORDmESSGE()
                    End If
                    Return True

                Case Keys.F12
                    If BtnDone.Enabled = True Then
                        Call BTNDONEECORD()
                    End If
                    Return True
                Case Keys.Escape
                    ' Exit is disabled in edit mode while Save is enabled, so Escape closes in
                    ' both modes; in edit mode the FormClosing prompt still asks first.
                    If BtnSave.Enabled = True OrElse BtnExit.Enabled Then
                        Me.Close()
                    End If
                    Return True
                Case Keys.F4

                Case Keys.F7

                Case Keys.F9

                Case Keys.F10

                Case Keys.F11

            End Select
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function
    ''' <summary>
    ''' Browse mode. Order matters: New/Edit/Delete are enabled and then narrowed by permissions,
    ''' inputs are disabled recursively, and the number box is made read-only. BtnDone stays off
    ''' until LoadDispayInvoices finds an unapproved document.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnUndo.Enabled = False
        BtnSave.Enabled = False

        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnDone.Enabled = False
        BtnDelete.Enabled = True
        BtnAddCustomer.Enabled = False
        Call BTNCONTRALTRUE()

        Call EnableFalseTextBox(Me)
        SetThisFormPermissions()

        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True


    End Sub
    ''' <summary>
    ''' New/edit mode: only Save, Undo and Add Customer are enabled, navigation is locked and every
    ''' text box and combo is enabled.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True

        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnDone.Enabled = False
        BtnDelete.Enabled = False
        BtnAddCustomer.Enabled = True
        BtnSendSMS.Enabled = False
        Call EnableTrueTextBox(Me)
        Call BTNCONTRALFALSE()

        ' Enabling a TextBox does not clear ReadOnly; without permission 733 the number box is
        ' forced read-only, which also makes SaveRecord fetch a fresh number for a new document.
        If ClsPer.HasPermission(PermissionString, 733) = "False" Then TxtInvoiceNo.ReadOnly = True
        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, 734)
    End Sub
    ''' <summary>
    ''' Depth-first over every descendant, so boxes nested in panels are reached; only TextBox and
    ''' ComboBox controls change, leaving date pickers, grid and buttons as they are.
    ''' </summary>
    Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = False
            End If
            If TypeOf (ctrl) Is ComboBox Then
                CType(ctrl, ComboBox).Enabled = False
            End If
        Next
    End Sub
    Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = True
            End If
            If TypeOf (ctrl) Is ComboBox Then
                CType(ctrl, ComboBox).Enabled = True
            End If
        Next
    End Sub
    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        Call NEWRECORD()
    End Sub
    ''' <summary>
    ''' X = False marks the coming save as an insert. The proposed number comes from MaxRecord2 and
    ''' today's date is entered; gift type defaults to value 1 and the title shows the current user
    ''' as creator.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            X = False
            Call CLEARDATA()
            ' The grid is emptied by clearing its bound table, so the new document starts with no
            ' customers.
            TbD.Clear()
            TxtInvoiceNo.Text = Clsmain.MaxRecord2("CustomerGiftPoint", "InvoiceID")
            DTInvoice.Text = Format(Now(), "yyyy/MM/dd")
            TxtInvoiceNo.ReadOnly = False
            BtnEnableFalse()
            TxtInvoiceNo.Focus()
            TxtInvoiceNo.SelectAll()
            CmbType.SelectedValue = 1
            PostGaid(UserLoginID)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of the form are cleared; text boxes and combos inside panels keep their
    ''' text.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each c As Control In Me.Controls
            If TypeOf c Is TextBox Or TypeOf c Is ComboBox Then
                c.Text = ""
            End If
        Next
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Call BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' A document must pass Validations and have at least one grid row; a normal save always stores
    ''' Done as False.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()


        If Validations() Then
            If DGVINVOICE.Rows.Count > 0 Then
                Call SaveRecord("False")
            Else
                MessageBox.Show(Clsmain.GetMsg("SelectCustomerMobile"), Clsmain.GetMsg("HeaderRepN"))
            End If

        End If
    End Sub
    ''' <summary>
    ''' After confirmation, users without permission 581 must pass the PIN dialog; a P of 0 from
    ''' that dialog aborts the delete.
    ''' </summary>
    Private Sub DELETERECORDmESSGE()

        If TxtInvoiceNo.Text <> "" Then
            If System.Windows.Forms.MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                If ClsPer.HasPermission(PermissionString, 581) = False Then
                    Dim ConfirmPassord As New Classes.FrmConfimPasswordPIN
                    ConfirmPassord.ShowDialog()
                    If ConfirmPassord.P = 0 Then

                        Exit Sub
                    End If
                End If
                Call DeleteRecord()
            Else
                Exit Sub
            End If

        Else
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
        End If
    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Call DELETERECORDmESSGE()
    End Sub
    ''' <summary>
    ''' Deletes through the stored procedure, logs the deletion with the current grid row count,
    ''' reloads the number list and jumps to the last document. Any failure is shown in a message
    ''' box and the list is not refreshed.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim DeleteMaster As Integer
        Using Connection As New SqlClient.SqlConnection(SqlConstring)
            Connection.Open()
            Using Command As New SqlClient.SqlCommand()
                Command.Connection = Connection
                Command.CommandType = CommandType.StoredProcedure
                Try
                    Command.Parameters.Clear()
                    Command.CommandText = "Delete_CustomerGiftPoint"
                    Command.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Command.Parameters(0).Value = TxtInvoiceNo.Text
                    DeleteMaster = Command.ExecuteNonQuery()
                    Clsmain.SaveAllTransferDoc("حذف عرض نقاط العملاء هدايا", 224, 2, TxtInvoiceNo.Text, 0, 0, 0, DGVINVOICE.Rows.Count, 0, DTInvoice.Text, "")

                    Clsmain.FILLCOMBOBOX4("CustomerGiftPoint", "InvoiceID", "InvoiceID", LisNo)
                    Call BTNLASTRECORD()
                    Beep()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Colours each customer's AmountPoint cell green when positive and red when negative; zero
    ''' keeps the default colour. Val treats an empty or null cell as 0.
    ''' </summary>
    Private Sub FillData()
        For Each F As DataGridViewRow In DGVINVOICE.Rows
            If F.IsNewRow = False Then
                If Val(F.Cells("AmountPoint").Value) > 0 Then
                    F.Cells("AmountPoint").Style.BackColor = Color.GreenYellow
                ElseIf Val(F.Cells("AmountPoint").Value) < 0 Then
                    F.Cells("AmountPoint").Style.BackColor = Color.Red
                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the whole document in one transaction: for an edit or approval (X = True) the old
    ''' document is first removed by the delete procedure, then the header and one detail row per
    ''' grid customer are inserted. Any exception rolls everything back, so the previous version
    ''' stays as it was. T becomes the Done flag.
    ''' </summary>
    Sub SaveRecord(T As String)
        Dim SaveMaster As Integer
        Using conn As New SqlClient.SqlConnection(SqlConstring)
            conn.Open()
            ' Begin a local transaction.
            Dim Trans As SqlTransaction
            Trans = conn.BeginTransaction()
            Using cmd As New SqlCommand()
                cmd.Connection = conn
                cmd.Transaction = Trans
                cmd.CommandType = CommandType.StoredProcedure
                Try
                    If X = True Then
                        cmd.CommandText = "Delete_CustomerGiftPoint"
                        cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters(0).Value = TxtInvoiceNo.Text
                        SaveMaster = cmd.ExecuteNonQuery()
                    ElseIf X = False Then
                        ' For a new document whose number box is read-only, the number is fetched
                        ' again at save time rather than taken from what NEWRECORD showed.
                        If TxtInvoiceNo.ReadOnly Then
                            TxtInvoiceNo.Text = Clsmain.MaxRecord2("CustomerGiftPoint", "InvoiceID")
                        End If
                    End If
                    ' The same command object is reused, and values are set by position (0–10), so
                    ' parameters must be cleared and added in exactly the order the indexes
                    ' assume.
                    cmd.Parameters.Clear()


                    cmd.CommandType = CommandType.Text

                    cmd.CommandText = "INSERT INTO [CustomerGiftPoint](InvoiceID,NameGif,DateGr,DateHi,TimeIN,PointCount,UserID,Note,Done,PointDis,TypeGift) VALUES (@InvoiceID,@NameGif,@DateGr,@DateHi,@TimeIN,@PointCount,@UserID,@Note,@Done,@PointDis,@TypeGift)"

                    cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(0).Value = TxtInvoiceNo.Text
                    cmd.Parameters.Add("@NameGif", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Input
                    cmd.Parameters(1).Value = TxtNameGift.Text
                    cmd.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(2).Value = DTInvoice.Text

                    cmd.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' CalnderID from SettingSystem chooses which converter fills DateHi; 0 uses
                    ' ConvertDateCalendarH, any other value ConvertDateCalendarG.
                    If CalnderID = 0 Then
                        cmd.Parameters(3).Value = Clsmain.ConvertDateCalendarH(DTInvoice.Text)
                    Else
                        cmd.Parameters(3).Value = Clsmain.ConvertDateCalendarG(DTInvoice.Text)
                    End If
                    cmd.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(4).Value = Format(Now(), "HH:mm")
                    cmd.Parameters.Add("@PointCount", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters(5).Value = CDbl(Val(TxtPointCount.Text))
                    cmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' A new document records the current user; an edit keeps the creator read in
                    ' LoadDispayInvoices only when ChangeUserNo is "True".
                    If X = False Then
                        cmd.Parameters(6).Value = UserLoginID
                    Else

                        If ChangeUserNo = "True" Then
                            cmd.Parameters(6).Value = UserOldNo
                        Else
                            cmd.Parameters(6).Value = UserLoginID
                        End If

                    End If
                    cmd.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                    cmd.Parameters(7).Value = ""
                    cmd.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                    ' "True" or "False" text is converted to the bit value by the parameter.
                    cmd.Parameters(8).Value = T
                    cmd.Parameters.Add("@PointDis", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters(9).Value = CDbl(Val(TxtAmountPoint.Text))

                    cmd.Parameters.Add("@TypeGift", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(10).Value = CmbType.SelectedValue
                    'Insert Master
                    SaveMaster = cmd.ExecuteNonQuery()

                    'Insert Details
                    cmd.Parameters.Clear()
                    ' Detail parameters are created once and only their values change per row.
                    cmd.CommandText = "INSERT INTO [CustomerGiftPointDetails](InvoiceID,PoCustomerCardNo) VALUES (@InvoiceID,@PoCustomerCardNo)"
                    cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@PoCustomerCardNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                    ' Grid rows come from TbD, so rows deleted in the cell-click handler are not
                    ' inserted; the new-row placeholder is skipped.
                    For Each DGVR As DataGridViewRow In DGVINVOICE.Rows
                        If DGVR.IsNewRow = False Then

                            cmd.Parameters(0).Value = TxtInvoiceNo.Text
                            cmd.Parameters(1).Value = DGVR.Cells("PoCustomerCardNo").Value.ToString
                            SaveMaster = cmd.ExecuteNonQuery()
                        End If
                    Next

                    ' SaveMaster holds the count from the last insert run (the last detail, or the
                    ' header when there are no rows), and the browse-mode reset below runs only
                    ' when it is above 0.
                    Trans.Commit()
                    If SaveMaster > 0 Then
                        TxtInvoiceNo.ReadOnly = True
                        Call BTNENABLEDTRUE()

                        ' A new document is logged as an addition and the list is reloaded so it
                        ' can be selected; an edit or approval is logged with the row count and
                        ' date captured in BTNEDITRECORD, then reselected by number and
                        ' redisplayed.
                        If X = False Then
                            Clsmain.SaveAllTransfer("إضافة عرض نقاط العملاء هدايا", 224, 0, TxtInvoiceNo.Text, 0)
                            Clsmain.FILLCOMBOBOX4("CustomerGiftPoint", "InvoiceID", "InvoiceID", LisNo)
                            Call BTNLASTRECORD()
                            Beep()
                        Else
                            If T = "False" Then
                                Clsmain.SaveAllTransferDoc("تعديل عرض نقاط العملاء هدايا", 224, 1, TxtInvoiceNo.Text, 0, 0, 0, RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                            Else
                                Clsmain.SaveAllTransferDoc("إعتماد عرض نقاط العملاء هدايا", 224, 3, TxtInvoiceNo.Text, 0, 0, 0, RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTInvoice.Text)
                            End If
                            LisNo.Text = TxtInvoiceNo.Text

                            ListNoShow()
                        End If
                        BtnNew.Focus()
                        Undo = ""
                    End If
                Catch ex As Exception
                    ' Rollback
                    Trans.Rollback()
                    MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Reloads the current document and the position label without reapplying ArchiveFiles.
    ''' </summary>
    Public Sub ListNoShow()
        Call LoadDispayInvoices()
        Call RecordCount()
    End Sub
    ''' <summary>
    ''' Users without permission 581 must pass the PIN dialog. The grid row count and date are
    ''' captured before editing so SaveRecord can log before/after values.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
        Else
            If ClsPer.HasPermission(PermissionString, 581) = False Then
                Dim ConfirmPassord As New Classes.FrmConfimPasswordPIN
                ConfirmPassord.ShowDialog()
                If ConfirmPassord.P = 0 Then

                    Exit Sub
                End If
            End If
            X = True
            BtnEnableFalse()
            DateBefer = DTInvoice.Text
            RecordBefer = DGVINVOICE.Rows.Count

        End If
    End Sub
    ''' <summary>
    ''' Returns True only if every check passes; each failure focuses the offending field and stops
    ''' at the first problem. The date must lie between the financial year's start and end dates
    ''' loaded for FinancialID.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        If IsNumeric(TxtInvoiceNo.Text) = False Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            Return False
        End If
        If Not IsDate(DTInvoice.Text) Then
            DTInvoice.Focus()
            Return False
        Else

            '------------------------------------------------------------------------------
            ClsYear.GetFinancialYear(FinancialID)
            If DTInvoice.Text > ClsYear.DateEndYear Or DTInvoice.Text < ClsYear.DateStartYear Then
                MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
                DTInvoice.Focus()
                Return False
            End If
            '----------------------------------------------------------------------------
        End If
        If TxtNameGift.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNameGift"), Clsmain.GetMsg("HeaderRepN"))
            TxtNameGift.Focus()
            Return False
        End If

        ' Val returns 0 for empty or non-numeric text, so a blank point count is rejected.
        If Val(TxtPointCount.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("SelectPointCount"), Clsmain.GetMsg("HeaderRepN"))
            TxtPointCount.Focus()
            Return False
        End If

        'Check Dublicate NOTE
        If Not TxtInvoiceNo.ReadOnly Then
            If Clsmain.GetCount3("CustomerGiftPoint", "InvoiceID", TxtInvoiceNo.Text) = "0" Then
            Else
                MessageBox.Show(Clsmain.GetMsg("NoFoundDocN"), Clsmain.GetMsg("HeaderRepN"))
                TxtInvoiceNo.Focus()
                Return False
            End If
        Else

        End If
    End Function
    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        Call BTNEDITRECORD()
    End Sub
    ''' <summary>
    ''' Discards unsaved changes by returning to browse mode and loading the last document, not
    ''' necessarily the one that was being edited.
    ''' </summary>
    Private Sub BTNUNDORECORD()
        If System.Windows.Forms.MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
            X = False
            Call BTNENABLEDTRUE()
            Call BTNLASTRECORD()

        End If
    End Sub
    Private Sub BtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUndo.Click
        Call BTNUNDORECORD()
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Moves the current cell to the first column of the grid's last row; an empty grid is left
    ''' unchanged.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim x As Integer
                x = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(0, x)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Renumbers the S column 1, 2, 3… across all real rows each time rows are added, skipping the
    ''' new-row placeholder, so numbers stay consecutive after a reload.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer
            i = 1
            For Each F As DataGridViewRow In DGVINVOICE.Rows

                If F.IsNewRow = False Then
                    F.Cells("S").Value = i
                    i += 1
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Approval rewrites the displayed document through the same delete-and-insert path as an edit,
    ''' with Done set to True; nothing happens while the number box is empty.
    ''' </summary>
    Public Sub BTNDONEECORD()
        If Me.TxtInvoiceNo.Text <> "" Then


            X = True
            SaveRecord("True")
        End If
    End Sub
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDone.Click
        Call BTNDONEECORD()
    End Sub

    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key press stops Enter from beeping or reaching the box; the KeyUp
            ' handler moves focus.
            e.SuppressKeyPress = True

        End If
    End Sub
    Private Sub TxtAdjuNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPointCount.KeyPress, TxtAmountPoint.KeyPress, TxtInvoiceNo.KeyPress

        ' Only digits, Enter (13), Backspace (8) and character 0 pass; any other character,
        ' including a decimal point or minus sign, is discarded.
        If (Asc(e.KeyChar) <> 13) AndAlso (Asc(e.KeyChar) <> 0) _
                     AndAlso (Asc(e.KeyChar) <> 8) AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        ' Enter moves through the fields in order: number, type, gift name, points, amount, Add
        ' Customer.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                CmbType.Focus()

        End Select

    End Sub

    Private Sub BtnNew_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                TxtInvoiceNo.Focus()

        End Select
    End Sub



    ''' <summary>
    ''' Sends one text per grid customer with a non-empty mobile number, after checking internet
    ''' access and asking for the message text (an empty text cancels). Each message gets that
    ''' customer's CurrentPoint and AmountPoint rounded to whole numbers. The reply counts as
    ''' success only for the code expected by the SMS provider type: "1" for type "0", "100" for
    ''' types "2" and "4"; other types count neither. The text is then saved as the last gift
    ''' message.
    ''' </summary>
    Private Sub BtnCashier_Click(sender As Object, e As EventArgs) Handles BtnSendSMS.Click
        ' Check for set message in System Setting

        Dim Setting As String = Clsmain.GetEnter2("SMSSettings", "TypeID")
        Dim DoneRec As Integer = 0
        Dim NoDoneRec As Integer = 0
        If DGVINVOICE.Rows.Count > 0 Then

            If Clsmain.ConnectToInternet() Then

                Dim Fr As New Classes.FrmEnterMsg
                Fr.TyMSG = "G"
                Fr.ShowDialog()


                Dim MSG As String = Fr.MSGL
                If MSG = "" Then
                    Exit Sub
                Else
                    Dim MygetMsg As String = ""
                    For Each CDGV As DataGridViewRow In DGVINVOICE.Rows
                        If CDGV.IsNewRow = False Then
                            If CDGV.Cells("PoCustomerMobile").Value.ToString() <> "" Then

                                MygetMsg = MSG & vbNewLine & " إجمال عدد النقاط : " & Math.Round(Val(CDGV.Cells("CurrentPoint").Value.ToString), 0) & " نقطة " & vbNewLine & " إجمال قيمة النقاط : " & Math.Round(Val(CDGV.Cells("AmountPoint").Value.ToString), 0) & " ريـال "
                                Dim Getdt As String = Clsmain.SendMobile(Clsmain.CheckMobileCustomer(CDGV.Cells("PoCustomerMobile").Value.ToString()), MygetMsg, "C")
                                If Setting = "0" Then
                                    If Getdt = "1" Then
                                        DoneRec += 1
                                    Else
                                        NoDoneRec += 1
                                    End If
                                ElseIf Setting = "2" Or Setting = "4" Then
                                    If Getdt = "100" Then
                                        DoneRec += 1
                                    Else
                                        NoDoneRec += 1
                                    End If
                                End If


                            End If
                        End If
                    Next

                    System.Windows.Forms.MessageBox.Show(Clsmain.GetMsg("DoneSendSMS") & " = " & DoneRec & vbCr & Clsmain.GetMsg("NoDoneSendSMS") & " = " & NoDoneRec, Clsmain.GetMsg("HeaderRepN"))
                    Call SaveLetterSMS(MSG)
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("InterntNotfoundN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the message for the current user under the key LastLetterGift in the application's
    ''' settings.
    ''' </summary>
    Sub SaveLetterSMS(MSG As String)

        Clsmain.SetCommCurrentUserVar(Clsmain.GetApplicationName(), "LastLetterGift", MSG)

    End Sub
    Private Sub TxtNote_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNameGift.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                TxtPointCount.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Only in browse mode and with permission 22, opens the point movement form for the clicked
    ''' row's card number as a sibling MDI child.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        If BtnSave.Enabled = False Then
            If ClsPer.HasPermission(PermissionString, 22) Then
                Dim Ffrm As New FrmMovementCustomerPoint

                Ffrm.MdiParent = Me.MdiParent
                Ffrm.CardNo = DGVINVOICE.CurrentRow.Cells("PoCustomerCardNo").Value
                Ffrm.Show()
            End If
        End If
    End Sub

    Private Sub TxtPointCount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPointCount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' A zero point count keeps focus here, because Validations would reject it anyway.
                If Val(TxtPointCount.Text) <> 0 Then
                    TxtAmountPoint.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The search dialog returns a WHERE condition that is inserted verbatim into the query; an
    ''' empty condition means the dialog was cancelled. Matching customers replace the grid's
    ''' contents rather than adding to them.
    ''' </summary>
    Private Sub BtnAddCustomer_Click(sender As Object, e As EventArgs) Handles BtnAddCustomer.Click
        Try

            Dim ch As New FrmCustomersPointSearch
            ch.ShowDialog()

            If ch.SqlSearch = "" Then Exit Sub
            Ad = New SqlDataAdapter("Select  PoCustomerCardNo,PoCustomerMobile,PoCustomerName,Round(((Select isnull(DisPoint,0) from SettingSystem) * (PoOpenBalance+PoMoveBalance)),2) as CurrentPoint,Round(PoOpenBalance+PoMoveBalance,2) as AmountPoint from CustomersPoints where " & ch.SqlSearch & "", SqlConstring)
            cmd = New SqlCommandBuilder(Ad)
            TbD.Clear()
            Ad.Fill(TbD)
            DGVINVOICE.DataSource = TbD
            FillData()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TxtAmountPoint_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtAmountPoint.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' A positive amount moves on to adding customers; otherwise focus goes back to the
                ' point count.
                If Val(TxtAmountPoint.Text) > 0 Then
                    BtnAddCustomer.Focus()
                Else
                    TxtPointCount.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Amount = points / DisPoint, rounded to 2 places. Example: DisPoint 10 and 155 points give
    ''' 15.5. A DisPoint of 0 or less gives 0 instead of dividing.
    ''' </summary>
    Private Sub TxtPointCount_Leave(sender As Object, e As EventArgs) Handles TxtPointCount.Leave
        If Val(DisPoint) > 0 Then
            TxtAmountPoint.Text = Math.Round(Val(TxtPointCount.Text) / Val(DisPoint), 2)
        Else
            TxtAmountPoint.Text = 0
        End If

    End Sub

    Private Sub TxtAmountPoint_TextChanged(sender As Object, e As EventArgs) Handles TxtAmountPoint.TextChanged


    End Sub

    ''' <summary>
    ''' Inverse of the point-count conversion: points = amount × DisPoint, rounded to a whole
    ''' number. Example: 15.5 × 10 = 155. With DisPoint 0 leaving this box sets the points to 0.
    ''' </summary>
    Private Sub TxtAmountPoint_Leave(sender As Object, e As EventArgs) Handles TxtAmountPoint.Leave
        TxtPointCount.Text = Math.Round(Val(TxtAmountPoint.Text) * Val(DisPoint), 0)
    End Sub

    Private Sub TxtInvoiceNo_TextChanged(sender As Object, e As EventArgs) Handles TxtInvoiceNo.TextChanged

    End Sub

    Private Sub CmbType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbType.SelectedIndexChanged

    End Sub

    Private Sub CmbType_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbType.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtNameGift.Focus()

        End Select
    End Sub

    Private Sub TxtNameGift_TextChanged(sender As Object, e As EventArgs) Handles TxtNameGift.TextChanged

    End Sub

    ''' <summary>
    ''' Switches the keyboard layout to match the interface language whenever the gift name box gets
    ''' focus.
    ''' </summary>
    Private Sub TxtNameGift_GotFocus(sender As Object, e As EventArgs) Handles TxtNameGift.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")

        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")

        End If
    End Sub
End Class
