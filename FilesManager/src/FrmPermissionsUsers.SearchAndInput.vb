' Handles the search, permission-tree and input-checking side of the user permissions form. Typing
' in the search box fills a list of matching users, and picking one calls ShowGroupUsers. Picking
' a group copies that group's two stored permission strings into text boxes and onto two trees.
' Checking a tree node cascades the check to its children and rewrites the one character of the
' matching string that belongs to that node, keeping text and tree in step. The shared Sup value
' limits searches to one user type and decides whether passwords may be revealed.
Imports Classes
Imports Reports

Partial Public Class FrmPermissionsUsers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper used for searches, single-value lookups, combo filling and keyboard switching.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Supplies the fixed lengths of the main and HR permission strings.
    ''' </summary>
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Compared with 1 when searching and with "0" when revealing passwords.
    ''' </summary>
    Dim Sup As String

    ''' <summary>
    ''' Writes one HR tree node's check state into its character of TxtPermssisonStringHr, at the
    ''' 1-based position PermissionNum returns; nodes numbered zero or below are ignored.
    ''' </summary>
    Private Sub SetPerStrHR(ByVal nod As TreeNode)
        Try
            Dim ResultPer As Integer
            ResultPer = 0
            ResultPer = PermissionNum(nod)
            If ResultPer > 0 Then
                Dim PermNum As Integer
                PermNum = PermissionNum(nod)
                Dim PerStat As Integer
                PerStat = 0
                If nod.Checked Then
                    PerStat = 1
                End If
                Dim OldPer As String
                OldPer = TxtPermssisonStringHr.Text
                If OldPer = "" Then
                    ' An empty box starts as PermissionStringLengthHR zeros.
                    OldPer = "0".PadLeft(ClsPer.PermissionStringLengthHR, "0"c)
                End If
                ' PadRight never shortens, so a string shorter than PermNum is extended to let Mid
                ' read that position.
                OldPer = OldPer.PadRight(PermNum, "0"c)
                ' The string is rewritten only when the stored character differs from the node's
                ' state.
                If PerStat <> CInt(Mid(OldPer, PermNum, 1)) Then
                    Dim str As String
                    ' Example: PermNum 3, checked, "0000" becomes "00" & "1" & "0" = "0010".
                    str = Mid(OldPer, 1, PermNum - 1) & PerStat.ToString & Mid(OldPer, PermNum + 1)
                    TxtPermssisonStringHr.Text = str
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Forces a main permission string to exactly PermissionStringLength: longer input is cut,
    ''' shorter input gets trailing "0"s. With length 5, "11" becomes "11000" and "1101011" becomes
    ''' "11010". No return type is declared, so the result comes back as Object.
    ''' </summary>
    Function GetLengthPer(ByVal PerSa As String)
        Dim LongM As Integer = 0
        Dim i As Integer = 0
        If Len(PerSa) = ClsPer.PermissionStringLength Then
            PerSa = PerSa
        ElseIf Len(PerSa) > ClsPer.PermissionStringLength Then
            PerSa = PerSa.Substring(0, ClsPer.PermissionStringLength)
        ElseIf Len(PerSa) < ClsPer.PermissionStringLength Then

            LongM = ClsPer.PermissionStringLength - Len(PerSa)
            For i = 1 To LongM
                PerSa = PerSa & "0"
            Next
        End If
        Return PerSa
    End Function
    ''' <summary>
    ''' Same trimming and padding as GetLengthPer, but to PermissionStringLengthHR for the HR
    ''' string.
    ''' </summary>
    Function GetLengthPerHr(ByVal PerSa As String)
        Dim LongM As Integer = 0
        Dim i As Integer = 0
        If Len(PerSa) = ClsPer.PermissionStringLengthHR Then
            PerSa = PerSa
        ElseIf Len(PerSa) > ClsPer.PermissionStringLengthHR Then
            PerSa = PerSa.Substring(0, ClsPer.PermissionStringLengthHR)
        ElseIf Len(PerSa) < ClsPer.PermissionStringLengthHR Then

            LongM = ClsPer.PermissionStringLengthHR - Len(PerSa)
            For i = 1 To LongM
                PerSa = PerSa & "0"
            Next
        End If
        Return PerSa
    End Function

    ''' <summary>
    ''' Every edit reruns the search, so the list follows each keystroke.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged
        SearhUser()
    End Sub
    ''' <summary>
    ''' Index 0 matches on UserID and index 1 on UserName; any other index leaves the list
    ''' unchanged. When Sup is 1, SearchTabNo8 also restricts rows to TypeUser "1". Results are
    ''' bound to LisBSearch with UserName shown and UserID as value.
    ''' </summary>
    Sub SearhUser()

        If CmbSearch.SelectedIndex = 0 Then
            If Sup = 1 Then
                Clsmain.SearchTabNo8("UsersData", "UserName", "UserID", "UserID", TxtSearch.Text, "TypeUser", "1", LisBSearch)
            Else
                Clsmain.SearchTabNo6("UsersData", "UserName", "UserID", "UserID", TxtSearch.Text, LisBSearch)
            End If
        ElseIf CmbSearch.SelectedIndex = 1 Then
            If Sup = 1 Then
                Clsmain.SearchTabNo8("UsersData", "UserName", "UserID", "UserName", TxtSearch.Text, "TypeUser", "1", LisBSearch)
            Else
                Clsmain.SearchTabNo6("UsersData", "UserName", "UserID", "UserName", TxtSearch.Text, LisBSearch)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any exception from ShowGroupUsers is swallowed here.
    ''' </summary>
    Private Sub LisBSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LisBSearch.SelectedIndexChanged
        Try
            ShowGroupUsers(LisBSearch.SelectedValue)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' TreeView2 holds the HR permissions, TreeView1 the main ones.
    ''' </summary>
    Private Sub TreeView2_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView2.AfterCheck
        NodesStateHr(e.Node, e.Node.Checked)
    End Sub
    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCheck
        NodesState(e.Node, e.Node.Checked)
    End Sub
    ''' <summary>
    ''' Works depth first: each child's subtree is set before the child's own Checked, and the
    ''' passed node's string character is written last. Setting a child's Checked also raises
    ''' AfterCheck, so the handler re-enters for that child.
    ''' </summary>
    Private Sub NodesState(Nod As TreeNode, NodCheckValue As Boolean)
        If Nod.Nodes.Count > 0 Then
            Dim NodItem As TreeNode
            For Each NodItem In Nod.Nodes
                NodesState(NodItem, NodCheckValue)
                NodItem.Checked = NodCheckValue
            Next
        End If
        ' Records the node's own state in the main permission string.
        SetPerStr(Nod)
    End Sub
    ''' <summary>
    ''' HR counterpart of NodesState, ending in SetPerStrHR.
    ''' </summary>
    Private Sub NodesStateHr(Nod As TreeNode, NodCheckValue As Boolean)
        If Nod.Nodes.Count > 0 Then
            Dim NodItem As TreeNode
            For Each NodItem In Nod.Nodes
                NodesStateHr(NodItem, NodCheckValue)
                NodItem.Checked = NodCheckValue
            Next
        End If
        SetPerStrHR(Nod)
    End Sub

    ''' <summary>
    ''' Lets through Enter (13), NUL (0), Backspace (8) and digits; every other key is cancelled via
    ''' Handled.
    ''' </summary>
    Private Sub TxtUserNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtUserNo.KeyPress, TxtMoibleNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Switches the keyboard to match the UI culture; other cultures leave it unchanged.
    ''' </summary>
    Private Sub TxtUserArb_GotFocus(sender As Object, e As EventArgs) Handles TxtUserArb.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If

    End Sub
    ''' <summary>
    ''' Runs the branch handler once the form is visible, so combos and the selected user load at
    ''' start.
    ''' </summary>
    Private Sub FrmPermissionsUsers_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        CmbBranchName_SelectionChangeCommitted(sender, e)
    End Sub
    Private Sub CmbBranchName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbBranchName.SelectionChangeCommitted

        ' Combos are filled first, then the current search result is redisplayed.
        Try
            fillcombox()
            ShowGroupUsers(LisBSearch.SelectedValue)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmbUserName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbGroupName.SelectionChangeCommitted
        ' Only while saving is enabled does a group change overwrite both permission strings and
        ' trees.
        If BtnSave.Enabled Then
            ImportPer()
            ImportPerHr()
        End If
    End Sub
    ''' <summary>
    ''' Reads the group's PermssisonString from UsersGroups by GroupUserNo, substitutes a fixed
    ''' all-zero default when nothing is stored, and pushes the result onto the tree through
    ''' AssignPermission.
    ''' </summary>
    Sub ImportPer()
        Try
            TxtPermssisonString.Text = Clsmain.GetEnter4("UsersGroups", "PermssisonString", "GroupUserNo", CmbGroupName.SelectedValue)
            If TxtPermssisonString.Text = "" Then
                TxtPermssisonString.Text = "0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000"
            End If
            AssignPermission(TxtPermssisonString.Text)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same as ImportPer for the HR string and tree, using PermssisonStringHr and
    ''' AssignPermissionHr.
    ''' </summary>
    Sub ImportPerHr()
        Try
            TxtPermssisonStringHr.Text = Clsmain.GetEnter4("UsersGroups", "PermssisonStringHr", "GroupUserNo", CmbGroupName.SelectedValue)
            If TxtPermssisonStringHr.Text = "" Then
                TxtPermssisonStringHr.Text = "0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000"
            End If
            AssignPermissionHr(TxtPermssisonStringHr.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TxtDiscountCash_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDiscountCash.KeyPress, TxtDiscountCredit.KeyPress, TxtMinNo.KeyPress
        ' Keys.D0 to Keys.D9 share the codes of '0' to '9'. Keys.Delete is 46, the code of '.', so
        ' a decimal point passes along with Backspace.
        If Asc(e.KeyChar) >= Keys.D0 And Asc(e.KeyChar) <= Keys.D9 Then

        ElseIf Asc(e.KeyChar) = Keys.Delete Or Asc(e.KeyChar) = Keys.Back Then
        Else : e.Handled = True
        End If
    End Sub
    Private Sub TxtDiscountCash_Leave(sender As Object, e As EventArgs) Handles TxtDiscountCash.Leave
        ' Val reads the leading number, so "150" or "150abc" becomes "100"; values up to 100 stay
        ' as typed.
        If Val(TxtDiscountCash.Text) > 100 Then
            TxtDiscountCash.Text = 100
        End If
    End Sub
    Private Sub TxtDiscountCredit_Leave(sender As Object, e As EventArgs) Handles TxtDiscountCredit.Leave
        If Val(TxtDiscountCredit.Text) > 100 Then
            TxtDiscountCredit.Text = 100
        End If
    End Sub

    ''' <summary>
    ''' Only when Sup is "0" can the passwords be shown; every other value masks all three boxes.
    ''' </summary>
    Sub PasswordShow()
        ' Only TxtPassword's mask is tested; the other two boxes follow it.
        If Sup = "0" Then
            If TxtPassword.PasswordChar = "*" Then
                TxtPassword.PasswordChar = ""
                TxtConfirmPassword.PasswordChar = ""
                TxtPassEdit.PasswordChar = ""
            Else
                TxtPassword.PasswordChar = "*"
                TxtConfirmPassword.PasswordChar = "*"
                TxtPassEdit.PasswordChar = "*"
            End If
        Else
            TxtPassword.PasswordChar = "*"
            TxtConfirmPassword.PasswordChar = "*"
            TxtPassEdit.PasswordChar = "*"
        End If
    End Sub
    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        PasswordShow()
    End Sub

    Private Sub BtnFinger_Click(sender As Object, e As EventArgs) Handles BtnFinger.Click
        ' An empty or non-numeric user number makes CInt throw, and the dialog is then not shown.
        Try
            Dim Fr As New FrmIdentificationIn
            Fr.UserID = CInt(TxtUserNo.Text)
            Fr.ShowDialog()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmbTransferBranch_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbTransferBranch.SelectionChangeCommitted
        WarehouseTransfer()
    End Sub
    ''' <summary>
    ''' Reloads the transfer warehouse combo with the warehouses of the chosen branch.
    ''' Val(CStr(...)) turns a missing or non-numeric branch into 0, and the selection is then set
    ''' to 0.
    ''' </summary>
    Sub WarehouseTransfer()
        Dim SearchQuary As String = ""
        Dim ds As New DataSet
        SearchQuary = "SELECT WarehouseID,BWBrWaName,BWBrWaName FROM ViewWarwHouseRelted where BranchID=" & Val(CStr(CmbTransferBranch.SelectedValue)) & ""
        Clsmain.filldataset(CmbTransferWarehouse, ds, SearchQuary, "2")
        CmbTransferWarehouse.SelectedValue = 0
    End Sub
    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        ' Any failure in this handler is skipped silently and execution moves on.
        On Error Resume Next
        Select Case e.KeyCode
            ' Pressing Ctrl reloads the salesmen of the current branch, then restores the salesman
            ' that was selected before.
            Case Keys.ControlKey
                Dim P1 As Integer = CmbNameSalesman.SelectedValue
                Dim SearchQuary As String = ""
                Dim ds As New DataSet
                SearchQuary = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & Val(CStr(CmbBranchName.SelectedValue)) & ""
                Clsmain.filldataset(CmbNameSalesman, ds, SearchQuary, "2")
                CmbNameSalesman.SelectedValue = P1
        End Select
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

    ''' <summary>
    ''' Builds the users report query from the search box: empty text lists all users; otherwise a
    ''' prefix LIKE on UserID or UserName with single quotes doubled. The report file follows the UI
    ''' language, ClsReport loads it, and FrmMainReport shows it. No value is returned.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim SearchQuary As String = ""
            Dim ds As New DSReport
            If TxtSearch.Text = "" Then
                SearchQuary = "Select * from UsersData "
            Else
                If CmbSearch.SelectedIndex = 0 Then
                    SearchQuary = "Select * from UsersData where  UserID  like N'" & TxtSearch.Text.Replace("'", "''") & "%'"
                ElseIf CmbSearch.SelectedIndex = 1 Then
                    SearchQuary = "Select * from UsersData where  UserName  like N'" & TxtSearch.Text.Replace("'", "''") & "%'"
                End If
            End If
            Dim RPT As String = ""
            If currentLanguage = "ar-Sa" Then
                RPT = Application.StartupPath & "\UsersData.rpt"
            ElseIf currentLanguage = "en-Us" Then
                RPT = Application.StartupPath & "\UsersDataEng.rpt"
            End If
            Dim RptV As New ClsReport
            RptV.SetvaluesForReport(SearchQuary, ds, RPT, "UsersData")
            Dim fr As New FrmMainReport
            fr.Show()
        Catch ex As Exception

        End Try

    End Function

    Private Sub TxtMoibleNo_TextChanged(sender As Object, e As EventArgs) Handles TxtMoibleNo.TextChanged

    End Sub

    Private Sub TxtMoibleNo_Leave(sender As Object, e As EventArgs) Handles TxtMoibleNo.Leave
        ' A non-blank mobile number of 9 characters or fewer sends focus back, so "50123456" (8)
        ' is refused while a blank box passes.
        If TxtMoibleNo.Text.Trim() <> "" Then
            If Len(TxtMoibleNo.Text) > 9 Then
            Else
                TxtMoibleNo.Focus()
            End If


        End If


    End Sub

    Private Sub TxtUserNo_TextChanged(sender As Object, e As EventArgs) Handles TxtUserNo.TextChanged

    End Sub

    Private Sub Label15_Click(sender As Object, e As EventArgs) Handles Label15.Click

    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click

    End Sub

    Private Sub Label20_Click(sender As Object, e As EventArgs) Handles Label20.Click

    End Sub

    Private Sub Label19_Click(sender As Object, e As EventArgs) Handles Label19.Click

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click

    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub
End Class
