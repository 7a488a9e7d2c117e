' Maintains user groups and the permission flags each group grants, shown as two check-box trees
' whose nodes map to character positions in two permission strings. On load, the groups are
' listed, the trees are built from the PermissionsList and PermissionsListHR tables, and the
' selected group is read into text boxes and then onto the trees. Checking a node rewrites its
' position in the matching hidden text box. Save writes those strings back to UsersGroups. The
' shared field X decides whether Save inserts or updates, so New or Edit must run before Save.
Imports System.Data.SqlClient
Imports Classes
Public Class FrmUsersGroups
    ''' <summary>
    ''' Helper used for lookups, list filling, messages, new numbers, keyboard switching and the
    ''' transfer log.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Gives permission checks against the global PermissionString and the expected lengths of both
    ''' permission strings.
    ''' </summary>
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Save reads this flag: BTNADDRECORD sets it False so Save inserts, and BTNUPDATERECORD sets
    ''' it True so Save updates. It starts True.
    ''' </summary>
    Dim X As Boolean = True

    ''' <summary>
    ''' The order matters. The list is filled and the buttons are set before the trees are built,
    ''' and the trees must exist before the first group is shown, because showing a group checks
    ''' tree nodes by name.
    ''' </summary>
    Private Sub FrmUsersGroups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Arabic is the default layout. Only English mirrors the controls.
            If currentLanguage = "ar-Sa" Then
            ElseIf currentLanguage = "en-Us" Then
                flipflop()
            End If

            FillData()
            ' Loads the logged-in user's permission string for the current branch.
            ' SetThisFormPermissions, called next through BTNENABLEDTRUE, reads it.
            PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
            BTNENABLEDTRUE()
            FillList1()
            FillList2()
            ' Runs after BTNENABLEDTRUE so its lock on the editing buttons overrides the
            ' permission-based enabling.
            ArchiveFiles()
            ' Shows the group that is currently selected once the trees are ready.
            LisBSearch_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            ' The lock is applied on failure too, so a partly loaded form still cannot be edited
            ' when FYear is set.
            ArchiveFiles()
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors controls horizontally for a left-to-right layout, but only those sitting directly on
    ''' a TabPage that is itself a child of a top-level control.
    ''' </summary>
    Public Sub flipflop()
        For Each parentCtrl As Control In Me.Controls
            With parentCtrl
                For Each tabpageCtrl As Control In parentCtrl.Controls
                    If TypeOf tabpageCtrl Is TabPage Then
                        For Each sibling As Control In tabpageCtrl.Controls
                            With sibling
                                ' New Left = page width − (old Left + old Width). Example: on a
                                ' page 500 wide, a control at Left 20 and Width 100 moves to 500 −
                                ' 120 = 380. Top is unchanged.
                                .Location = New Point(Val(tabpageCtrl.Width - (sibling.Left + sibling.Width)), sibling.Top)
                            End With
                        Next sibling
                    End If
                Next tabpageCtrl
            End With
        Next parentCtrl
    End Sub

    ''' <summary>
    ''' When FYear is true, every button that could change data is disabled. Print and Exit stay as
    ''' they were.
    ''' </summary>
    Public Sub ArchiveFiles()
        If FYear Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Adds a child node for each row whose PerParent equals parentID, then recurses using that
    ''' row's PermissionsCode as the new parent. The whole table is rescanned at each level. Rows
    ''' with a null PerParent are never placed. Any error is swallowed, which leaves the tree partly
    ''' built.
    ''' </summary>
    Public Sub CreateTreeView1(ByVal parentNode As TreeNodeCollection, ByVal parentID As Integer, ByVal mytab As DataTable)
        Try
            For Each row As DataRow In mytab.Rows
                If IsDBNull(row("PerParent")) Then
                Else
                    If Convert.ToInt32(row("PerParent")) = parentID Then
                        ' The node name "Node" plus the code is what PermissionNum later reads
                        ' back as the position in the permission string, e.g. code 12 gives
                        ' "Node12" and position 12.
                        Dim nodeValue As String = "Node" & row("PermissionsCode").ToString
                        ' If the language is neither of the two values, no node is added for the
                        ' row and its subtree is skipped.
                        If currentLanguage = "ar-Sa" Then
                            Dim nodeText As String = row("PerName").ToString
                            Dim newNode As TreeNodeCollection = parentNode.Add(nodeValue, nodeText).Nodes
                            Call CreateTreeView1(newNode, Convert.ToInt32(row("PermissionsCode")), mytab)
                        ElseIf currentLanguage = "en-Us" Then
                            Dim nodeText As String = row("PerNameEng").ToString
                            Dim newNode As TreeNodeCollection = parentNode.Add(nodeValue, nodeText).Nodes
                            Call CreateTreeView1(newNode, Convert.ToInt32(row("PermissionsCode")), mytab)

                        End If

                    End If
                End If

            Next row
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds TreeView2 from the HR table the same way, taking the English caption from the "Eng"
    ''' column.
    ''' </summary>
    Public Sub CreateTreeView2(ByVal parentNode As TreeNodeCollection, ByVal parentID As Integer, ByVal mytab As DataTable)
        Try
            For Each row As DataRow In mytab.Rows
                If IsDBNull(row("PerParent")) Then
                Else
                    If Convert.ToInt32(row("PerParent")) = parentID Then
                        Dim nodeValue As String = "Node" & row("PermissionsCode").ToString
                        If currentLanguage = "ar-Sa" Then
                            Dim nodeText As String = row("PerName").ToString
                            Dim newNode As TreeNodeCollection = parentNode.Add(nodeValue, nodeText).Nodes
                            Call CreateTreeView2(newNode, Convert.ToInt32(row("PermissionsCode")), mytab)
                        ElseIf currentLanguage = "en-Us" Then
                            Dim nodeText As String = row("Eng").ToString
                            Dim newNode As TreeNodeCollection = parentNode.Add(nodeValue, nodeText).Nodes
                            Call CreateTreeView2(newNode, Convert.ToInt32(row("PermissionsCode")), mytab)

                        End If

                    End If
                End If

            Next row
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole permission list, ordered by TypeO and then code, so siblings appear in that
    ''' order, and rebuilds TreeView1 under one root named "Node0". That name parses to 0, so the
    ''' root never maps to a string position.
    ''' </summary>
    Public Sub FillList1()
        Dim str As String
        str = "Select * from PermissionsList  Order By TypeO,PermissionsCode"
        Dim dad As New SqlDataAdapter(str, SqlConstring)
        Dim fulldata As New DataTable
        dad.Fill(fulldata)
        dad.Dispose()
        ' BeginUpdate/EndUpdate stop the control from redrawing while nodes are added one by one.
        TreeView1.BeginUpdate()
        TreeView1.Nodes.Clear()
        'Add a root node 
        Dim mainNode As TreeNode = TreeView1.Nodes.Add(Clsmain.GetMsg("PermissionUser"))
        mainNode.ForeColor = Color.DarkOrange
        mainNode.Name = "Node0"
        mainNode.Checked = False
        ' Top-level permissions are the rows whose PerParent is 0.
        Call CreateTreeView1(mainNode.Nodes, 0, fulldata)
        TreeView1.EndUpdate()
        TreeView1.CollapseAll()
        TreeView1.Nodes(0).Expand()
    End Sub

    ''' <summary>
    ''' Same as FillList1 for the HR list and TreeView2. The table is ordered only by TypeO.
    ''' </summary>
    Public Sub FillList2()
        Dim str As String
        str = "Select * from PermissionsListHR  Order By TypeO"
        Dim dad As New SqlDataAdapter(str, SqlConstring)
        Dim fulldata As New DataTable
        dad.Fill(fulldata)
        dad.Dispose()
        TreeView2.BeginUpdate()
        TreeView2.Nodes.Clear()
        Dim mainNode As TreeNode = TreeView2.Nodes.Add(Clsmain.GetMsg("PermissionUser"))
        mainNode.ForeColor = Color.DarkOrange
        mainNode.Name = "Node0"
        mainNode.Checked = False
        Call CreateTreeView2(mainNode.Nodes, 0, fulldata)
        TreeView2.EndUpdate()
        TreeView2.CollapseAll()
        TreeView2.Nodes(0).Expand()
    End Sub

    ''' <summary>
    ''' Turns on check boxes for both trees and collapses them to the root. Called when a new group
    ''' is started.
    ''' </summary>
    Public Sub TreeTrue()
        TreeView1.CheckBoxes = True
        TreeView2.CheckBoxes = True
        TreeView1.CollapseAll()
        TreeView2.CollapseAll()
        TreeView1.Nodes(0).Expand()
        TreeView2.Nodes(0).Expand()
    End Sub

    ''' <summary>
    ''' Each button is enabled only if the user's permission string grants the code passed for it.
    ''' This runs after BTNENABLEDTRUE has enabled everything, so it can only narrow access.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 817)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 818)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 819)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 820)
    End Sub

    ''' <summary>
    ''' Blanks TextBoxes and ComboBoxes that sit directly on the form, but only TextBoxes (not
    ''' ComboBoxes) on tab pages one level down. Controls nested deeper are not touched.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each ctrl In Me.Controls
            With ctrl
                If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Then
                    ctrl.Text = ""
                End If
                For Each ctrl2 As Control In ctrl.Controls
                    If TypeOf ctrl2 Is TabPage Then
                        For Each ctrl3 As Control In ctrl2.Controls
                            If TypeOf ctrl3 Is TextBox Then
                                With ctrl3
                                    ctrl3.Text = ""
                                End With
                            End If
                        Next
                    End If
                Next
            End With
        Next
    End Sub


    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        BTNADDRECORD()
    End Sub

    ''' <summary>
    ''' Switches to insert mode. The form is cleared, inputs are unlocked and a number is proposed
    ''' from MaxRecord2. The number box is read-only, so the user cannot change the proposed number.
    ''' </summary>
    Public Sub BTNADDRECORD()
        X = False
        CLEARDATA()
        BtnEnableFalse()
        TxtUserNo.ReadOnly = True
        TxtUserNo.Text = Clsmain.MaxRecord2("UsersGroups", "GroupUserNo")
        TreeTrue()
        TxtUserGArb.Focus()
        TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Walks the whole control tree depth-first, so TextBoxes and ComboBoxes inside nested
    ''' containers and tab pages are all disabled.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctl As Control In root.Controls
            EnableFalseTextBox(ctl)

            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).Enabled = False
            End If
            If TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).Enabled = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirror of EnableFalseTextBox. It enables the same controls recursively.
    ''' </summary>
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctl As Control In root.Controls
            EnableTrueTextBox(ctl)

            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).Enabled = True
            End If
            If TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).Enabled = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Browse state: editing buttons are on, Save and Undo are off and the inputs are locked.
    ''' SetThisFormPermissions runs last so permission checks override the blanket enabling.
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
        EnableFalseTextBox(Me)
        SetThisFormPermissions()
    End Sub

    ''' <summary>
    ''' Editing state: only Save and Undo are usable, and the group list is locked so the selection
    ''' cannot change mid-edit.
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
        EnableTrueTextBox(Me)
    End Sub

    ''' <summary>
    ''' Nothing is written unless Validations returns True. X then picks insert or update.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            If X = False Then
                'X=false   >>>>>>>>> Add KAI X=false yani Record Jdid...
                SAVERECORD()
            ElseIf X = True Then
                'x=True  ..>>>>>>>>>>>> update
                UPDATERECORD()
            End If
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    ''' <summary>
    ''' If the name box for the other language is blank, it is filled from the current-language
    ''' name, so both name columns are stored non-empty.
    ''' </summary>
    Public Sub TestLanguege()
        If currentLanguage = "ar-Sa" And TxtUserGEng.Text.Trim = "" Then
            TxtUserGEng.Text = TxtUserGArb.Text
        ElseIf currentLanguage = "en-Us" And TxtUserGArb.Text.Trim = "" Then
            TxtUserGArb.Text = TxtUserGEng.Text
        End If
    End Sub

    ''' <summary>
    ''' Each failed check shows a message and focuses the field. The name checks leave with Exit
    ''' Function, which returns False, the default Boolean. The number checks set Test and carry on
    ''' to the later checks.
    ''' </summary>
    Public Function Validations() As Boolean
        TestLanguege()
        Dim Test As Boolean = True
        If Not IsNumeric(TxtUserNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtUserNo.Focus()
            Test = False
        Else

        End If

        If currentLanguage = "ar-Sa" Then
            If TxtUserGArb.Text = "" Then
                MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
                TxtUserGArb.Focus()
                Test = False
                Exit Function
            End If
        ElseIf currentLanguage = "en-Us" Then
            If TxtUserGEng.Text = "" Then
                MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
                TxtUserGEng.Focus()
                Test = False
                Exit Function
            End If

        End If
        ' Only in insert mode does the group number have to be new. GetCount3 must return "0".
        If X = False Then
            If Clsmain.GetCount3("UsersGroups", "GroupUserNo", TxtUserNo.Text) = "0" Then
            Else
                TabControl1.SelectedIndex = 0
                MessageBox.Show(Clsmain.GetMsg("NoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                TxtUserNo.Focus()
                Test = False
            End If
        End If


        ' The name in the current language must not already be used by a group with a different
        ' number. Excluding the current number lets an update keep its own name.
        If currentLanguage = "ar-Sa" Then
            If Clsmain.GetCountNot5("UsersGroups", "GroupUserName", TxtUserGArb.Text, "GroupUserNo", TxtUserNo.Text) = "0" Then
            Else
                TabControl1.SelectedIndex = 0
                MessageBox.Show(Clsmain.GetMsg("NameFoundN"), Clsmain.GetMsg("HeaderRepN"))
                TxtUserGArb.Focus()
                Test = False
                Exit Function
            End If
        ElseIf currentLanguage = "en-Us" Then
            If Clsmain.GetCountNot5("UsersGroups", "GroupUserNameEng", TxtUserGEng.Text, "GroupUserNo", TxtUserNo.Text) = "0" Then
            Else
                TabControl1.SelectedIndex = 0
                MessageBox.Show(Clsmain.GetMsg("NameFoundN"), Clsmain.GetMsg("HeaderRepN"))
                TxtUserGEng.Focus()
                Test = False
                Exit Function
            End If
        End If
        Return Test
    End Function

    ''' <summary>
    ''' Inserts the group from the form fields. The connection is opened outside Try, so a failure
    ''' to connect reaches the caller rather than the message box.
    ''' </summary>
    Public Sub SAVERECORD()
        Dim SqlConn As New SqlConnection
        SqlConn.ConnectionString = SqlConstring
        SqlConn.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = SqlConn
        cmd.CommandType = CommandType.Text
        Try

            cmd.CommandText = "INSERT INTO UsersGroups(GroupUserNo,GroupUserName,GroupUserNameEng,PermssisonString,PermssisonStringHr,FrmValue) VALUES (@GroupUserNo,@GroupUserName,@GroupUserNameEng,@PermssisonString,@PermssisonStringHr,@FrmValue)"
            ' Parameters are added in the same order as the Parameters(n) index assignments below.
            ' Reordering either list would put values in the wrong columns.
            cmd.Parameters.Add("@GroupUserNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@GroupUserName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@GroupUserNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PermssisonString", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PermssisonStringHr", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
            ' CType throws on a non-numeric number. Validations has already checked that it is
            ' numeric.
            cmd.Parameters(0).Value = CType(TxtUserNo.Text, Integer)
            cmd.Parameters(1).Value = TxtUserGArb.Text
            cmd.Parameters(2).Value = TxtUserGEng.Text
            ' An empty permission box stores a fixed all-ones string instead of an empty value.
            If TxtPermssisonString.Text = "" Then
                cmd.Parameters(3).Value = "1111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111"
            Else
                cmd.Parameters(3).Value = TxtPermssisonString.Text
            End If
            If TxtPermssisonStringHr.Text = "" Then
                cmd.Parameters(4).Value = "111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111"
            Else
                cmd.Parameters(4).Value = TxtPermssisonStringHr.Text
            End If
            ' FrmValue 1 is the value FillData and the print query filter on, so the saved group
            ' appears in the list.
            cmd.Parameters(5).Value = 1
            Dim i As Integer
            i = cmd.ExecuteNonQuery
            If i > 0 Then
                ' Logs the action. The third argument is 0 here, 1 in UPDATERECORD and 2 in
                ' DELETEDRECORD.
                Clsmain.SaveAllTransfer("إضافة مجموعة مستخدم", 223, 0, TxtUserNo.Text, CStr(0))


                TxtUserNo.ReadOnly = True
                BTNENABLEDTRUE()
                ' Refreshes the group list after the insert.
                FillData()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        cmd.Dispose()
        SqlConn.Close()
    End Sub

    ''' <summary>
    ''' Updates the name and both permission strings of the group with this number. The group number
    ''' itself is never changed.
    ''' </summary>
    Public Sub UPDATERECORD()
        Dim SqlConn As New SqlConnection
        SqlConn.ConnectionString = SqlConstring
        SqlConn.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = SqlConn
        cmd.CommandType = CommandType.Text
        Try

            cmd.CommandText = "Update UsersGroups set GroupUserName=@GroupUserName,GroupUserNameEng=@GroupUserNameEng,PermssisonString=@PermssisonString,PermssisonStringHr=@PermssisonStringHr where GroupUserNo=@GroupUserNo"
            cmd.Parameters.Add("@GroupUserNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@GroupUserName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@GroupUserNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PermssisonString", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PermssisonStringHr", SqlDbType.NText).Direction = ParameterDirection.Input
            ' The same index-based assignment as in SAVERECORD, so the Add order must match.
            cmd.Parameters(0).Value = CType(TxtUserNo.Text, Integer)
            cmd.Parameters(1).Value = TxtUserGArb.Text
            cmd.Parameters(2).Value = TxtUserGEng.Text
            If TxtPermssisonString.Text = "" Then
                cmd.Parameters(3).Value = "1111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111"
            Else
                cmd.Parameters(3).Value = TxtPermssisonString.Text
            End If
            If TxtPermssisonStringHr.Text = "" Then
                cmd.Parameters(4).Value = "111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111"
            Else
                cmd.Parameters(4).Value = TxtPermssisonStringHr.Text
            End If

            Dim i As Integer
            i = cmd.ExecuteNonQuery
            If i > 0 Then
                Clsmain.SaveAllTransfer("تعديل مجموعة مستخدم", 223, 1, TxtUserNo.Text, CStr(0))
                Dim Message As String
                ' After a successful update the user may push the group's main permission string
                ' onto every user linked to the group.
                Message = MessageBox.Show(Clsmain.GetMsg("PerUserCopy"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                If Message = vbYes Then
                    ' Reuses the same command and its bound parameters. Only @PermssisonString and
                    ' @GroupUserNo appear in this statement, so the group's new main string is
                    ' copied and the HR string is not.
                    cmd.CommandText = "Update UserDataPermission Set PermssisonString=@PermssisonString Where  UserGroupID=@GroupUserNo"
                    i = cmd.ExecuteNonQuery
                    ' The count shown is the number of UserDataPermission rows the copy changed.
                    MessageBox.Show(Clsmain.GetMsg("UpdateUserDone") & i, Clsmain.GetMsg("HeaderRepN"))
                End If
                BTNENABLEDTRUE()

                ' FillData reloads the list and loses the selection. Restoring the index reselects
                ' the edited group, which raises SelectedIndexChanged and reloads it.
                Dim CurrentIndex As Integer = LisBSearch.SelectedIndex

                FillData()
                LisBSearch.SelectedIndex = CurrentIndex

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        cmd.Dispose()
        SqlConn.Close()

    End Sub

    ''' <summary>
    ''' Takes the first 8 characters plus the single characters at zero-based positions 282, 423 and
    ''' 463, and returns True only if none of them is "1". A string shorter than 464 characters
    ''' makes Substring throw.
    ''' </summary>
    Function CheckForAlphaCharacters(ByVal StringToCheck As String) As Boolean
        Dim YesChar As Boolean = True

        Dim StringBuider As String = StringToCheck.Substring(0, 8) & _
        StringToCheck.Substring(282, 1) &
        StringToCheck.Substring(423, 1) &
        StringToCheck.Substring(463, 1)

        For Counter As Integer = 0 To StringBuider.Length - 1

            If StringBuider(Counter) = "1" Then
                YesChar = False
                Exit For
            End If

        Next
        Return YesChar
    End Function

    ''' <summary>
    ''' Returns True only if none of the first 10 characters is "1". A string shorter than 10
    ''' characters makes Substring throw.
    ''' </summary>
    Function CheckForAlphaCharactersHr(ByVal StringToCheck As String) As Boolean
        Dim YesChar As Boolean = True

        Dim StringBuider As String = StringToCheck.Substring(0, 10)


        For Counter As Integer = 0 To StringBuider.Length - 1

            If StringBuider(Counter) = "1" Then
                YesChar = False
                Exit For
            End If

        Next
        Return YesChar
    End Function

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        BTNUPDATERECORD()
    End Sub

    ''' <summary>
    ''' Edit needs a loaded group. Users without permission 581 must pass the PIN dialog, and the
    ''' edit stops when that dialog's P is 0. Otherwise the form enters update mode.
    ''' </summary>
    Public Sub BTNUPDATERECORD()
        If TxtUserNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        Else
            If Not ClsPer.HasPermission(PermissionString, 581) Then
                Dim FrmConfimPasswordPIN As New FrmConfimPasswordPIN
                FrmConfimPasswordPIN.ShowDialog()
                If FrmConfimPasswordPIN.P = 0 Then
                    Exit Sub
                End If
            End If
            X = True
            BtnEnableFalse()
        End If
    End Sub

    Private Sub BtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub

    ''' <summary>
    ''' Drops any unsaved changes by returning to browse state and reloading the selected group from
    ''' the database.
    ''' </summary>
    Public Sub BTNUNDORECORD()
        BTNENABLEDTRUE()
        TxtUserNo.ReadOnly = True
        ShowGroupUsers(LisBSearch.SelectedValue)

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        DELETEDRECORD()
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab to move between fields. Each function key runs the same routine as
    ''' its button, but only while that button is enabled, so keyboard shortcuts follow the same
    ''' permission and mode rules.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.F8 Then
            If BtnDelete.Enabled Then
                DELETEDRECORD()
            Else

            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled Then
                BTNPRINTED()
            Else

            End If
        End If
        If keyData = Keys.F2 Then
            If BtnNew.Enabled Then
                BTNADDRECORD()
            Else

            End If
        End If
        If keyData = Keys.F6 Then
            If BtnUndo.Enabled Then
                BTNUNDORECORD()
            Else

            End If
        End If
        If keyData = Keys.F3 Then
            If BtnEdit.Enabled Then
                BTNUPDATERECORD()
            Else

            End If
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled Then
                BTNSAVEANDUPDATERECORD()
            Else

            End If
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled Then
                Me.Close()
            Else

            End If
        End If

    End Function
    ''' <summary>
    ''' Needs a loaded group and a Yes confirmation. Users without permission 581 must also pass the
    ''' PIN dialog.
    ''' </summary>
    Public Sub DELETEDRECORD()
        If TxtUserNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Dim Message As String
        Message = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)

        If Message = vbYes Then
            If Not ClsPer.HasPermission(PermissionString, 581) Then
                Dim FrmConfimPasswordPIN As New FrmConfimPasswordPIN
                FrmConfimPasswordPIN.ShowDialog()
                If FrmConfimPasswordPIN.P = 0 Then
                    Exit Sub
                End If
            End If

            Dim SqlConn As New SqlConnection
            SqlConn.ConnectionString = SqlConstring
            SqlConn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = SqlConn
            cmd.CommandType = CommandType.Text
            Try
                cmd.CommandText = "Delete from dbo.UsersGroups " & _
                " where  GroupUserNo =@GroupUserNo"
                ' Bound as text. SQL Server converts it when comparing with GroupUserNo.
                cmd.Parameters.AddWithValue("@GroupUserNo", TxtUserNo.Text)
                Dim i As Integer
                i = cmd.ExecuteNonQuery
                ' The deletion is logged even when no row matched (i = 0). The list is refreshed
                ' only when a row was removed.
                Clsmain.SaveAllTransfer("حذف مجموعة مستخدم", 223, 2, TxtUserNo.Text, CStr(0))
                If i > 0 Then
                    FillData()
                End If
            Catch ex As Exception
                ' Any database error, such as a failure to delete, shows the same generic message.
                MessageBox.Show(Clsmain.GetMsg("NotDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            End Try
            cmd.Dispose()
            SqlConn.Close()
        End If
    End Sub

#Region "Groups "

    ''' <summary>
    ''' Reads one group by number into the text boxes, then projects both permission strings onto
    ''' the trees. If no row matches, the boxes keep their previous values. Errors only close the
    ''' connection.
    ''' </summary>
    Public Function ShowGroupUsers(ByVal ValueID As String)
        Dim sqlconn As New SqlConnection
        Try

            sqlconn.ConnectionString = SqlConstring
            Dim cmd As New SqlCommand
            cmd.Connection = sqlconn
            sqlconn.Open()
            cmd.CommandText = "Select * from UsersGroups where GroupUserNo=@GroupUserNo "
            cmd.Parameters.AddWithValue("@GroupUserNo", ValueID)
            Dim rd As SqlDataReader
            rd = cmd.ExecuteReader
            If rd.Read Then
                TxtID.Text = rd("ID").ToString
                TxtUserNo.Text = rd("GroupUserNo").ToString
                TxtUserGArb.Text = rd("GroupUserName").ToString
                TxtUserGEng.Text = rd("GroupUserNameEng").ToString
                ' Both strings are first forced to their expected lengths, so every tree position
                ' has a character to read.
                TxtPermssisonString.Text = GetLengthPer(rd("PermssisonString").ToString)
                TxtPermssisonStringHr.Text = GetLengthPerHr(rd("PermssisonStringHr").ToString)
            End If
            rd.Close()
            sqlconn.Close()
            ShowPer()
            ShowPerHr()
        Catch ex As Exception
            sqlconn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Applies TxtPermssisonString to TreeView1. An empty box unchecks everything through a string
    ''' of zeros of the expected length.
    ''' </summary>
    Public Sub ShowPer()

        Try

            If TxtPermssisonString.Text <> "" Then
                AssignPermission(TxtPermssisonString.Text)
            Else
                ' PadLeft on "0" with "0" gives a string of zeros of the full length.
                AssignPermission("0".PadLeft(ClsPer.PermissionStringLength, "0"))
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Sub ShowPerHr()

        Try

            If TxtPermssisonStringHr.Text <> "" Then
                AssignPermissionHr(TxtPermssisonStringHr.Text)
            Else
                AssignPermissionHr("0".PadLeft(ClsPer.PermissionStringLengthHR, "0"))
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Starts from each root node. SetTreePer handles only children, so the root's own check state
    ''' is never set from the string.
    ''' </summary>
    Private Sub AssignPermission(ByVal PermissionString As String)

        For Each N As TreeNode In TreeView1.Nodes


            SetTreePer(N, PermissionString)
        Next
    End Sub
    Private Sub AssignPermissionHr(ByVal PermissionString As String)

        For Each N As TreeNode In TreeView2.Nodes


            SetTreePerHr(N, PermissionString)
        Next
    End Sub
    ''' <summary>
    ''' Sets each child's check from its character in the string, where Mid is 1-based: position 3
    ''' in "0010" is "1", so checked. It recurses only below nodes whose number is above 0. Setting
    ''' Checked raises AfterCheck, so NodesState also runs during loading. A position past the end
    ''' of the string gives "" and the conversion throws, which ends the walk silently.
    ''' </summary>
    Private Sub SetTreePer(ByVal nod As TreeNode, ByVal PermissionString As String)
        Try
            For Each n As TreeNode In nod.Nodes


                Dim PerNum As Integer = PermissionNum(n)
                If PerNum > 0 Then
                    If CType(Mid(PermissionString, PerNum, 1), Integer) = 0 Then
                        n.Checked = False
                    Else
                        n.Checked = True
                    End If
                    SetTreePer(n, PermissionString)
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    Private Sub SetTreePerHr(ByVal nod As TreeNode, ByVal PermissionString As String)
        Try
            For Each n As TreeNode In nod.Nodes


                Dim PerNum As Integer = PermissionNum(n)
                If PerNum > 0 Then
                    If CType(Mid(PermissionString, PerNum, 1), Integer) = 0 Then
                        n.Checked = False
                    Else
                        n.Checked = True
                    End If
                    SetTreePerHr(n, PermissionString)
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Strips the first four characters ("Node") and parses the rest: "Node27" gives 27. If parsing
    ''' fails, the function returns its default of 0, and callers treat that as no position.
    ''' </summary>
    Private Function PermissionNum(ByVal Nod As TreeNode) As Integer

        Try
            PermissionNum = CType(Mid(Nod.Name, 5), Integer)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Writes the node's check state into TxtPermssisonString at the node's 1-based position. An
    ''' empty box starts as all zeros. The box is rewritten only when the character actually
    ''' changes.
    ''' </summary>
    Private Sub SetPerStr(ByVal nod As TreeNode)
        Try
            Dim PerNum As Integer = PermissionNum(nod)
            If PerNum > 0 Then
                Dim PerLoc As Integer = PermissionNum(nod)
                Dim PerVal As Integer = 0
                If nod.Checked Then
                    PerVal = 1
                End If
                Dim PerString As String = TxtPermssisonString.Text
                If PerString = "" Then
                    PerString = "0".PadLeft(ClsPer.PermissionStringLength, "0")
                End If
                If Not PerVal = CType(Mid(PerString, PerLoc, 1), Integer) Then
                    Dim NewPer As String
                    ' Example: PerString "0000", PerLoc 3, checked → "00" & "1" & "0" = "0010".
                    NewPer = Mid(PerString, 1, PerLoc - 1) & PerVal.ToString & Mid(PerString, PerLoc + 1)
                    TxtPermssisonString.Text = NewPer
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' HR version of SetPerStr, writing into TxtPermssisonStringHr and padding to
    ''' PermissionStringLengthHR.
    ''' </summary>
    Private Sub SetPerStrHR(ByVal nod As TreeNode)
        Try
            Dim PerNum As Integer = PermissionNum(nod)
            If PerNum > 0 Then
                Dim PerLoc As Integer = PermissionNum(nod)
                Dim PerVal As Integer = 0
                If nod.Checked Then
                    PerVal = 1
                End If
                Dim PerString As String = TxtPermssisonStringHr.Text
                If PerString = "" Then
                    PerString = "0".PadLeft(ClsPer.PermissionStringLengthHR, "0")
                End If
                If Not PerVal = CType(Mid(PerString, PerLoc, 1), Integer) Then
                    Dim NewPer As String
                    NewPer = Mid(PerString, 1, PerLoc - 1) & PerVal.ToString & Mid(PerString, PerLoc + 1)
                    TxtPermssisonStringHr.Text = NewPer
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Normalises a stored string to PermissionStringLength by cutting extra characters or
    ''' appending "0"s. If the length were 5, "101" would become "10100" and "1010111" would become
    ''' "10101".
    ''' </summary>
    Public Function GetLengthPer(ByVal PerSa As String)
        Dim PerLen1 As Integer = 0
        Dim PerLen2 As Integer = 0
        If Len(PerSa) = ClsPer.PermissionStringLength Then
            GetLengthPer = PerSa
        ElseIf Len(PerSa) > ClsPer.PermissionStringLength Then
            GetLengthPer = PerSa.Substring(0, ClsPer.PermissionStringLength)
        ElseIf Len(PerSa) < ClsPer.PermissionStringLength Then
            PerLen1 = ClsPer.PermissionStringLength - Len(PerSa)
            For PerLen2 = 1 To PerLen1 Step 1
                PerSa = PerSa & "0"
            Next
            GetLengthPer = PerSa

        End If

    End Function
    ''' <summary>
    ''' The same normalisation against PermissionStringLengthHR.
    ''' </summary>
    Public Function GetLengthPerHr(ByVal PerSa As String)
        Dim PerLen1 As Integer = 0
        Dim PerLen2 As Integer = 0
        If Len(PerSa) = ClsPer.PermissionStringLengthHR Then
            GetLengthPerHr = PerSa
        ElseIf Len(PerSa) > ClsPer.PermissionStringLengthHR Then
            GetLengthPerHr = PerSa.Substring(0, ClsPer.PermissionStringLengthHR)
        ElseIf Len(PerSa) < ClsPer.PermissionStringLengthHR Then
            PerLen1 = ClsPer.PermissionStringLengthHR - Len(PerSa)
            For PerLen2 = 1 To PerLen1 Step 1
                PerSa = PerSa & "0"
            Next
            GetLengthPerHr = PerSa
        End If
    End Function

    ''' <summary>
    ''' Fills the group list with groups whose FrmValue is 1, showing the name in the current
    ''' language. The value is GroupUserNo, which ShowGroupUsers looks up.
    ''' </summary>
    Public Sub FillData()
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX6("UsersGroups", "GroupUserName", "GroupUserNo", "FrmValue", "1", LisBSearch)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX6("UsersGroups", "GroupUserNameEng", "GroupUserNo", "FrmValue", "1", LisBSearch)
        End If
    End Sub

    ''' <summary>
    ''' Any error while loading the selected group is ignored, so the form stays usable with the
    ''' previous values.
    ''' </summary>
    Private Sub LisBSearch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisBSearch.SelectedIndexChanged
        Try
            ShowGroupUsers(LisBSearch.SelectedValue)
        Catch ex As Exception

        End Try
    End Sub
#End Region

    Private Sub TreeView2_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView2.AfterCheck
        NodesStateHr(e.Node, e.Node.Checked)
    End Sub

    Private Sub TreeView1_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCheck
        NodesState(e.Node, e.Node.Checked)
    End Sub

    ''' <summary>
    ''' Pushes the new state down to every descendant, then records this node's bit. Each child's
    ''' Checked assignment raises AfterCheck for that child, and that handler call writes the
    ''' child's bit once the new state is in place.
    ''' </summary>
    Private Sub NodesState(ByVal Nod As TreeNode, ByVal NodCheckValue As Boolean)
        If Nod.Nodes.Count > 0 Then
            For Each N As TreeNode In Nod.Nodes
                NodesState(N, NodCheckValue)
                N.Checked = NodCheckValue
            Next
        End If
        SetPerStr(Nod)
    End Sub
    ''' <summary>
    ''' HR version of NodesState, writing through SetPerStrHR.
    ''' </summary>
    Private Sub NodesStateHr(ByVal Nod As TreeNode, ByVal NodCheckValue As Boolean)
        If Nod.Nodes.Count > 0 Then
            For Each N As TreeNode In Nod.Nodes
                NodesStateHr(N, NodCheckValue)
                N.Checked = NodCheckValue
            Next
        End If
        SetPerStrHR(Nod)
    End Sub

    ''' <summary>
    ''' Blocks every key except Enter (13), character 0, Backspace (8) and characters IsNumeric
    ''' accepts, such as digits.
    ''' </summary>
    Private Sub TxtUserNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtUserNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Switches the keyboard layout to match the interface language when the first name box gets
    ''' focus.
    ''' </summary>
    Private Sub TxtUserArb_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUserGArb.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")

        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

    ''' <summary>
    ''' Builds the report query, loads the language-specific report file from the application folder
    ''' and opens the report viewer. Any error is swallowed, so nothing appears on failure.
    ''' </summary>
    Public Function BTNPRINTED()
        Try
            Dim s As String = ""
            Dim ChWData As New Reports.DSReport
            ' FrmValue in the SELECT is an alias holding the number of users whose UserID is
            ' linked to the group in UserDataPermission. The WHERE still filters on the table's
            ' own FrmValue column.
            s = "Select GroupUserNo,GroupUserName,GroupUserNameEng,(Select Count(*) from UsersData where UserID in (Select UserID from UserDataPermission where UserGroupID=UsersGroups.GroupUserNo)) as FrmValue from UsersGroups Where FrmValue=1"
            Dim ReportPath As String = ""

            If currentLanguage = "ar-Sa" Then
                ReportPath = Application.StartupPath & "\GroupUsers.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportPath = Application.StartupPath & "\GroupUsersEng.rpt"
            End If

            Dim ReportClass As New Reports.ClsReport
            ReportClass.SetvaluesForReport(s, ChWData, ReportPath, "UsersGroups")
            Dim frm As New Reports.FrmMainReport
            frm.Show()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' The English name box always switches the keyboard to English.
    ''' </summary>
    Private Sub TxtUserGEng_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUserGEng.GotFocus
        Clsmain.SetKeyboardLanguage("EN")
    End Sub

    Private Sub TxtUserGEng_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUserGEng.TextChanged

    End Sub


    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

    End Sub
End Class
