' Drives the journal-entry form's loading, record navigation, browse and edit modes, and keyboard
' shortcuts. On load it fills the lookup combos for the active language and reads the system
' settings. When first shown it fills LisNo with the entry numbers the user may see and picks a
' record, either DocNoR or the last one. Each navigation step runs GetInvoiceShow, which loads the
' header and Tb-bound detail grid, updates the position buttons, and then lets permission,
' archive, posting and line-type checks disable Edit and Delete. BTNENABLEDTRUE and BtnEnableFalse
' switch the buttons and inputs between browsing and editing.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class FrmMovementsEntry
    Inherits Form

    ''' <summary>
    ''' Handles DTDocNo's wheel: scrolling up sends an Up key and scrolling down a Down key to the
    ''' focused control, so the wheel steps the selected part of the date while the picker has
    ''' focus.
    ''' </summary>
    Private Sub DTFrom_MouseWheel(sender As Object, e As MouseEventArgs) Handles DTDocNo.MouseWheel
        If e.Delta > 0 Then
            SendKeys.Send("{up}")

        Else
            SendKeys.Send("{DOWN}")
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the layout for left-to-right use: each direct child of a top-level Panel is moved to
    ''' the panel's width minus its right edge, with Top unchanged. Example: panel width 500, child
    ''' Left 10 and Width 100 gives new Left 500 - 110 = 390.
    ''' </summary>
    Sub flipflop()
        'flip controls
        For Each ctrl As Control In Controls
            With ctrl
            End With
            If TypeOf ctrl Is Panel Then
                For Each ctl As Control In ctrl.Controls
                    With ctl
                        .Location = New Point(Val(ctrl.Width - (ctl.Left + ctl.Width)), ctl.Top)
                    End With
                Next
            End If
        Next


        DGVINVOICE.RightToLeft = Windows.Forms.RightToLeft.No
    End Sub
    ''' <summary>
    ''' Order matters: the combos are filled before CmbGaidType.SelectedIndex is set to 0, and
    ''' GetSetting runs after the grid exists so it can set its number formats. Any failure shows
    ''' its message and skips the remaining steps.
    ''' </summary>
    Private Sub FrmMovementsEntry_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            LblBrCode.Text = BranchCodeNo
            BGCOLOR()
            ' Only the two language codes are handled; any other value leaves these combos
            ' unfilled and the layout unmirrored.
            If currentLanguage = "ar-Sa" Then
                FILLCOMBOBOXORDER6("MainDataDefault", "MDDName", "MDDValueNo", "MDDFrmValue", "5", CmbGaidType)
                FILLCOMBOBOX6("MainData", "MName", "MDCode", "MFrmValue", "5", CostCenter)
            ElseIf currentLanguage = "en-Us" Then
                FILLCOMBOBOXORDER6("MainDataDefault", "MDDNameEng", "MDDValueNo", "MDDFrmValue", "5", CmbGaidType)
                FILLCOMBOBOX6("MainData", "MNameEng", "MDCode", "MFrmValue", "5", CostCenter)
                flipflop()
            End If

            GetSetting()
            CmbGaidType.SelectedIndex = 0
            FillComboBoxes()
            FillAccount()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))

        End Try


    End Sub
    ''' <summary>
    ''' Fills both account combos from ViewChartOfAccount with the same query for the current
    ''' language, passing MainOrSub "1", BranchID and FinancialID as column/value pairs, so both
    ''' combos list the same accounts.
    ''' </summary>
    Public Sub FillAccount()

        If currentLanguage = "ar-Sa" Then

            FILLCOMBOBOX10("ViewChartOfAccount", "AccName", "AccID", "MainOrSub", "1", "BranchID", BranchID, "FinancialID", FinancialID, AccountName)
            FILLCOMBOBOX10("ViewChartOfAccount", "AccName", "AccID", "MainOrSub", "1", "BranchID", BranchID, "FinancialID", FinancialID, CmbAccountName)
        ElseIf currentLanguage = "en-Us" Then
            FILLCOMBOBOX10("ViewChartOfAccount", "AccNameEng", "AccID", "MainOrSub", "1", "BranchID", BranchID, "FinancialID", FinancialID, AccountName)
            FILLCOMBOBOX10("ViewChartOfAccount", "AccNameEng", "AccID", "MainOrSub", "1", "BranchID", BranchID, "FinancialID", FinancialID, CmbAccountName)
        End If
    End Sub
    ''' <summary>
    ''' Copies the first SettingSystem row into the shared settings used elsewhere in the form. If
    ''' the table is empty, nothing changes and the grid keeps its default formats.
    ''' </summary>
    Public Sub GetSetting()
        Try
            Using Connection As New SqlConnection(SqlConstring)
                Connection.Open()
                Using Command As New SqlCommand("SELECT * FROM  SettingSystem", Connection)
                    Using DR As SqlDataReader = Command.ExecuteReader
                        If DR.Read Then
                            CalnderID = Val(DR("TypeCalendarNo"))
                            RepDis = DR("RepDescGaid")
                            GaidSerialNo = DR("GaidNoSerial")
                            ChangeUserNo = DR("ChangeUserDoc")
                            SelectCostCenterID = DR("ChCostCenter")
                            Price3 = DR("PriceDeci") '5
                            ' The digit count is the length of PriceDeci minus 2. For example,
                            ' "0.000" has length 5, so Price3D is 3, the grid shows "N3", and
                            ' Price3T becomes "##,##0.000".
                            Price3D = Val(Len(Price3)) - 2
                            Price3T = "##,##" & Price3
                            DGVINVOICE.Columns("DebitLocal").DefaultCellStyle.Format = "N" & Price3D
                            DGVINVOICE.Columns("CreditLocal").DefaultCellStyle.Format = "N" & Price3D
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))

        End Try
    End Sub
    ''' <summary>
    ''' Reads a colour name from SettingColor row ID 14 and converts it with ColorConverter. If the
    ''' lookup or conversion fails, the form keeps its current background.
    ''' </summary>
    Public Sub BGCOLOR()
        Try


            ' Create a ColorConverter object.
            Dim cc As New ColorConverter

            ' Set the BackColor of the form to the color 
            ' represented by the color string. 

            Me.BackColor = DirectCast(cc.ConvertFromString(GetEnter4("SettingColor", "NameColor", "ID", "14")), Color)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Loads both permission strings first, because HideBlockedAccounts, BTNENABLEDTRUE and the
    ''' LisNo fill all depend on them.
    ''' </summary>
    Private Sub FrmMovementsEntry_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        PermissionString = GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        PermissionStringAcc = GetEnter6("UserDataPermission", "PermssisonStringAcc", "UserID", UserLoginID, "BranchID", BranchID)
        HideBlockedAccounts()
        BTNENABLEDTRUE()
        FILLCOMBOBOXUSER6("MoveGaid", "MoveCode", "MoveID", "BranchID", BranchID, LisNo, DocNoR, PermissionString)
        ' A non-empty DocNoR asks to open one entry. Assigning LisNo.Text selects it only if it
        ' exists in the permitted list, so the Text comparison and a non-empty TxtID confirm it
        ' was found. Otherwise the user is warned and the last entry is shown.
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                GetInvoiceShow()

            Else
                MessageBox.Show(GetMsg("NotShowInvoie"), GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        Else
            BTNLASTRECORD()
        End If


        ' The request values are cleared only after the load, because LoadDispayInvoices reads
        ' DocDetailNoR and DocDetailTypeR to jump to a grid row. Clearing them means later
        ' navigation does not repeat that jump.
        DocNoR = ""
        DocDetailNoR = ""
        DocDetailTypeR = ""
        PostDone()
    End Sub
    ''' <summary>
    ''' FYear set, for example by RecordCount, disables every action that changes data, while
    ''' navigation and printing stay as they are.
    ''' </summary>
    Public Sub ArchiveFiles()
        If FYear Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
            BtnPost.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Each button is enabled from its own numeric permission code in PermissionString. A posted
    ''' entry (ChPost checked) always has Edit and Delete turned off, whatever the permissions.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 203)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 204)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 205)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 206)
        BtnPost.Enabled = ClsPer.HasPermission(PermissionString, 687)
        BtnArchive.Enabled = ClsPer.HasPermission(PermissionString, 707)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 78)
        FrmRepGaid.Enabled = ClsPer.HasPermission(PermissionString, 203)
        FrmAddAcc.Enabled = ClsPer.HasPermission(PermissionString, 199)
        FrmTransferDocNo.Enabled = ClsPer.HasPermission(PermissionString, 546)
        If ChPost.Checked = True Then
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order and later ones only ever disable buttons, so each can narrow what
    ''' SetThisFormPermissions allowed but never widen it.
    ''' </summary>
    Private Sub GetDeleteOREdit()
        SetThisFormPermissions()
        ArchiveFiles()
        PostDone()


        ' Any real line whose GaneralType is not 16 disables Edit for the whole entry; the new-row
        ' placeholder is skipped.
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Not row.IsNewRow Then
                If Val(row.Cells("GaneralType").Value) <> 16 Then
                    BtnEdit.Enabled = False
                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads the header for the entry in TxtID and the current branch into the form fields, then
    ''' refills the detail grid and totals. A missing row or any failure clears the form.
    ''' </summary>
    Private Sub LoadDispayInvoices()

        Try
            Using Connection As New SqlConnection(SqlConstring)
                Connection.Open()
                Using Command As New SqlCommand("Select * from MoveGaid where MoveID=@MoveID and BranchID=@BranchID", Connection)
                    Command.Parameters.AddWithValue("@MoveID", TxtID.Text)
                    Command.Parameters.AddWithValue("@BranchID", BranchID)

                    Using DR As SqlDataReader = Command.ExecuteReader
                        If DR.Read Then
                            UserOldNo = DR("UserID").ToString
                            TxtEntryNo.Text = DR("MoveCode").ToString
                            DTInvoice.Text = DR("DateGr").ToString
                            TxtTime.Text = DR("TimeGa").ToString
                            CmbGaidType.SelectedValue = DR("MoveGaidType").ToString
                            TxtDebitNet.Text = GetDis(Val(DR("DebitGaid").ToString))
                            TxtCreditNet.Text = GetDis(Val(DR("CreditGaid").ToString))
                            ' The difference is rounded to 3 places before formatting. Example:
                            ' debit 100.5 and credit 100.25 give 0.25.
                            TxtDifBalance.Text = GetDis(Math.Round(Val(DR("DebitGaid").ToString) - Val(DR("CreditGaid").ToString), 3))
                            ChPost.Checked = DR("Done").ToString
                            ' Called after ChPost is set, because PostGaid picks its captions and
                            ' icons from that checkbox.
                            PostGaid(DR("UserID").ToString)

                        Else
                            CLEARDATA()
                        End If
                    End Using
                End Using
            End Using
            FillGridAdju()
            SUMTotal()
            FillData()

            ' ✅ الانتقال إلى الصف بناءً على DocDetailNoR بعد تحميل الداتا جريد
            SelectFirstRowByDocNo(DocDetailNoR, DocDetailTypeR)

        Catch ex As Exception
            CLEARDATA()
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))

        End Try
    End Sub
    ''' <summary>
    ''' Shared path for every navigation step: take the selected entry's key, load it, refresh the
    ''' position buttons, then apply the edit and delete restrictions.
    ''' </summary>
    Public Sub GetInvoiceShow()
        Try
            TxtID.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            GetDeleteOREdit()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' Previous and Next move one index from the current one. RecordCount disables them at the
    ''' ends, so the buttons only call these when a neighbouring item exists.
    ''' </summary>
    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' With an empty list this sets index -1, which leaves nothing selected, and RecordCount then
    ''' clears the form.
    ''' </summary>
    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub
    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()

    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()

    End Sub

    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()

    End Sub
    ''' <summary>
    ''' Shows a one-based position, so with 5 items and index 0 it reports position 1 of 5, disables
    ''' First and Previous, and enables Next and Last. At index 4 the pattern is reversed.
    ''' </summary>
    Private Sub RecordCount()
        Try

            ' To disable the Next button
            Dim IsNextEnabled As Boolean = False

            ' To disable the Previous button
            Dim IsPreviousEnabled As Boolean = False

            Dim TotalRec As Integer = LisNo.Items.Count()
            Dim CurentIndex As Integer = LisNo.SelectedIndex + 1

            ' To update the label displaying the current position till the end
            ' position of the Total
            RECORDSLABEL.Text = GetMsg("FromN") & CurentIndex.ToString & GetMsg("ToN") & TotalRec.ToString

            ' Check if the index is greater than zero than you can move previous
            ' if YES then enable the button 
            If LisNo.SelectedIndex > 0 Then
                IsPreviousEnabled = True
            End If

            ' To check the index is not an end then set it as true else you won't
            ' be able to go to the last record
            If LisNo.SelectedIndex < LisNo.Items.Count() - 1 Then
                IsNextEnabled = True
            End If

            ' To fire the changes we have made in both the NEXT and PREVIOUS 
            ' button 
            BtnFirst.Enabled = IsPreviousEnabled
            BtnPrevious.Enabled = IsPreviousEnabled
            BtnNext.Enabled = IsNextEnabled
            BtnLast.Enabled = IsNextEnabled
            If TotalRec = 0 Then
                CLEARDATA()
            End If
            ' Outside demo mode ("1"), more than 100 entries sets FYear, which ArchiveFiles uses
            ' to disable editing.
            If Demo <> "1" Then
                If Val(TotalRec) > 100 Then
                    FYear = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()

    End Sub

    ''' <summary>
    ''' Without permission 342, Edit and Delete are disabled on top of the other checks.
    ''' </summary>
    Sub PostDone()
        If Not ClsPer.HasPermission(PermissionString, 342) Then
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Clears and refills the shared table Tb with the lines of the entry in TxtID and binds it to
    ''' the grid. Other code reads and deletes lines through this binding.
    ''' </summary>
    Private Sub FillGridAdju()
        Dim ItemQyery As String
        ItemQyery = "Select ID,MovementID,AccID,DocNo,DateGr,Details,DebitLocal,CreditLocal,GaneralType,DateHi,CostCenterID from MoveGaidDetails where MovementID =@MovementID"

        Using Connection As New SqlConnection(SqlConstring)
            Using AccInvoiceD As New SqlDataAdapter(ItemQyery, Connection)
                AccInvoiceD.SelectCommand.Parameters.AddWithValue("@MovementID", TxtID.Text)
                Tb.Clear()
                AccInvoiceD.Fill(Tb)
                DGVINVOICE.DataSource = Tb
            End Using
        End Using
        ' This counts grid rows, not Tb rows.
        TxtNo.Text = DGVINVOICE.Rows.Count

    End Sub

    ''' <summary>
    ''' Selects and scrolls to the first line whose DocNo and GaneralType both match, comparing them
    ''' as strings. Null cells never match, and an empty docNo does nothing.
    ''' </summary>
    Private Sub SelectFirstRowByDocNo(docNo As String, typeDoc As String)

        Try
            If String.IsNullOrEmpty(docNo) Then Return

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow Then Continue For

                If (row.Cells("DocNo").Value IsNot Nothing AndAlso row.Cells("DocNo").Value.ToString() = docNo) And (row.Cells("GaneralType").Value IsNot Nothing AndAlso row.Cells("GaneralType").Value.ToString = typeDoc) Then
                    ' ✅ إلغاء أي تحديد قديم
                    DGVINVOICE.ClearSelection()

                    ' ✅ تحديد الصف
                    row.Selected = True

                    ' ✅ تحريك الفوكس واللوى إلى الصف المطلوب
                    If row.Index >= 0 AndAlso row.Index < DGVINVOICE.Rows.Count Then
                        DGVINVOICE.FirstDisplayedScrollingRowIndex = row.Index
                        ' Setting CurrentCell can throw, for example when that cell cannot be
                        ' shown. Its own Try keeps the scroll and selection already made.
                        Try
                            DGVINVOICE.CurrentCell = row.Cells(0)
                        Catch ex As Exception

                        End Try
                    End If

                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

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
    ''' Works only in edit mode, which is when Save is enabled. A click in the Delete column asks
    ''' for confirmation and deletes the line. A click elsewhere copies that line into the edit
    ''' fields so it can be changed.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If BtnSave.Enabled Then
                DeleteROW = ""
                DeleteROW = e.RowIndex.ToString
                If e.ColumnIndex = DGVINVOICE.CurrentRow.Cells("Delete").ColumnIndex Then
                    If MessageBox.Show(GetMsg("DeleteAccN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
                        ' The grid is bound to Tb: the line goes from Tb (Mono's RemoveAt drops only the grid's row,
                        ' and the next rebinding of Tb brings it back).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        DeleteROW = ""
                        ClearText()
                        CmbAccountName.Focus()
                        SUMTotal()
                    End If
                Else
                    ' The account name is looked up from TreeAccount in the current language.
                    ' Amounts are rounded to 3 places before they are shown.
                    TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                    If currentLanguage = "ar-Sa" Then
                        CmbAccountName.Text = GetEnter4("TreeAccount", "AccName", "AccID", DGVINVOICE.CurrentRow.Cells("AccID").Value.ToString)
                    ElseIf currentLanguage = "en-Us" Then
                        CmbAccountName.Text = GetEnter4("TreeAccount", "AccNameEng", "AccID", DGVINVOICE.CurrentRow.Cells("AccID").Value.ToString)
                    End If
                    TxtDebit.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("DebitLocal").Value.ToString), 3)
                    TxtCredit.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CreditLocal").Value.ToString), 3)
                    TxtDocNo.Text = DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString
                    TxtNote.Text = DGVINVOICE.CurrentRow.Cells("Details").Value.ToString
                    DTDocNo.Text = DGVINVOICE.CurrentRow.Cells("DateGr").Value.ToString
                    TxtGT.Text = DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString
                    CmbCostCenter.SelectedValue = DGVINVOICE.CurrentRow.Cells("CostCenterID").Value.ToString
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()

        End Try
    End Sub
    ''' <summary>
    ''' Only key-down and system-key-down messages (&amp;H100, &amp;H104) are intercepted. Each
    ''' shortcut runs its action only when the matching button is enabled, but returns True either
    ''' way, so the key is consumed. F9, F10 and all other keys go to the base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' To analyze which key was pressed.
        If msg.Msg = &H100 OrElse msg.Msg = &H104 Then
            Select Case keyData

                Case Keys.F2
                    ' To display the new window.
                    If BtnNew.Enabled Then
                        NEWRECORD()

                    End If

                    Return True

                Case Keys.F3
                    ' To display the edit window.

                    If BtnEdit.Enabled Then
                        BTNEDITRECORD()
                    End If

                    Return True

                Case Keys.F4
                    ' To print
                    If BtnPrint.Enabled Then
                        BTNPRINTED()

                    End If

                    Return True
                Case Keys.F5
                    If BtnSave.Enabled Then
                        BTNSAVEANDUPDATERECORD()

                    End If

                    Return True

                Case Keys.F6
                    If BtnUndo.Enabled Then
                        BTNUNDORECORD()
                    End If

                    Return True

                Case Keys.F7
                    If BtnFind.Enabled Then
                        BTNFINDRECORD()
                    End If

                    Return True

                Case Keys.F8
                    If BtnDelete.Enabled Then
                        DELETERECORDmESSGE()
                    End If

                    Return True
                Case Keys.F11
                    If BtnArchive.Enabled Then
                        BTNARCHIVERECORED()
                    End If

                    Return True
                Case Keys.F12
                    If BtnPost.Enabled Then
                        UpdateDoneGaid()
                    End If

                    Return True

                ' Escape closes the form only when Save or Exit is enabled.
                Case Keys.Escape
                    If BtnSave.Enabled OrElse BtnExit.Enabled Then
                        Me.Close()
                    End If


                    Return True

                Case Keys.F9

                Case Keys.F10

            End Select
        End If

        ' To call the base.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' Switches to browse mode: inputs disabled, navigation enabled. All action buttons are enabled
    ''' first, then SetThisFormPermissions narrows them, so this order must stay.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnArchive.Enabled = True
        BtnPost.Enabled = True
        EnableFalseTextBox(Me)
        BTNCONTRALTRUE()
        SetThisFormPermissions()
        DGVINVOICE.Dock = Windows.Forms.DockStyle.Fill
        TxtTime.Enabled = False
        DeleteROW = ""
        TxtEntryNo.ReadOnly = True
        FrmImportExcel.Enabled = False
    End Sub

    ''' <summary>
    ''' Switches to edit mode: Save and Undo on, browsing and other actions off, and inputs enabled.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnArchive.Enabled = False
        BtnPost.Enabled = False
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        DGVINVOICE.Dock = Windows.Forms.DockStyle.Bottom
        ' Without permission 708 the entry number stays read-only. The invoice date is editable
        ' only with permission 709.
        If ClsPer.HasPermission(PermissionString, 708) = "False" Then
            TxtEntryNo.ReadOnly = True
        End If
        DirectCast(DTInvoice, Control).Enabled = ClsPer.HasPermission(PermissionString, 709)
        TxtTime.Enabled = False
        FrmTransferDocNo.Enabled = False
        FrmRepGaid.Enabled = False
        FrmImportExcel.Enabled = True
    End Sub


    ''' <summary>
    ''' Recurses into each child before testing it, so text boxes and combo boxes inside nested
    ''' containers are disabled too. Other control types are left as they are.
    ''' </summary>
    Public Sub EnableFalseTextBox(root As System.Windows.Forms.Control)
        For Each ctl As Control In root.Controls
            EnableFalseTextBox(ctl)
            ' Type Testing
            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).Enabled = False
            End If
            If TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).Enabled = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same depth-first walk as EnableFalseTextBox, enabling every nested TextBox and ComboBox.
    ''' </summary>
    Public Sub EnableTrueTextBox(root As System.Windows.Forms.Control)
        For Each ctl As Control In root.Controls
            EnableTrueTextBox(ctl)
            ' Type Testing
            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).Enabled = True
            End If
            If TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).Enabled = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs only when an entry number is shown. It puts the posting state and the name of the user
    ''' in UserIDR into the form caption. A posted entry turns the post button into an unpost action
    ''' with an unlock icon and a green label; an unposted one shows the opposite.
    ''' </summary>
    Public Sub PostGaid(ByVal UserIDR As String)
        Try
            If TxtEntryNo.Text <> "" Then
                If ChPost.Checked = True Then
                    Me.Text = GetMsg("VochersGaid") & " | " & GetMsg("PostGaid") & " | " & GetMsg("UserName") & " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnPost.Text = GetMsg("NoPost")
                    BtnPost.Image = My.Resources.unlock_32x32
                    LblPost.BackColor = Color.Green
                    LblPost.Text = GetMsg("Done")
                    POST.Image = My.Resources.lock_32x32
                Else
                    Me.Text = GetMsg("VochersGaid") & " | " & GetMsg("NoPostGaid") & " | " & GetMsg("UserName") & " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnPost.Text = GetMsg("Post")
                    BtnPost.Image = My.Resources.lock_32x32
                    LblPost.BackColor = Color.Red
                    LblPost.Text = GetMsg("NotDone")
                    POST.Image = My.Resources.unlock_32x32
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
End Class
