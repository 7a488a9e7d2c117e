' Shows the chart of accounts as a checkable tree and passes the checked accounts, with the
' current FinancialID and BranchID, to SAVERECORDBALANCE. On load, ShowTree clears the tree and
' FillGridSearch reads every TreeAccount row except AccID '0'. Each row is hung under the node
' whose key equals its MainAccountNo. Checking a node spreads the check through its subtree via
' AfterCheck. The form-level Sql string collects the checked IDs; it is rebuilt when focus leaves
' the tree and again by the copy button, which splits it and handles one account at a time.
Imports System.Data.SqlClient
Imports Classes
Imports Classes.ClsMain

Public Class FrmTreeAccountCopyBranch
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Holds a comma-separated list of checked AccID values with a trailing comma, such as
    ''' "1101,1102,"; despite its name it holds no SQL text.
    ''' </summary>
    Dim Sql As String = ""
    ''' <summary>
    ''' Filled by splitting Sql on commas in the button handler; the trailing comma always leaves
    ''' one empty last element.
    ''' </summary>
    Dim AccALL As Array

    Private Sub FrmTreeAccountCopyBranch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ShowTree()
    End Sub

    Private Sub ApplyTreeNodeColor(node As TreeNode, mainFinalAccount As Object)
        ' MainFinalAccount values 0, 1 and 2 each get their own color; any other value leaves the
        ' node's default color.
        If mainFinalAccount = 0 Then
            node.ForeColor = Color.Maroon
        ElseIf mainFinalAccount = 1 Then
            node.ForeColor = Color.Black
        ElseIf mainFinalAccount = 2 Then
            node.ForeColor = Color.DarkGreen
        End If
    End Sub

    Private Sub FillGridSearch()
        Try
            ' The root is keyed "0", so accounts whose MainAccountNo is "0" attach directly under
            ' it through the Find call below.
            Dim parentNode = TreeViewAccount.Nodes.Add("0", Clsmain.GetMsg("ChartAccountsN"), 0, 3)
            parentNode.Tag = 0
            parentNode.ForeColor = Color.Navy

            Dim dtNodes As New DataTable
            Using cOn As New SqlConnection(SqlConstring)
                ' Ordering by LevelAccount puts parents before their children, so a parent node
                ' already exists when a child row is placed.
                Using aCommand As New SqlDataAdapter("Select * from TreeAccount where AccID <>'0' Order By LevelAccount, AccID", cOn)
                    aCommand.Fill(dtNodes)
                End Using
            End Using

            For Each row As DataRow In dtNodes.Rows
                Try
                    Dim parentMainAccID As String = row("MainAccountNo").ToString()
                    Dim startAccID As String = row("AccID").ToString()
                    Dim accText As String

                    If currentLanguage = "ar-Sa" Then
                        accText = " " & startAccID & "||" & row("AccName").ToString()
                    ElseIf currentLanguage = "en-Us" Then
                        accText = " " & startAccID & "||" & row("AccNameEng").ToString()
                    Else
                        accText = " " & startAccID & "||" & row("AccName").ToString()
                    End If

                    ' Find searches the whole tree by node key (the AccID). A row whose parent is
                    ' not in the tree is skipped, and so are its descendants, since they then find
                    ' no parent either. With duplicate keys the first match is used.
                    Dim parentNodes = TreeViewAccount.Nodes.Find(parentMainAccID, True)
                    If parentNodes Is Nothing OrElse parentNodes.Length = 0 Then
                        Continue For
                    End If

                    ' The key is the AccID so that later rows can find this node by it; Tag keeps
                    ' the raw AccID, which CollectCheckedSql reads.
                    Dim cNode = parentNodes(0).Nodes.Add(startAccID, accText, 0, 3)
                    cNode.Tag = row("AccID")

                    Call ApplyTreeNodeColor(cNode, row("MainFinalAccount"))

                Catch ex As Exception
                    ' لو فيه خطأ في صف معين، تخليه يتجاهل بس
                End Try
            Next
        Catch ex As Exception
            ' معالجة أي خطأ عام
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub ShowTree()
        TreeViewAccount.CheckBoxes = True
        TreeViewAccount.Nodes.Clear()
        Call BuildTheTree(TreeViewAccount)
        TreeViewAccount.CollapseAll()
        ' Nodes(0) is the root that FillGridSearch adds first.
        TreeViewAccount.Nodes(0).Expand()
    End Sub


    Sub BuildTheTree(ByRef TrVw As TreeView)
        Call FillGridSearch()
    End Sub
    Private Sub RebuildCheckedSql()
        Sql = ""

        ' Only the children of top-level nodes are collected, so the root never enters the list.
        For Each nod As TreeNode In TreeViewAccount.Nodes
            CollectCheckedSql(nod)
        Next
    End Sub

    Private Sub CollectCheckedSql(nod As TreeNode)
        ' Walks the tree depth-first and appends a parent's ID before its children's; Tag "0" is
        ' left out.
        For Each subNode As TreeNode In nod.Nodes
            If subNode.Checked AndAlso subNode.Tag IsNot Nothing AndAlso subNode.Tag.ToString() <> "0" Then
                Sql += subNode.Tag.ToString() & ","
            End If

            If subNode.Nodes.Count > 0 Then
                CollectCheckedSql(subNode)
            End If
        Next
    End Sub

    Private Sub TreeViewAccount_AfterCheck(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeViewAccount.AfterCheck
        ' Setting a child's Checked raises AfterCheck again for that child, so the new state
        ' cascades through the whole subtree, not just one level.
        For Each node As TreeNode In e.Node.Nodes
            node.Checked = e.Node.Checked
        Next

    End Sub
    Private Sub TreeViewAccount_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TreeViewAccount.LostFocus
        ' Keeps Sql current when focus leaves the tree; the button handler rebuilds it anyway
        ' before using it.
        Call RebuildCheckedSql()
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        ' &H100 and &H104 are the Win32 WM_KEYDOWN and WM_SYSKEYDOWN messages. Only Escape is
        ' intercepted, and it closes the form; every other key goes to the base handler.
        If msg.Msg = &H100 OrElse msg.Msg = &H104 Then
            Select Case keyData
                Case Keys.Escape
                    Me.Close()
                    Return True
            End Select
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub BtnCopyAcc_Click(sender As Object, e As EventArgs) Handles BtnCopyAcc.Click
        Call RebuildCheckedSql()
        ' For example, checked accounts 1101 and 1102 give "1101,1102,", which splits into "1101",
        ' "1102" and ""; the empty element is skipped below.
        AccALL = Sql.Split(",")
        ' With nothing checked Sql stays empty, so no account is sent and no message appears.
        If Sql <> "" Then
            For i As Integer = 0 To AccALL.Length - 1

                If AccALL(i).ToString <> "" Then
                    ' Each account goes with the current FinancialID and BranchID and with the
                    ' parent number that GetMainNo returns for it.
                    Call Clsmain.SAVERECORDBALANCE(AccALL(i).ToString, FinancialID, BranchID, Clsmain.GetMainNo(AccALL(i).ToString))
                End If

            Next
            ' One completion message is shown after the whole loop, not one per account.
            MessageBox.Show(Clsmain.GetMsg("FinishCopay"), Clsmain.GetMsg("HeaderRepN"))

        End If


    End Sub


End Class
