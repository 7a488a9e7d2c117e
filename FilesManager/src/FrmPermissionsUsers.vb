' Runs a user-permissions form that fills branch and group lists, reads the logged-in user's type
' and permission string, and shows a checkable tree of accounts read from TreeAccount. Load sets
' the buttons, lists and tree in order; FillGridSearch builds the tree one level at a time, with
' GETMAXLEVEL giving the number of passes. Checking a node checks all nodes below it, and when the
' tree loses focus SetDgBundleAcc gathers the checked account numbers into the shared
' PermissionStringAcc. The form shares module-level state such as currentLanguage, BranchID,
' UserLoginID, FYear and SqlConstring.
Imports System.Data.SqlClient
Partial Public Class FrmPermissionsUsers
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbItemNameD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemIDJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChJoinItem As System.Windows.Forms.CheckBox
    Friend WithEvents ChMainItem As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CmbWarehouseNAme As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCostCenter As System.Windows.Forms.Label
    Friend WithEvents CmbCostCenter As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CmbFund As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtPassEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtMoibleNo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Label
    Friend WithEvents BtnFinger As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CmbTransferWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CmbTransferBranch As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents TreeView2 As System.Windows.Forms.TreeView
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtPermssisonStringHr As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage

    Private Sub FrmPermissionsUsers_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try


            ' Only "ar-Sa" and "en-Us" fill the branch list; any other language value leaves it
            ' empty, and only the English path mirrors the layout.
            If currentLanguage = "ar-Sa" Then
                Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 0, Me.CmbBranchName)
            ElseIf currentLanguage = "en-Us" Then

                Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 0, Me.CmbBranchName)
                flipflop()
            End If

            FillGroupsName()
            CmbSearch.SelectedIndex = 1
            Sup = Clsmain.GetEnter4("UsersData", "TypeUser", "UserID", UserLoginID)

            ' The current branch is selected before the user search runs.
            CmbBranchName.SelectedValue = CInt(BranchID)
            SearhUser()

            ' The permission string is read for the logged-in user in the current branch.
            PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)

            BTNENABLEDTRUE()

            FillList1()
            FillList2()
            ' ArchiveFiles runs after BTNENABLEDTRUE so that the archived-year lock overrides the
            ' enabled buttons. If an earlier step in Load fails, the Catch still applies it.
            ArchiveFiles()
            ShowTree()

        Catch ex As Exception
            ArchiveFiles()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The tree is rebuilt from scratch on each call; after collapsing, only the root is expanded,
    ''' so the first level of accounts is visible.
    ''' </summary>
    Public Sub ShowTree()
        TreeViewAccount.CheckBoxes() = True
        TreeViewAccount.Nodes.Clear()
        BuildTheTree(TreeViewAccount)
        TreeViewAccount.CollapseAll()
        TreeViewAccount.Nodes(0).Expand()
    End Sub

    'Build tree function
    Public Sub BuildTheTree(ByRef TrVw As TreeView)
        Dim RootNode As New TreeNode
        ' FillGridSearch adds its nodes to TreeViewAccount itself, whatever tree is passed in
        ' TrVw.
        FillGridSearch()
    End Sub
    ''' <summary>
    ''' Walks the tree depth first, also descending under unchecked nodes. For a checked node with
    ''' text " 1101||Cash", Split("|") gives " 1101", "" and "Cash", so "1101" is prepended and an
    ''' empty string becomes "1101,"; a later checked "1102" makes it "1102,1101,". Top-level nodes
    ''' are only passed in, not tested themselves.
    ''' </summary>
    Private Sub SetDgBundleAcc(nod As TreeNode)
        For Each node As TreeNode In nod.Nodes
            If node.Checked Then
                Dim str As String
                str = node.Text
                strArr = str.Split("|")
                PermissionStringAcc = strArr(0).Trim & "," & PermissionStringAcc
            End If

            SetDgBundleAcc(node)
        Next
    End Sub
    ''' <summary>
    ''' Setting a child's Checked raises AfterCheck for that child too, so the change spreads to
    ''' every descendant, not just direct children.
    ''' </summary>
    Private Sub TreeViewAccount_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeViewAccount.AfterCheck
        For Each node As TreeNode In e.Node.Nodes
            node.Checked = e.Node.Checked
        Next
    End Sub
    Private Sub TreeViewAccount_LostFocus(sender As Object, e As EventArgs) Handles TreeViewAccount.LostFocus
        ' Cleared first so the string holds only the nodes checked right now.
        PermissionStringAcc = ""
        For Each item As TreeNode In TreeViewAccount.Nodes
            SetDgBundleAcc(item)
        Next
    End Sub

    ''' <summary>
    ''' Each row becomes a node keyed by its AccID and placed under the node whose key equals its
    ''' MainAccountNo. Levels are added in ascending order, so a parent at a lower level already
    ''' exists when its children are added.
    ''' </summary>
    Private Sub FillGridSearch()
        Dim cn2 As New SqlConnection

        Try
            Dim MainAccID, AccID As String
            ' The root is keyed "0", so level-1 accounts attach to it only when their
            ' MainAccountNo is "0".
            MainAccID = 0
            AccID = 0
            Dim file1 As Windows.Forms.TreeNode

            Dim cmd2 As New SqlCommand


            cn2.ConnectionString = SqlConstring

            cn2.Open()

            cmd2 = cn2.CreateCommand()
            cmd2.CommandType = CommandType.Text

            ' Excluding AccID '0' keeps any row from taking the root's key.
            cmd2.CommandText = "Select * from TreeAccount where AccID <>'0'"


            TreeViewAccount.Nodes.Add(AccID, Clsmain.GetMsg("AccountActive"), 0, 3).Tag = 0

            file1 = TreeViewAccount.Nodes.Find(AccID, True).GetValue(0)

            file1.ForeColor = Color.Navy

            Dim maxLevel As Integer = GETMAXLEVEL()

            ' The same query is run once per level, so a maximum level of 3 reads the whole table
            ' three times.
            For I As Integer = 1 To maxLevel

                Dim dr As SqlDataReader
                dr = cmd2.ExecuteReader
                While dr.Read

                    Try

                        If dr("LevelAccount") = I Then
                            MainAccID = dr("MainAccountNo")
                            AccID = dr("AccID")
                            Try

                                ' Find searches all levels; when no parent matches, GetValue(0)
                                ' throws, the inner Catch swallows it, and that row is skipped.
                                file1 = TreeViewAccount.Nodes.Find(MainAccID, True).GetValue(0)
                                If currentLanguage = "ar-Sa" Then
                                    file1.Nodes.Add(AccID, " " & dr("AccID") & "||" & dr("AccName"), 0, 3).Tag = dr("AccID")
                                ElseIf currentLanguage = "en-Us" Then
                                    file1.Nodes.Add(AccID, " " & dr("AccID") & "||" & dr("AccNameEng"), 0, 3).Tag = dr("AccID")
                                End If
                                '------------------------------------------------------
                                If dr("MainFinalAccount") = 0 Then
                                    file1.Nodes(AccID).ForeColor = Color.Maroon
                                ElseIf dr("MainFinalAccount") = 1 Then
                                    file1.Nodes(AccID).ForeColor = Color.Black
                                ElseIf dr("MainFinalAccount") = 2 Then
                                    file1.Nodes(AccID).ForeColor = Color.DarkGreen

                                End If
                            Catch ex As Exception

                            End Try
                        End If
                    Catch ex As Exception

                    End Try


                End While
                dr.Close()

            Next

            cn2.Close()

        Catch ex As Exception
            ' On any error the connection is closed and the tree keeps whatever nodes were already
            ' added.
            cn2.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the highest LevelAccount as a string in an untyped result; if the query throws, it
    ''' returns 0, so FillGridSearch adds no levels and the tree holds only its root.
    ''' </summary>
    Function GETMAXLEVEL()
        Dim X
        Try

            X = 0

            Dim Con As New SqlConnection
            Con.ConnectionString = SqlConstring

            Dim CMD As New SqlCommand

            CMD.Connection = Con

            Dim DR As SqlDataReader

            Con.Open()
            CMD.CommandText = "Select Max(LevelAccount) as LevelAccount from TreeAccount"
            DR = CMD.ExecuteReader
            If (DR.Read) Then

                X = DR("LevelAccount").ToString
            End If

            DR.Close()
            Con.Close()

        Catch ex As Exception
        End Try

        Return X
    End Function
    ''' <summary>
    ''' Each list except the transfer branches is limited to the selected branch by putting its
    ''' SelectedValue into the SQL text, and each selection is reset to 0 after filling.
    ''' </summary>
    Sub fillcombox()
        Dim strSQL As String = ""
        Dim ds As New DataSet
        strSQL = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & CmbBranchName.SelectedValue & ""
        Clsmain.filldataset(CmbNameSalesman, ds, strSQL, "2")
        CmbNameSalesman.SelectedValue = 0

        ' Keeps only MDCode values that no MFrmValue=5 row of the same branch names in PerNo.
        strSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & CmbBranchName.SelectedValue & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & CmbBranchName.SelectedValue & " )"
        Clsmain.filldataset(CmbCostCenter, ds, strSQL, "2")
        CmbCostCenter.SelectedValue = 0

        strSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MBranchID=" & CmbBranchName.SelectedValue & " AND MFrmValue=0"
        Clsmain.filldataset(CmbFund, ds, strSQL, "2")
        CmbFund.SelectedValue = 0


        strSQL = "SELECT WarehouseID,BWBrWaName,BWBrWaNameEng FROM ViewWarwHouseRelted where  BranchID=" & CmbBranchName.SelectedValue & ""
        Clsmain.filldataset(CmbWarehouseNAme, ds, strSQL, "2")
        CmbWarehouseNAme.SelectedValue = 0


        'حوالة من فرع لفرع

        strSQL = "SELECT BWCode,BWBrWaName,BWBrWaNameEng FROM BranchsAndWarehouse where BWType=0"
        ' Transfer branches are every BWType=0 row, not filtered by the selected branch.
        Clsmain.filldataset(CmbTransferBranch, ds, strSQL, "2")
        CmbTransferBranch.SelectedValue = 0

    End Sub
    Sub FillGroupsName()
        Dim strSQL As String = ""
        Dim ds As New DataSet
        ' Only groups with FrmValue=1 are listed.
        strSQL = "SELECT GroupUserNo,GroupUserName,GroupUserNameEng FROM UsersGroups where FrmValue=1 "
        Clsmain.filldataset(CmbGroupName, ds, strSQL, "2")
        CmbGroupName.SelectedValue = 0

    End Sub
    ''' <summary>
    ''' Mirrors horizontally each control placed directly on a TabPage that sits inside a top-level
    ''' control: the new Left is the page width minus the control's right edge. With page width 600,
    ''' Left 20 and Width 100, Left becomes 480. Controls at other depths are not moved.
    ''' </summary>
    Public Sub flipflop()
        Dim ctl As Control
        For Each ctl In Me.Controls
            With ctl
                Dim subctl As Control
                subctl = Nothing
                For Each subctl In ctl.Controls
                    If TypeOf subctl Is TabPage Then
                        Dim tabctl As Control
                        For Each tabctl In subctl.Controls
                            With tabctl
                                .Location = New Point(Val(subctl.Width - (tabctl.Left + tabctl.Width)), tabctl.Top)
                            End With
                        Next
                    End If
                Next
            End With
        Next

    End Sub
    Public Sub ArchiveFiles()
        ' When FYear is False nothing changes, so this only ever disables the buttons and never
        ' re-enables them.
        If FYear = True Then

            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False

        End If
    End Sub

End Class
