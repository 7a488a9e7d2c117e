' Builds two permission trees from the PermissionsList and PermissionsListHR tables, switches the
' form between browse and edit modes, validates the user fields and saves a user through the
' Insert_UsersData or Update_UsersData stored procedures. FillList1 and FillList2 each load one
' table and hand it to the recursive CreateTreeView1 or CreateTreeView2, which nest rows under
' nodes named "Node" plus the permission code. The private flag X picks the save path:
' BTNADDRECORD clears it so BTNSAVEANDUPDATERECORD calls SAVERECORD, while a True value routes to
' UPDATERECORD. Both save paths run Validations first and, once a row is affected, write the
' permission rows and return the form to browse mode.
Imports Classes
Imports System.Resources
Imports System.Data.SqlClient
Imports System.ComponentModel
Partial Public Class FrmPermissionsUsers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds each row whose PerParent equals parentID as a child of parentNode, then recurses with
    ''' that row's PermissionsCode so its own children nest under it. The whole table is scanned
    ''' again at every level. Rows with a null PerParent never appear. Node text comes from PerName
    ''' for ar-Sa and PerNameEng for en-Us; for any other currentLanguage value no node is added at
    ''' that level. An exception ends the build silently and leaves the tree partly filled.
    ''' </summary>
    Public Sub CreateTreeView1(parentNode As TreeNodeCollection, parentID As Integer, mytab As DataTable)

        Try

            For Each row As DataRow In mytab.Rows

                If IsDBNull(row("PerParent")) Then

                Else

                    If Convert.ToInt32(row("PerParent")) = parentID Then

                        ' Example: with parentID 0, a row with PermissionsCode 5 and PerParent 0
                        ' becomes Node5 under the root, and the recursive call then picks up the
                        ' rows whose PerParent is 5.
                        Dim ndname As String = "Node" & row("PermissionsCode").ToString
                        If currentLanguage = "ar-Sa" Then
                            Dim ndtext As String = row("PerName").ToString()
                            ' parentNode.Add returns the new node, so its Nodes collection becomes
                            ' the parent collection for the recursive call.
                            CreateTreeView1(parentNode.Add(ndname, ndtext).Nodes, Convert.ToInt32(row("PermissionsCode")), mytab)
                        ElseIf currentLanguage = "en-Us" Then
                            Dim ndtext As String = row("PerNameEng").ToString()
                            CreateTreeView1(parentNode.Add(ndname, ndtext).Nodes, Convert.ToInt32(row("PermissionsCode")), mytab)
                        End If

                    End If
                End If

            Next

        Catch ex As Exception


        End Try

    End Sub
    ''' <summary>
    ''' Same recursive build as CreateTreeView1, applied to the HR tree; here the en-Us branch reads
    ''' node text from the Eng column.
    ''' </summary>
    Public Sub CreateTreeView2(parentNode As TreeNodeCollection, parentID As Integer, mytab As DataTable)

        Try

            For Each row As DataRow In mytab.Rows

                If IsDBNull(row("PerParent")) Then

                Else

                    If Convert.ToInt32(row("PerParent")) = parentID Then

                        Dim ndname As String = "Node" & row("PermissionsCode").ToString
                        If currentLanguage = "ar-Sa" Then
                            Dim ndtext As String = row("PerName").ToString()
                            CreateTreeView2(parentNode.Add(ndname, ndtext).Nodes, Convert.ToInt32(row("PermissionsCode")), mytab)
                        ElseIf currentLanguage = "en-Us" Then
                            Dim ndtext As String = row("Eng").ToString()
                            CreateTreeView2(parentNode.Add(ndname, ndtext).Nodes, Convert.ToInt32(row("PermissionsCode")), mytab)
                        End If

                    End If
                End If

            Next

        Catch ex As Exception


        End Try

    End Sub
    ''' <summary>
    ''' Loads PermissionsList ordered by TypeO and then PermissionsCode, so siblings appear in that
    ''' order. It rebuilds TreeView1 under a single root named Node0. Passing 0 as parentID makes
    ''' the rows with PerParent 0 the top level. BeginUpdate and EndUpdate stop redraws while the
    ''' nodes are added, and afterwards only the root stays expanded. TreeTrue and ShowDataSuper
    ''' index Nodes(0), so this must run before them.
    ''' </summary>
    Public Sub FillList1()

        Dim query As String = "Select * from PermissionsList  Order By TypeO,PermissionsCode"

        Dim adp As New SqlDataAdapter(query, SqlConstring)
        Dim tab As New DataTable
        adp.Fill(tab)
        adp.Dispose()

        TreeView1.BeginUpdate()
        TreeView1.Nodes.Clear()
        ' The root's text comes from the message lookup, and its Name Node0 follows the same
        ' "Node" plus code pattern as the children, using 0 as the code.
        Dim rootNode As TreeNode = TreeView1.Nodes.Add(Clsmain.GetMsg("PermissionUser"))

        rootNode.ForeColor = Color.DarkOrange
        rootNode.Name = "Node0"
        rootNode.Checked = False

        CreateTreeView1(rootNode.Nodes, 0, tab)
        TreeView1.EndUpdate()
        TreeView1.CollapseAll()
        TreeView1.Nodes(0).Expand()


    End Sub
    ''' <summary>
    ''' Same as FillList1 for TreeView2 and PermissionsListHR, but ordered by TypeO only. Siblings
    ''' that share a TypeO therefore have no order fixed by the query.
    ''' </summary>
    Public Sub FillList2()

        Dim query As String = "Select * from PermissionsListHR  Order By TypeO"

        Dim adp As New SqlDataAdapter(query, SqlConstring)
        Dim tab As New DataTable
        adp.Fill(tab)
        adp.Dispose()

        TreeView2.BeginUpdate()
        TreeView2.Nodes.Clear()
        Dim rootNode As TreeNode = TreeView2.Nodes.Add(Clsmain.GetMsg("PermissionUser"))

        rootNode.ForeColor = Color.DarkOrange
        rootNode.Name = "Node0"
        rootNode.Checked = False

        CreateTreeView2(rootNode.Nodes, 0, tab)
        TreeView2.EndUpdate()
        TreeView2.CollapseAll()
        TreeView2.Nodes(0).Expand()


    End Sub

    ''' <summary>
    ''' Turns on check boxes in all three trees for editing and collapses each tree to its root.
    ''' Nodes(0) requires every tree, including TreeViewAccount, to already hold a root node; an
    ''' empty tree throws here.
    ''' </summary>
    Sub TreeTrue()

        TreeView1.CheckBoxes = True
        TreeView2.CheckBoxes = True

        TreeView1.CollapseAll()
        TreeView2.CollapseAll()

        TreeView1.Nodes(0).Expand()
        TreeView2.Nodes(0).Expand()


        TreeViewAccount.CheckBoxes = True
        TreeViewAccount.CollapseAll()
        TreeViewAccount.Nodes(0).Expand()

    End Sub
    ''' <summary>
    ''' When TxtType holds 0, fills both permission text boxes with strings of '1' characters, locks
    ''' the delete button, the status combo and the group combo, and hides the tree check boxes so
    ''' the trees can be viewed but not edited. Any other type re-enables the check boxes through
    ''' TreeTrue. Exceptions are swallowed. The function assigns no return value.
    ''' </summary>
    Function ShowDataSuper() As String
        Try

            ' Comparing the text with the integer 0 makes VB convert the text to a number; empty
            ' or non-numeric text throws and ends in the empty Catch.
            If TxtType.Text = 0 Then

                TxtPermssisonString.Text = "1111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111"
                TxtPermssisonStringHr.Text = "111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111"

                BtnDelete.Enabled = False
                CmbStats.Enabled = False
                CmbGroupName.Enabled = False
                TreeView1.CheckBoxes = False
                TreeView2.CheckBoxes = False

                TreeView1.CollapseAll()
                TreeView2.CollapseAll()

                TreeView1.Nodes(0).Expand()
                TreeView2.Nodes(0).Expand()


                TreeViewAccount.CheckBoxes = False
                TreeViewAccount.CollapseAll()
                TreeViewAccount.Nodes(0).Expand()

            Else
                TreeTrue()
            End If

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Enables the four toolbar buttons according to ClsPer.HasPermission, checked against the
    ''' current PermissionString with codes 91 to 94. It runs last in BTNENABLEDTRUE, so it
    ''' overrides the enabled state that method has just set.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 91)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 92)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 93)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 94)
    End Sub
    ''' <summary>
    ''' Blanks text boxes and combo boxes placed directly on the form, plus text boxes on the tab
    ''' pages of any direct child. Controls nested deeper, and combo boxes on tab pages, keep their
    ''' text.
    ''' </summary>
    Private Sub CLEARDATA()
        Dim MY_Control As Object

        For Each ctrl In Controls
            MY_Control = ctrl
            If TypeOf (MY_Control) Is TextBox Or TypeOf (MY_Control) Is ComboBox Then
                MY_Control.Text = ""
            End If

            ' Every top-level control is searched for TabPage children; for a control without
            ' children this inner loop does nothing.
            For Each CCC As Control In MY_Control.Controls
                If TypeOf CCC Is TabPage Then
                    For Each cnn As Control In CCC.Controls
                        If TypeOf cnn Is TextBox Then
                            With cnn
                                .Text = ""
                            End With
                        End If
                    Next
                End If
            Next

        Next

    End Sub
    ''' <summary>
    ''' Mode flag. False, assigned as 0 by BTNADDRECORD, makes saving insert a new user, and True
    ''' makes it update. Validations checks for a duplicate UserID only while it is False.
    ''' </summary>
    Private X As Boolean
    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        BTNADDRECORD()
    End Sub
    ''' <summary>
    ''' Prepares the form for a new user. It clears the fields, switches to edit mode, proposes the
    ''' next UserID from Clsmain.MaxRecord2, sets type 1 and enables the tree check boxes. ImportPer
    ''' is called after TxtType is set, and then the default discounts, status and combo selections
    ''' are applied.
    ''' </summary>
    Sub BTNADDRECORD()
        X = 0
        CLEARDATA()
        BtnEnableFalse()
        TxtUserNo.ReadOnly = False

        ' Assigned after CLEARDATA, because the clear would otherwise wipe the proposed number.
        TxtUserNo.Text = Clsmain.MaxRecord2("UsersData", "UserID")
        TxtType.Text = 1

        TreeTrue()

        ImportPer()
        TxtDiscountCash.Text = 0
        TxtDiscountCredit.Text = 0

        CmbStats.SelectedIndex = 0
        CmbGroupName.SelectedValue = 0

        CmbNameSalesman.SelectedValue = 0


        TabControl1.SelectedIndex = 0

        TxtUserArb.Focus()

    End Sub

    ''' <summary>
    ''' Walks the control tree depth first and disables every text box and combo box at any depth.
    ''' It then re-enables the search box, the search combo and the branch combo so searching stays
    ''' possible in browse mode. Because the method recurses, those three lines run once for every
    ''' container visited.
    ''' </summary>
    Sub EnableFalseTextBox(root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                CType(ctrl, ComboBox).Enabled = False
            End If
        Next
        TxtSearch.Enabled = True
        CmbSearch.Enabled = True
        CmbBranchName.Enabled = True

    End Sub
    ''' <summary>
    ''' Mirror of EnableFalseTextBox for edit mode: every text box and combo box is enabled, except
    ''' the branch combo, which ends up disabled.
    ''' </summary>
    Sub EnableTrueTextBox(root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                CType(ctrl, ComboBox).Enabled = True
            End If
        Next
        TxtSearch.Enabled = True
        CmbSearch.Enabled = True
        CmbBranchName.Enabled = False
    End Sub
    ''' <summary>
    ''' Returns the form to browse mode. Save and Undo are turned off, the navigation and action
    ''' buttons are turned on, and the inputs are disabled. SetThisFormPermissions then limits New,
    ''' Edit, Delete and Print to what PermissionString allows.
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
        BtnFinger.Enabled = True
        EnableFalseTextBox(Me)
        SetThisFormPermissions()
    End Sub
    ''' <summary>
    ''' Opposite of BTNENABLEDTRUE, for edit mode. Of the buttons set here, only Save and Undo stay
    ''' usable; the search list and finger button are turned off, and the inputs are enabled.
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
        BtnFinger.Enabled = False

        EnableTrueTextBox(Me)
    End Sub
    ''' <summary>
    ''' Runs Validations and, only if it passes, inserts or updates according to X. Comparing the
    ''' Boolean X with 0 is True when X is False.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            If X = 0 Then
                SAVERECORD()
            ElseIf X = True Then
                UPDATERECORD()
            End If

        End If
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Checks every rule without stopping at the first failure and shows one message per failed
    ''' rule, so several boxes can appear in a row and focus ends on the last failing field. The
    ''' rules are a numeric UserID, a non-empty user name, a matching confirmation, a non-blank
    ''' password, a UserID not already present when adding, and a user name check that runs in both
    ''' modes.
    ''' </summary>
    Function Validations() As Boolean


        Dim Validation As Boolean = True
        If Not IsNumeric(TxtUserNo.Text) Then

            MessageBox.Show(Clsmain.GetMsg("SelectNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtUserNo.Focus()
            Validation = False
        Else

        End If

        If TxtUserArb.Text = "" Then
            TabControl1.SelectedIndex = 0

            MessageBox.Show(Clsmain.GetMsg("TxtUserNameN"), Clsmain.GetMsg("HeaderRepN"))
            TxtUserArb.Focus()
            Validation = False
        Else

        End If
        ' The match is checked before the blank check, so an empty password with an empty
        ' confirmation passes this rule and fails the next one.
        If TxtConfirmPassword.Text <> TxtPassword.Text Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show(Clsmain.GetMsg("ConfirnPasswordN"), Clsmain.GetMsg("HeaderRepN"))
            TxtConfirmPassword.Focus()
            Validation = False
        Else

        End If
        If TxtPassword.Text.Trim = "" Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show(Clsmain.GetMsg("EnterPasword"), Clsmain.GetMsg("HeaderRepN"))
            TxtPassword.Focus()
            Validation = False
        End If

        If X = 0 Then


            ' The count is compared with the string "0"; any other result means this UserID is
            ' already stored, and the add is refused.
            If Clsmain.GetCount3("UsersData", "UserID", TxtUserNo.Text) = "0" Then
            Else
                TabControl1.SelectedIndex = 0
                MessageBox.Show(Clsmain.GetMsg("NoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                TxtUserNo.Focus()
                Validation = False
            End If
        End If

        ' Unlike the UserID check above, this one runs for both new and edited users; any result
        ' other than "0" rejects the name.
        If Clsmain.GetCountNot5("UsersData", "UserName", TxtUserArb.Text, "UserID", TxtUserNo.Text) = "0" Then
        Else
            TabControl1.SelectedIndex = 0
            MessageBox.Show(Clsmain.GetMsg("NameFoundN"), Clsmain.GetMsg("HeaderRepN"))
            TxtUserArb.Focus()
            Validation = False
        End If

        Return Validation
    End Function
    ''' <summary>
    ''' Inserts the user through Insert_UsersData with eleven positional parameters, so the
    ''' Parameters(n) indexes below must stay in the order of the Add calls. Both passwords pass
    ''' through ClsEncr_Descr.Encrypt before saving. Numeric fields go through Val, so "12abc"
    ''' becomes 12 and non-numeric text becomes 0. CmbStats index 0 maps NoActive to False, and any
    ''' other index maps it to True.
    ''' </summary>
    Sub SAVERECORD()
        Dim myconn As New SqlConnection
        myconn.ConnectionString = SqlConstring
        ' Open sits outside the Try, so a connection failure propagates to the caller instead of
        ' being reported by the Catch below.
        myconn.Open()

        Dim myqu As New SqlCommand

        myqu.Connection = myconn
        myqu.CommandType = CommandType.StoredProcedure
        Try
            myqu.CommandText = "Insert_UsersData"
            myqu.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@UserName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@UserPassword", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@DiscountCash", SqlDbType.Int).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@DiscountCredit", SqlDbType.Int).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@NoActive", SqlDbType.Bit).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@Notes", SqlDbType.NText).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@TypeUser", SqlDbType.Int).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@MinuteWait", SqlDbType.Int).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@UserDocPassword", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@UserMobileNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

            ' CInt throws on non-numeric text, but Validations has already required a numeric
            ' UserID before this runs.
            myqu.Parameters(0).Value = CInt(TxtUserNo.Text)
            myqu.Parameters(1).Value = TxtUserArb.Text
            myqu.Parameters(2).Value = ClsEncr_Descr.Encrypt(TxtPassword.Text)
            myqu.Parameters(3).Value = Val(TxtDiscountCash.Text)
            myqu.Parameters(4).Value = Val(TxtDiscountCredit.Text)
            If CmbStats.SelectedIndex = 0 Then
                myqu.Parameters(5).Value = False
            Else
                myqu.Parameters(5).Value = True
            End If

            myqu.Parameters(6).Value = TxtNotes.Text
            myqu.Parameters(7).Value = Val(TxtType.Text)
            myqu.Parameters(8).Value = Val(TxtMinNo.Text)
            myqu.Parameters(9).Value = ClsEncr_Descr.Encrypt(TxtPassEdit.Text)
            myqu.Parameters(10).Value = TxtMoibleNo.Text

            Dim i As Integer
            i = myqu.ExecuteNonQuery()

            ' The log entry is written right after ExecuteNonQuery, whatever row count was
            ' returned.
            Clsmain.SaveAllTransfer("إضافة مستخدم", 6, 0, TxtUserNo.Text, 0)


            ' Permission rows are written only when the stored procedure reports at least one
            ' affected row. Any exception in the Try is shown to the user in a message.
            If i > 0 Then
                INSERTPERMISSIONUSERS()
                INSERTPERMISSIONUSERSHR()
                TxtUserNo.ReadOnly = True
                BTNENABLEDTRUE()
                SearhUser()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))

        End Try


        ' Reached after the Try both on success and after a caught exception, so the command and
        ' connection are released on both paths.
        myqu.Dispose()
        myconn.Close()

    End Sub
    ''' <summary>
    ''' Sends the same parameter set and value mapping as SAVERECORD to Update_UsersData, so the
    ''' password is encrypted again from the text box on every update. The permission rows are
    ''' rewritten through the same INSERT methods. The log call passes 1 as its third argument where
    ''' SAVERECORD passes 0, and it too runs before the row count is checked.
    ''' </summary>
    Sub UPDATERECORD()
        Dim myconn As New SqlConnection
        myconn.ConnectionString = SqlConstring
        myconn.Open()

        Dim myqu As New SqlCommand

        myqu.Connection = myconn
        myqu.CommandType = CommandType.StoredProcedure
        Try

            myqu.CommandText = "Update_UsersData"
            myqu.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@UserName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@UserPassword", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@DiscountCash", SqlDbType.Int).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@DiscountCredit", SqlDbType.Int).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@NoActive", SqlDbType.Bit).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@Notes", SqlDbType.NText).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@TypeUser", SqlDbType.Int).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@MinuteWait", SqlDbType.Int).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@UserDocPassword", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            myqu.Parameters.Add("@UserMobileNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

            myqu.Parameters(0).Value = CInt(TxtUserNo.Text)
            myqu.Parameters(1).Value = TxtUserArb.Text
            myqu.Parameters(2).Value = ClsEncr_Descr.Encrypt(TxtPassword.Text)
            myqu.Parameters(3).Value = Val(TxtDiscountCash.Text)
            myqu.Parameters(4).Value = Val(TxtDiscountCredit.Text)
            If CmbStats.SelectedIndex = 0 Then
                myqu.Parameters(5).Value = False
            Else
                myqu.Parameters(5).Value = True
            End If

            myqu.Parameters(6).Value = TxtNotes.Text
            myqu.Parameters(7).Value = Val(TxtType.Text)
            myqu.Parameters(8).Value = Val(TxtMinNo.Text)
            myqu.Parameters(9).Value = ClsEncr_Descr.Encrypt(TxtPassEdit.Text)
            myqu.Parameters(10).Value = TxtMoibleNo.Text

            Dim i As Integer
            i = myqu.ExecuteNonQuery()
            Clsmain.SaveAllTransfer("تعديل مستخدم", 6, 1, TxtUserNo.Text, 0)
            If i > 0 Then
                INSERTPERMISSIONUSERS()
                INSERTPERMISSIONUSERSHR()
                BTNENABLEDTRUE()
                ' This keeps the list selection across the SearhUser refresh. If the refreshed
                ' list is shorter, assigning the old index throws, and the Catch below reports it.
                Dim XX As Integer = LisBSearch.SelectedIndex
                SearhUser()
                LisBSearch.SelectedIndex = XX
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try


        myqu.Dispose()

        myconn.Close()
    End Sub
    ''' <summary>
    ''' Returns True only when none of the checked positions holds '1'. The checked positions are
    ''' the first eight characters plus the single characters at indexes 282, 423 and 463. For
    ''' example, a string of zeros gives True, while a '1' at index 3 returns False at once. A
    ''' string shorter than 464 characters makes Substring throw.
    ''' </summary>
    Function CheckForAlphaCharacters(StringToCheck As String) As Boolean
        Dim xxx As Boolean = True

        Dim Stringss As String = StringToCheck.Substring(0, 8) & StringToCheck.Substring(282, 1) & StringToCheck.Substring(423, 1) & StringToCheck.Substring(463, 1)

        For i = 0 To Stringss.Length - 1

            If Stringss(i) = "1" Then
                xxx = False
                Exit For
            End If

        Next
        Return xxx
    End Function
    ''' <summary>
    ''' Same test over the first ten characters of the HR permission string; a string shorter than
    ''' ten characters throws.
    ''' </summary>
    Function CheckForAlphaCharactersHr(StringToCheck As String) As Boolean
        Dim xxx As Boolean = True

        Dim Stringss As String = StringToCheck.Substring(0, 10)

        For i = 0 To Stringss.Length - 1

            If Stringss(i) = "1" Then
                xxx = False
                Exit For
            End If

        Next
        Return xxx
    End Function
End Class
