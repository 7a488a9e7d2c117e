' Maintains cost-of-production entries in the CostProduction table. Each entry is keyed by a
' CostValue and has one row per linked account (CostNo), and all of its rows share the same names,
' status, percent and type. BTNENABLEDTRUE puts the form in browse mode and BtnEnableFalse puts it
' in editing mode. The field X records whether editing began from New (False) or Edit (True).
' Choosing an entry in LisBSearch calls ShowBranches, which fills the header fields and then
' LoadDisplayMainAccount for the account grid. Saving runs Validations and then UPDATERECORD.
' Option Compare Text makes the string comparisons in this file text comparisons.
Option Compare Text

Imports System.Data.SqlClient

Public Class FrmCostProduction

    Private Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' True means the current edit began from Edit and False means it began from New. BTNADDRECORD
    ''' sets it False and BTNUPDATERECORD sets it True. UPDATERECORD and the grid's cell-click
    ''' handler branch on it.
    ''' </summary>
    Dim X As Boolean = True

    Private ClsPer As New Classes.ClsPermissions
    ''' <summary>
    ''' Holds the MainAcc table bound to DataGridView2. LoadDisplayMainAccount clears and refills it
    ''' on each load, so the grid reflects the last CostValue loaded.
    ''' </summary>
    Dim Tb As New DataSet

    ''' <summary>
    ''' Replaced with a new adapter on every call to LoadDisplayMainAccount.
    ''' </summary>
    Private Ad As SqlDataAdapter

    Private cmd As SqlCommandBuilder

    ''' <summary>
    ''' Later steps override earlier ones. BTNENABLEDTRUE enables every button,
    ''' SetThisFormPermissions then narrows them by permission, and ArchiveFiles last disables
    ''' editing when FYear is set.
    ''' </summary>
    Private Sub FrmCostProduction_Load(sender As Object, e As EventArgs) Handles Me.Load
        If currentLanguage = "ar-Sa" Then

            Clsmain.FILLCOMBOBOXACC4("TreeAccount", "AccName", "AccID", CmbAccountName)

        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOXACC4("TreeAccount", "AccNameEng", "AccID", CmbAccountName)
            flipflop()

        End If

        ' Index 1 makes TxtSearch filter by name rather than by CostValue.
        CmbSearch.SelectedIndex = 1

        CmbTypePay.SelectedIndex = 0

        FillCom()

        ' PermissionString must be read before SetThisFormPermissions tests codes against it.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString",
                                        "UserID", UserLoginID,
                                        "BranchID", BranchID)

        BTNENABLEDTRUE()

        SetThisFormPermissions()

        ArchiveFiles()

        ' Called directly so the first selected entry and its grid appear without a user pick. Any
        ' exception is swallowed by the handler.
        LisBSearch_SelectedIndexChanged(sender, e)

    End Sub
    ''' <summary>
    ''' Mirrors each direct child of a top-level GroupBox horizontally, using new Left = box width −
    ''' (old Left + width). For a box 400 wide, a control at Left 20 and width 100 moves to Left
    ''' 280. Controls outside group boxes and deeper-nested controls keep their places.
    ''' </summary>
    Public Sub flipflop()
        Dim Tmp As Control
        For Each Ctr As Control In Me.Controls
            If TypeOf Ctr Is GroupBox Then
                For Each Tmp In Ctr.Controls
                    ' move from right to left
                    With Tmp
                        .Location = New Point(Ctr.Width - (.Left + .Width), .Top)
                    End With
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' When FYear is True, every editing button is disabled and only Print and Exit stay usable. It
    ''' runs after SetThisFormPermissions, so it overrides any permission grant.
    ''' </summary>
    Public Sub ArchiveFiles()
        If FYear = True Then

            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False

        End If

    End Sub


    ''' <summary>
    ''' Expects BTNENABLEDTRUE to have run first. Each listed button ends up enabled exactly when
    ''' the user's permission string holds its code.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 437)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 438)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 439)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 440)
    End Sub

    ''' <summary>
    ''' Fills LisBSearch from CostProduction. The name column of the current language is shown and
    ''' CostValue is the value. For any other language nothing is filled.
    ''' </summary>
    Sub FillCom()
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("CostProduction", "CostName", "CostValue", LisBSearch)
        ElseIf currentLanguage = "en-Us" Then

            Clsmain.FILLCOMBOBOX4("CostProduction", "CostNameEng", "CostValue", LisBSearch)
        End If
    End Sub
    ''' <summary>
    ''' Clears TextBoxes and ComboBoxes on the form and one level below it. Controls nested deeper,
    ''' and the grid, are left untouched.
    ''' </summary>
    Private Sub CLEARDATA()


        ' Ctr is declared as Object, so .Text and .Controls are resolved at run time.
        For Each Ctr As Object In Me.Controls
            If TypeOf Ctr Is TextBox Or TypeOf Ctr Is ComboBox Then
                Ctr.Text = ""
            End If

            For Each SubCtr As Control In Ctr.Controls
                If TypeOf SubCtr Is TextBox Or TypeOf SubCtr Is ComboBox Then
                    With SubCtr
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
    ''' TxtCostValue receives whatever MaxRecord2 returns for the CostValue column. That value
    ''' becomes the key written into every row UPDATERECORD inserts for this entry.
    ''' </summary>
    Sub BTNADDRECORD()

        X = False
        CLEARDATA()
        BtnEnableFalse()
        TxtCostValue.Text = Clsmain.MaxRecord2("CostProduction", "CostValue")

        TxtUnitArb.Focus()

        ' Index 0 of CmbTypePay is percent mode, which sets LblCo to "( % )" and caps TxtValue at
        ' 100.
        CmbActive.SelectedIndex = 0
        CmbTypePay.SelectedIndex = 0

        ' Loads the grid for CostValue 0, then pads it with blank rows so accounts can be picked.
        LoadDisplayMainAccount(0)


    End Sub
    ''' <summary>
    ''' Walks the tree depth-first and disables TextBoxes, ComboBoxes and Panels at every depth. A
    ''' disabled Panel also disables everything inside it. The search box and search combo are
    ''' re-enabled after every recursive call, so they stay usable in browse mode.
    ''' </summary>
    Sub EnableFalseTextBox(root As Control)
        For Each Ctl As Control In root.Controls
            EnableFalseTextBox(Ctl)
            If TypeOf Ctl Is TextBox Then
                CType(Ctl, TextBox).Enabled = False
            End If
            If TypeOf Ctl Is ComboBox Then
                CType(Ctl, ComboBox).Enabled = False
            End If
            If TypeOf Ctl Is Panel Then
                CType(Ctl, Panel).Enabled = False
            End If

        Next
        TxtSearch.Enabled = True
        CmbSearch.Enabled = True
    End Sub
    ''' <summary>
    ''' Same walk as EnableFalseTextBox, but it enables TextBoxes, ComboBoxes and Panels at every
    ''' depth.
    ''' </summary>
    Sub EnableTrueTextBox(root As Control)
        For Each Ctl As Control In root.Controls
            EnableTrueTextBox(Ctl)
            If TypeOf Ctl Is TextBox Then
                CType(Ctl, TextBox).Enabled = True
            End If
            If TypeOf Ctl Is ComboBox Then
                CType(Ctl, ComboBox).Enabled = True
            End If
            If TypeOf Ctl Is Panel Then
                CType(Ctl, Panel).Enabled = True
            End If
        Next
        TxtSearch.Enabled = True
        CmbSearch.Enabled = True
    End Sub
    ''' <summary>
    ''' Enables every action button, so callers follow it with SetThisFormPermissions and
    ''' ArchiveFiles to narrow them again. The account column is made read-only.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()

        BtnUndo.Enabled = False
        BtnSave.Enabled = False

        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True

        LisBSearch.Enabled = True

        DataGridView2.Columns("CmbAccountName").ReadOnly = True

        EnableFalseTextBox(Me)
    End Sub
    ''' <summary>
    ''' Disabling LisBSearch stops a selection from reloading fields in the middle of an edit.
    ''' Disabling Exit also stops Escape from closing the form, because ProcessCmdKey checks
    ''' BtnExit.Enabled.
    ''' </summary>
    Private Sub BtnEnableFalse()

        BtnSave.Enabled = True
        BtnUndo.Enabled = True

        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False

        BtnDelete.Enabled = False
        BtnPrint.Enabled = False

        LisBSearch.Enabled = False

        DataGridView2.Columns("CmbAccountName").ReadOnly = False
        EnableTrueTextBox(Me)

    End Sub
    ''' <summary>
    ''' If validation fails, the form stays in editing mode so the user can correct the input.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            UPDATERECORD()

        End If

    End Sub
    ''' <summary>
    ''' Copies the current-language name into the other name box when that box is blank. For
    ''' example, in the Arabic interface with TxtUnitEng empty, the English name becomes the Arabic
    ''' text. Validations calls it first, so the checks and the save both see two names.
    ''' </summary>
    Sub TestLanguege()
        If currentLanguage = "ar-Sa" And TxtUnitEng.Text.Trim = "" Then
            TxtUnitEng.Text = TxtUnitArb.Text
        ElseIf currentLanguage = "en-Us" And TxtUnitArb.Text.Trim = "" Then
            TxtUnitArb.Text = TxtUnitEng.Text
        End If
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    ''' <summary>
    ''' Runs three checks in order and stops at the first failure: the name in the current language
    ''' is present; the name is accepted only when GetCountNot5 for it and TxtCostValue returns "0";
    ''' and the grid has at least one account. Each failure shows a message, moves focus and returns
    ''' False.
    ''' </summary>
    Public Function Validations() As Boolean
        TestLanguege()

        Validations = True

        If currentLanguage = "ar-Sa" Then
            If TxtUnitArb.Text = "" Then
                MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
                TxtUnitArb.Focus()
                Validations = False
                Exit Function
            End If

        ElseIf currentLanguage = "en-Us" Then

            If TxtUnitEng.Text = "" Then
                MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
                TxtUnitEng.Focus()
                Validations = False
                Exit Function
            End If

        End If

        If currentLanguage = "ar-Sa" Then
            ' The empty Then branch means a result of "0" passes, and any other result is
            ' rejected.
            If Clsmain.GetCountNot5("CostProduction", "CostName", TxtUnitArb.Text, "CostValue", TxtCostValue.Text) = "0" Then

            Else

                MessageBox.Show(Clsmain.GetMsg("NameFoundN"), Clsmain.GetMsg("HeaderRepN"))
                TxtUnitArb.Focus()
                Validations = False
                Exit Function

            End If

        ElseIf currentLanguage = "en-Us" Then

            If Clsmain.GetCountNot5("CostProduction", "CostNameEng", TxtUnitEng.Text, "CostValue", TxtCostValue.Text) = "0" Then

            Else
                MessageBox.Show(Clsmain.GetMsg("NameFoundN"), Clsmain.GetMsg("HeaderRepN"))
                TxtUnitEng.Focus()
                Validations = False
                Exit Function

            End If

        End If
        If ChechEnterData() = "False" Then
            MessageBox.Show(Clsmain.GetMsg("AccLessNoN"), Clsmain.GetMsg("HeaderRepN"))
            DataGridView2.Focus()
            Validations = False
            ' Places the cursor on row 0, column 1 so the user can choose an account there.
            DataGridView2.CurrentCell = DataGridView2.Item(1, 0)
            Exit Function
        Else

        End If

    End Function
    ''' <summary>
    ''' Has no As clause, so it returns the string "True" or "False" as Object. It returns "True" at
    ''' the first non-new row whose AccountID is neither "" nor "0". Padding rows hold "" and do not
    ''' count.
    ''' </summary>
    Function ChechEnterData()
        ChechEnterData = "False"
        For Each row As DataGridViewRow In DataGridView2.Rows

            If Not row.IsNewRow Then
                If row.Cells("AccountID").Value.ToString <> "0" And row.Cells("AccountID").Value.ToString <> "" Then
                    ChechEnterData = "True"
                    Exit Function

                End If

            End If

        Next
    End Function
    ''' <summary>
    ''' Opens one connection and writes each grid row that has an account. Each row first tries an
    ''' UPDATE by the row's CostNo. If no row matches, it INSERTs a new row. Every row gets the same
    ''' header values from the form, and only CostNo and AccID differ. Afterwards the form returns
    ''' to browse mode and the list is reloaded.
    ''' </summary>
    Sub UPDATERECORD()
        Dim Con1 As New SqlConnection
        Con1.ConnectionString = SqlConstring
        Con1.Open()

        Dim cmd As New SqlCommand
        cmd.Connection = Con1
        cmd.CommandType = CommandType.Text
        Try

            For Each row As DataGridViewRow In DataGridView2.Rows

                If Not row.IsNewRow Then
                    If row.Cells("AccountID").Value.ToString <> "0" And row.Cells("AccountID").Value.ToString <> "" Then
                        Dim n As Integer
                        cmd.Parameters.Clear()
                        cmd.CommandText = "Update  CostProduction set CostName=@CostName,CostStats=@CostStats,CostPercent=@CostPercent,AccID=@AccID,CostType=@CostType,CostNameEng=@CostNameEng Where  CostNo=@CostNo"

                        ' Values are assigned by index further down, so the order of these Add
                        ' calls must match those indexes.
                        cmd.Parameters.Add("@CostNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@CostName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@CostStats", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@CostPercent", SqlDbType.Float).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@CostValue", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@CostType", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters.Add("@CostNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input

                        ' A grid row not yet saved has an empty CostNo, which Val turns into 0.
                        cmd.Parameters(0).Value = Val(row.Cells("CostNo").Value.ToString)
                        cmd.Parameters(1).Value = TxtUnitArb.Text

                        ' CostStats and CostType are stored as combo SelectedIndex values.
                        ' ShowBranches writes them back into SelectedIndex, so the combo item
                        ' order must match the stored numbers.
                        cmd.Parameters(2).Value = CmbActive.SelectedIndex
                        ' Val reads the leading number, so "12.5" gives 12.5 and "" gives 0.
                        cmd.Parameters(3).Value = Val(TxtValue.Text)
                        cmd.Parameters(4).Value = row.Cells("AccountID").Value.ToString
                        cmd.Parameters(5).Value = Val(TxtCostValue.Text)
                        cmd.Parameters(6).Value = CmbTypePay.SelectedIndex
                        cmd.Parameters(7).Value = TxtUnitEng.Text

                        n = cmd.ExecuteNonQuery
                        If n > 0 Then
                            ' Writes an audit entry with the row's CostNo only when the UPDATE
                            ' changed a row.
                            Clsmain.SaveAllTransfer("تعديل نوع تكاليف المنتج", 90, 1, cmd.Parameters(0).Value, 0)

                        End If

                        ' n = 0 means no existing row had this CostNo, so the row is inserted
                        ' instead.
                        If n = 0 Then
                            cmd.Parameters.Clear()
                            cmd.CommandText = "INSERT INTO [CostProduction] ([CostNo],[CostName],[CostStats],[CostPercent],[AccID],[CostValue],[CostType],[CostNameEng]) VALUES (@CostNo,@CostName,@CostStats,@CostPercent,@AccID,@CostValue,@CostType,@CostNameEng) "

                            cmd.Parameters.Add("@CostNo", SqlDbType.Int).Direction = ParameterDirection.Input
                            cmd.Parameters.Add("@CostName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                            cmd.Parameters.Add("@CostStats", SqlDbType.Int).Direction = ParameterDirection.Input
                            cmd.Parameters.Add("@CostPercent", SqlDbType.Float).Direction = ParameterDirection.Input
                            cmd.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            cmd.Parameters.Add("@CostValue", SqlDbType.Int).Direction = ParameterDirection.Input
                            cmd.Parameters.Add("@CostType", SqlDbType.Int).Direction = ParameterDirection.Input
                            cmd.Parameters.Add("@CostNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input

                            ' MaxRecord2 is called once for each inserted row, after earlier
                            ' inserts in this loop have already run.
                            cmd.Parameters(0).Value = Clsmain.MaxRecord2("CostProduction", "CostNo")
                            cmd.Parameters(1).Value = TxtUnitArb.Text
                            cmd.Parameters(2).Value = CmbActive.SelectedIndex
                            cmd.Parameters(3).Value = Val(TxtValue.Text)
                            cmd.Parameters(4).Value = row.Cells("AccountID").Value.ToString
                            cmd.Parameters(5).Value = Val(TxtCostValue.Text)
                            cmd.Parameters(6).Value = CmbTypePay.SelectedIndex
                            cmd.Parameters(7).Value = TxtUnitEng.Text
                            n = cmd.ExecuteNonQuery
                            ' This audit entry is written right after the INSERT, whatever n it
                            ' returned.
                            Clsmain.SaveAllTransfer("إضافة نوع تكاليف المنتج", 90, 0, cmd.Parameters(0).Value, 0)

                        End If
                    End If
                End If
            Next


            BTNENABLEDTRUE()
            SetThisFormPermissions()
            ' Restores browse mode with the same three-step sequence used at load.
            ArchiveFiles()
            ' X is False after New. The list is refilled and its last entry selected. An edit
            ' reselects the same CostValue and reloads it.
            If X = False Then
                FillCom()

                LisBSearch.SelectedIndex = LisBSearch.Items.Count - 1
                Beep()
            Else
                Dim CostValue As String = TxtCostValue.Text
                LisBSearch.SelectedValue = TxtCostValue.Text
                ' Called directly to reload the header and grid from the database, so the grid
                ' shows the CostNo values the inserts stored.
                ShowBranches(CostValue)

            End If

        Catch ex As Exception
            ' Rows written before the exception stay in the table, since the loop uses no
            ' transaction.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

        cmd.Dispose()
        Con1.Close()
    End Sub
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Requires a loaded entry. A user without permission 581 must pass the PIN dialog, and a P of
    ''' 0 there cancels the edit.
    ''' </summary>
    Sub BTNUPDATERECORD()

        If TxtCostValue.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If

        If Not ClsPer.HasPermission(PermissionString, 581) Then
            Dim frmPassword As New Classes.FrmConfimPasswordPIN()

            frmPassword.ShowDialog()
            If frmPassword.P = 0 Then
                Exit Sub
            End If
        End If
        X = True
        BtnEnableFalse()
        TxtUnitArb.Focus()


    End Sub
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    ''' <summary>
    ''' Discards edits by reloading the entry still selected in LisBSearch. After a New, that is the
    ''' entry shown before the New.
    ''' </summary>
    Sub BTNUNDORECORD()
        BTNENABLEDTRUE()
        SetThisFormPermissions()
        ArchiveFiles()
        ShowBranches(LisBSearch.SelectedValue)
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETEDRECORD()
    End Sub
    ''' <summary>
    ''' Enter is turned into Tab. Function keys act only when their button is enabled: F2 New, F3
    ''' Edit, F4 Print, F5 Save, F6 Undo, F8 Delete and Escape Exit. The function never assigns a
    ''' result, so it returns False and the key goes on to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then

            SendKeys.Send("{TAB}")
        End If
        If (keyData = Keys.F8) Then
            If BtnDelete.Enabled = True Then
                DELETEDRECORD()

            Else

                Exit Function
            End If
        End If
        If (keyData = Keys.F4) Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()

            Else

                Exit Function
            End If
        End If

        If (keyData = Keys.F2) Then
            If BtnNew.Enabled = True Then
                BTNADDRECORD()


            Else

                Exit Function
            End If
        End If
        If (keyData = Keys.F6) Then
            If BtnUndo.Enabled = True Then
                BTNUNDORECORD()
            Else

                Exit Function
            End If
        End If


        If (keyData = Keys.F3) Then
            If BtnEdit.Enabled = True Then
                BTNUPDATERECORD()


            Else

                Exit Function
            End If
        End If
        If (keyData = Keys.F5) Then
            If BtnSave.Enabled = True Then
                BTNSAVEANDUPDATERECORD()
            Else

                Exit Function
            End If
        End If
        If (keyData = Keys.Escape) Then

            If BtnExit.Enabled = True Then
                Me.Close()


            Else

                Exit Function
            End If
        End If

    End Function
    ''' <summary>
    ''' Deletes one account row by its CostNo and writes an audit entry whatever the delete
    ''' returned. If a row went, the list is refilled and CoV is reselected so the remaining rows
    ''' reload. If the list is now empty, the form and grid are cleared.
    ''' </summary>
    Sub DELETEDRECORDONLY(IdNo As String, CoV As String)
        Dim Con1 As New SqlConnection
        Con1.ConnectionString = SqlConstring
        Con1.Open()

        Dim cmd As New SqlCommand
        cmd.Connection = Con1
        cmd.CommandType = CommandType.Text
        Try
            cmd.CommandText = "Delete from dbo.CostProduction   Where  CostNo =@CostNo"
            cmd.Parameters.AddWithValue("@CostNo", IdNo)

            Dim n As Integer
            n = cmd.ExecuteNonQuery
            Clsmain.SaveAllTransfer("حذف حساب نوع تكاليف المنتج", 90, 2, IdNo, 0)

            If n > 0 Then

                FillCom()
                If LisBSearch.Items.Count > 0 Then

                    LisBSearch.SelectedValue = CoV
                Else
                    CLEARDATA()
                    LoadDisplayMainAccount(0)

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(Clsmain.GetMsg("NotDeleteN"), Clsmain.GetMsg("HeaderRepN"))

        End Try
        cmd.Dispose()
        Con1.Close()
    End Sub
    ''' <summary>
    ''' Deletes a whole entry, meaning every row sharing TxtCostValue. The confirmation defaults to
    ''' No (Button2), and users without permission 581 must also pass the PIN dialog. After a
    ''' delete, the last list item is selected, which triggers its reload.
    ''' </summary>
    Sub DELETEDRECORD()

        If TxtCostValue.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Dim result As String
        result = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"),
        MessageBoxButtons.YesNo, MessageBoxIcon.Question,
        MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
        If result = vbYes Then

            If Not ClsPer.HasPermission(PermissionString, 581) Then
                Dim frmPassword As New Classes.FrmConfimPasswordPIN()

                frmPassword.ShowDialog()
                If frmPassword.P = 0 Then
                    Exit Sub
                End If
            End If

            Dim Con1 As New SqlConnection
            Con1.ConnectionString = SqlConstring
            Con1.Open()

            Dim cmd As New SqlCommand
            cmd.Connection = Con1
            cmd.CommandType = CommandType.Text
            Try
                cmd.CommandText = "Delete from dbo.CostProduction   where  CostValue =@CostValue"
                cmd.Parameters.AddWithValue("@CostValue", TxtCostValue.Text)

                Dim n As Integer
                n = cmd.ExecuteNonQuery

                Clsmain.SaveAllTransfer("حذف نوع تكاليف المنتج", 90, 3, TxtCostValue.Text, 0)

                If n > 0 Then

                    FillCom()
                    If LisBSearch.Items.Count > 0 Then

                        LisBSearch.SelectedIndex = LisBSearch.Items.Count - 1
                    Else
                        CLEARDATA()
                        LoadDisplayMainAccount(0)
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show(Clsmain.GetMsg("NotDeleteN"), Clsmain.GetMsg("HeaderRepN"))

            End Try
            cmd.Dispose()
            Con1.Close()

        Else
            Exit Sub

        End If

    End Sub
    ''' <summary>
    ''' Exceptions here are ignored, so a selection that fails to load leaves the previous field
    ''' values in place.
    ''' </summary>
    Private Sub LisBSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LisBSearch.SelectedIndexChanged
        Try

            ShowBranches(LisBSearch.SelectedValue)


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reads the first row for the CostValue. All rows of an entry share the header columns, so any
    ''' row is enough. If no row is found, the fields are cleared. The Finally block loads the grid
    ''' for ValueID in every case, including after an error.
    ''' </summary>
    Function ShowBranches(ValueID As String)
        Dim Con1 As New SqlConnection
        Dim cmd As New SqlCommand
        Dim DR As SqlDataReader = Nothing
        Try


            Con1.ConnectionString = SqlConstring

            cmd.Connection = Con1

            Con1.Open()
            cmd.CommandText = "select * from CostProduction where CostValue =@CostValue"
            cmd.Parameters.AddWithValue("@CostValue", ValueID)
            DR = cmd.ExecuteReader

            If DR.Read = True Then

                TxtCostValue.Text = DR("CostValue").ToString

                TxtUnitArb.Text = DR("CostName").ToString
                TxtUnitEng.Text = DR("CostNameEng").ToString

                ' Val normalizes the stored percent before it is shown, so a value such as 12.50
                ' shows as 12.5.
                TxtValue.Text = Val(DR("CostPercent").ToString)
                ' The string is converted to an index. A stored number outside the combo's range
                ' throws, and the silent catch leaves the fields partly filled.
                CmbActive.SelectedIndex = DR("CostStats").ToString
                CmbTypePay.SelectedIndex = DR("CostType").ToString

            Else

                CLEARDATA()

            End If

            DR.Close()
            Con1.Close()

        Catch ex As Exception

        Finally
            If DR IsNot Nothing Then DR.Close()
            Con1.Close()

            LoadDisplayMainAccount(ValueID)
        End Try
    End Function
    ''' <summary>
    ''' Index 0 of CmbSearch filters LisBSearch by CostValue. Index 1 filters by the name column of
    ''' the current language. Each keystroke refills the list.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged

        If CmbSearch.SelectedIndex = 0 Then
            Clsmain.SearchTabNo6("CostProduction", "CostName", "CostValue", "CostValue", TxtSearch.Text, LisBSearch)

        ElseIf CmbSearch.SelectedIndex = 1 Then
            If currentLanguage = "ar-Sa" Then

                Clsmain.SearchTabNo6("CostProduction", "CostName", "CostValue", "CostName", TxtSearch.Text, LisBSearch)

            ElseIf currentLanguage = "en-Us" Then

                Clsmain.SearchTabNo6("CostProduction", "CostNameEng", "CostValue", "CostNameEng", TxtSearch.Text, LisBSearch)
            End If
        End If

    End Sub

    Private Sub TxtUnitNo_KeyDown(sender As Object, e As KeyEventArgs)

    End Sub

    ''' <summary>
    ''' Allows only digits, Enter (13), NUL (0) and Backspace (8) and discards every other key.
    ''' </summary>
    Private Sub TxtUnitNo_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtUnitNo_TextChanged(sender As Object, e As EventArgs)

    End Sub


    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Builds SQL over View_CostProduction. Without search text it selects all rows. Otherwise it
    ''' uses a prefix LIKE on CostValue or on the current-language name, matching CmbSearch. Each
    ''' name is shown joined to AccName with " | ". Errors are silently ignored.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim Sqlstring As String = ""

            Dim Ds As New Reports.DSReport
            If TxtSearch.Text = "" Then

                Sqlstring = "Select CostNo,CostName +' | '+ AccName as CostName,CostPercent,CostStats,AccID,CostType from View_CostProduction"


            Else

                If CmbSearch.SelectedIndex = 0 Then

                    ' Single quotes in the search text are doubled. For example, O'N becomes like
                    ' N'O''N%'.
                    Sqlstring = "Select CostNo,CostName +' | '+ AccName as CostName,CostPercent,CostStats,AccID,CostType from View_CostProduction where  CostValue  like N'" & TxtSearch.Text.Replace("'", "''") & "%'"

                ElseIf CmbSearch.SelectedIndex = 1 Then
                    If currentLanguage = "ar-Sa" Then

                        Sqlstring = "Select CostNo,CostName +' | '+ AccName as CostName,CostPercent,CostStats,AccID,CostType from View_CostProduction where  CostName  like N'" & TxtSearch.Text.Replace("'", "''") & "%'"

                    ElseIf currentLanguage = "en-Us" Then
                        Sqlstring = "Select CostNo,CostNameEng +' | '+ AccName as CostName,CostPercent,CostStats,AccID,CostType from View_CostProduction where  CostNameEng  like N'" & TxtSearch.Text.Replace("'", "''") & "%'"

                    End If

                End If
            End If

            Dim Da As String = ""
            If currentLanguage = "ar-Sa" Then

                ' The report file is chosen by language and loaded from the application's startup
                ' folder.
                Da = Application.StartupPath & "\CostProduction.rpt"

            ElseIf currentLanguage = "en-Us" Then

                Da = Application.StartupPath & "\CostProductionEng.rpt"

            End If


            Dim objRpt As New Reports.ClsReport
            objRpt.SetvaluesForReport(Sqlstring, Ds, Da, "CostProduction")

            Dim frm As New Reports.FrmMainReport
            frm.Show()

        Catch ex As Exception

        End Try

    End Function

    Private Sub GroupBox3_Enter(sender As Object, e As EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub TxtUnitArb_GotFocus(sender As Object, e As EventArgs) Handles TxtUnitArb.GotFocus
        Clsmain.SetKeyboardLanguage("AR")
    End Sub


    Private Sub TxtUnitEng_GotFocus(sender As Object, e As EventArgs) Handles TxtUnitEng.GotFocus
        Clsmain.SetKeyboardLanguage("EN")
    End Sub

    ''' <summary>
    ''' Allows digits (48–57), '.' (46) and Backspace (8). More than one dot is not blocked, and Val
    ''' then stops at the second dot, so "1.2.3" is read as 1.2.
    ''' </summary>
    Private Sub TxtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtValue.KeyPress

        If (Asc(e.KeyChar) >= 48) And (Asc(e.KeyChar) <= 57) Then
        ElseIf (Asc(e.KeyChar) = 46) Or (Asc(e.KeyChar) = 8) Then

        Else
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' In percent mode, a value over 100 is replaced, so typing 150 leaves 100. Changing CmbTypePay
    ''' to 0 later does not re-check the value until the text changes again.
    ''' </summary>
    Private Sub TxtValue_TextChanged(sender As Object, e As EventArgs) Handles TxtValue.TextChanged
        If CmbTypePay.SelectedIndex = 0 Then
            If Val(TxtValue.Text) > 100 Then
                TxtValue.Text = 100
            End If
        End If
    End Sub

    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Try
            ' The grid is never disabled in browse mode. There, a click on any cell goes to the
            ' else branch and, when delete is allowed, offers to delete that single row by CostNo.
            If BtnSave.Enabled = True Then
                ' For a New entry, this column clears the account in any row. During Edit it
                ' clears only rows without a CostNo, so saved rows keep their account.
                If e.ColumnIndex = DataGridView2.Columns("AddAcc1").Index.ToString Then

                    If X = False Then
                        DataGridView2.CurrentRow.Cells("AccountID").Value = ""
                        DataGridView2.CurrentRow.Cells("CmbAccountName").Value = ""
                    Else
                        If DataGridView2.CurrentRow.Cells("CostNo").Value.ToString = "" Then

                            DataGridView2.CurrentRow.Cells("AccountID").Value = ""
                            DataGridView2.CurrentRow.Cells("CmbAccountName").Value = ""
                        Else


                        End If

                    End If
                ElseIf e.ColumnIndex = DataGridView2.Columns("BtnAcc").Index.ToString Then
                    ' The picked account is written to both cells because the combo column's value
                    ' is the account id.
                    Dim Main As New Accounting.FrmTreeAccount
                    Main.ShowDialog()
                    DataGridView2.CurrentRow.Cells("AccountID").Value = Main.AccNoR
                    DataGridView2.CurrentRow.Cells("CmbAccountName").Value = Main.AccNoR

                End If
            Else
                If BtnDelete.Enabled = False Then
                    Exit Sub
                End If
                Dim result As String
                result = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"),
         MessageBoxButtons.YesNo, MessageBoxIcon.Question,
         MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                If result = vbYes Then
                    If Not ClsPer.HasPermission(PermissionString, 581) Then
                        Dim frmPassword As New Classes.FrmConfimPasswordPIN()

                        frmPassword.ShowDialog()
                        If frmPassword.P = 0 Then
                            Exit Sub
                        End If
                    End If
                    ' Passes the clicked row's CostNo to delete and the current CostValue to
                    ' reselect afterwards.
                    DELETEDRECORDONLY(DataGridView2.CurrentRow.Cells("CostNo").Value, TxtCostValue.Text)
                Else
                    Exit Sub

                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub
    ''' <summary>
    ''' Loads the CostNo and AccountID rows for VaID into Tb and binds them to the grid. It then
    ''' adds blank rows: Loopc = 100 − rows, and the loop runs Loopc + 1 times. With 3 stored rows,
    ''' Loopc is 97, 98 blank rows are added and the grid holds 101 rows. Above 100 stored rows,
    ''' Loopc is negative and nothing is added.
    ''' </summary>
    Private Sub LoadDisplayMainAccount(VaID As String)
        Try

            Ad = New SqlDataAdapter("SELECT CostNo,AccID as AccountID FROM CostProduction where CostValue=@CostValue", SqlConstring)
            ' A Nothing VaID is sent as "". A numeric 0 from BTNADDRECORD arrives as "0".
            Ad.SelectCommand.Parameters.AddWithValue("@CostValue", If(VaID, ""))


            cmd = New SqlCommandBuilder(Ad)
            ' Clear empties the rows of every table in Tb but keeps their columns, so Fill can add
            ' into MainAcc again.
            Tb.Clear()
            Ad.Fill(Tb, "MainAcc")

            DataGridView2.DataSource = Tb.Tables("MainAcc")

            Dim Loopc As Integer = 100 - Tb.Tables("MainAcc").Rows.Count

            For I As Integer = 0 To Loopc
                Dim Dr = Tb.Tables("MainAcc").NewRow()
                ' A blank AccountID is what ChechEnterData and UPDATERECORD skip when saving.
                Dr("AccountID") = ""

                Tb.Tables("MainAcc").Rows.Add(Dr)
            Next

            FillData()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Copies each row's AccountID into its CmbAccountName cell so the combo column shows the
    ''' linked account.
    ''' </summary>
    Private Sub FillData()
        Try
            For Each row As DataGridViewRow In DataGridView2.Rows
                row.Cells("CmbAccountName").Value = row.Cells("AccountID").Value
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' On any cell change, copies every row's non-empty combo value into AccountID, which keeps the
    ''' saved id in step with the picked account. An empty combo leaves AccountID unchanged, which
    ''' is why the clear action blanks both cells.
    ''' </summary>
    Private Sub DataGridView2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        Try
            For Each row As DataGridViewRow In DataGridView2.Rows
                If Not row.IsNewRow Then
                    If row.Cells("CmbAccountName").Value <> "" Then

                        row.Cells("AccountID").Value = row.Cells("CmbAccountName").Value

                    End If

                End If

            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CmbActive_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbActive.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Repeats FillData once the form is displayed, after the grid was filled during load.
    ''' </summary>
    Private Sub FrmCostProduction_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        FillData()
    End Sub


    Private Sub TxtUnitEng_TextChanged(sender As Object, e As EventArgs) Handles TxtUnitArb.TextChanged
    End Sub

    ''' <summary>
    ''' Type 0 shows "( % )" and turns on the 100 cap in TxtValue_TextChanged. Every other type
    ''' shows "( * )".
    ''' </summary>
    Private Sub CmbTypePay_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypePay.SelectedIndexChanged
        Try
            If CmbTypePay.SelectedIndex = 0 Then
                LblCo.Text = "( % )"
            Else
                LblCo.Text = "( * )"

            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
