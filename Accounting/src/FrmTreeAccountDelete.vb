' Shows the chart of accounts as a checkable tree and deletes the checked accounts after a Yes/No
' confirmation. FillGridSearch builds nodes keyed by AccID under the node of their MainAccountNo.
' AfterCheck cascades a check down each subtree. RebuildCheckedSql gathers the checked Tag values
' into the comma-separated Sql field. The button handler splits that list and hands each ID, with
' its parent number from GetMainNo, to DELETEDRECORD. DELETEDRECORD calls the Delete_CardAcc
' stored procedure and, when rows were affected, updates the parent and logs the deletion.
Imports Classes.ClsMain
Imports System.Data.SqlClient
Imports Classes

Public Class FrmTreeAccountDelete
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Holds the checked account IDs as "id,id," text with a trailing comma; it is not a query.
    ''' </summary>
    Dim Sql As String = ""
    ''' <summary>
    ''' Holds the split form of Sql; its last element is always empty because of the trailing comma.
    ''' </summary>
    Dim AccALL As Array

    Private Sub FrmTreeAccountDelete_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ShowTree()
    End Sub

    Private Sub ApplyTreeNodeColor(node As TreeNode, mainFinalAccount As Object)
        ' Colors nodes by MainFinalAccount 0, 1 or 2; other values keep the default color.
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
            ' The root's key "0" matches the MainAccountNo of top-level accounts, so they attach
            ' under it.
            Dim parentNode = TreeViewAccount.Nodes.Add("0", Clsmain.GetMsg("ChartAccountsN"), 0, 3)
            parentNode.Tag = 0
            parentNode.ForeColor = Color.Navy

            Dim dtNodes As New DataTable
            Using cOn As New SqlConnection(SqlConstring)
                ' Sorting by LevelAccount makes sure each parent row is placed before any of its
                ' children.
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

                    ' Looks up the parent by key anywhere in the tree. Rows whose parent is
                    ' missing are dropped silently, and so is every account below them.
                    Dim parentNodes = TreeViewAccount.Nodes.Find(parentMainAccID, True)
                    If parentNodes Is Nothing OrElse parentNodes.Length = 0 Then
                        Continue For
                    End If

                    ' The node key and Tag both carry the AccID, so children can find this node
                    ' and the checked-ID walk can read it.
                    Dim cNode = parentNodes(0).Nodes.Add(startAccID, accText, 0, 3)
                    cNode.Tag = row("AccID")

                    Call ApplyTreeNodeColor(cNode, row("MainFinalAccount"))

                Catch ex As Exception
                    ' لو فيه خطأ في صف معين، تخليه يتجاهل بس
                End Try
            Next
        Catch ex As Exception
            ' معالجة أي خطأ عام
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub ShowTree()
        TreeViewAccount.CheckBoxes = True
        TreeViewAccount.Nodes.Clear()
        Call BuildTheTree(TreeViewAccount)
        TreeViewAccount.CollapseAll()
        ' Expands only the root; every deeper level stays collapsed.
        TreeViewAccount.Nodes(0).Expand()
    End Sub


    Sub BuildTheTree(ByRef TrVw As TreeView)
        Call FillGridSearch()
    End Sub
    Private Sub RebuildCheckedSql()
        Sql = ""

        ' Starts from the top-level nodes' children, so the root (Tag 0) is never listed.
        For Each nod As TreeNode In TreeViewAccount.Nodes
            CollectCheckedSql(nod)
        Next
    End Sub

    Private Sub CollectCheckedSql(nod As TreeNode)
        ' Recursion gives pre-order, so each checked parent's ID comes before its checked
        ' children's IDs.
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
        ' Assigning Checked on each child fires this handler again for that child, so the state
        ' reaches every descendant.
        For Each node As TreeNode In e.Node.Nodes
            node.Checked = e.Node.Checked
        Next

    End Sub
    Private Sub TreeViewAccount_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TreeViewAccount.LostFocus
        ' Refreshes the ID list when focus leaves the tree; the button rebuilds it again before
        ' deleting.
        Call RebuildCheckedSql()
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        ' Handles key-down and system-key-down messages (WM_KEYDOWN, WM_SYSKEYDOWN): Escape closes
        ' the form, and all other keys go through unchanged.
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

    ''' <summary>
    ''' Despite the button's name, this handler deletes accounts.
    ''' </summary>
    Private Sub BtnCopyAcc_Click(sender As Object, e As EventArgs) Handles BtnCopyAcc.Click
        Call RebuildCheckedSql()
        ' Checked IDs 2101 and 2102 split into "2101", "2102" and a trailing "", which the loop
        ' skips.
        AccALL = Sql.Split(",")
        ' When nothing is checked, no question is asked and the form stays open.
        If Sql <> "" Then
            Dim ASK As DialogResult = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
      MessageBoxOptions.RightAlign)

            If ASK = DialogResult.Yes Then
                For i As Integer = 0 To AccALL.Length - 1
                    If AccALL(i).ToString <> "" Then
                        ' Accounts are handled in tree pre-order, so a checked parent comes before
                        ' its checked children. DELETEDRECORD skips any account that still has
                        ' child rows, so this order decides which accounts are removed in one
                        ' pass.
                        Call DELETEDRECORD(AccALL(i).ToString, Clsmain.GetMainNo(AccALL(i).ToString))
                    End If
                Next
            End If
            ' Once anything was checked, the form closes whether the user answered Yes or No.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Deletes only when GetCount3 finds no TreeAccount row with this account as its MainAccountNo.
    ''' Any exception is shown to the user, then the failed account is skipped and the caller's
    ''' loop moves on to the next one.
    ''' </summary>
    Public Sub DELETEDRECORD(ByRef AccID As String, ByRef AccMainID As String)
        Try
            ' Counts TreeAccount rows whose MainAccountNo equals this AccID; a non-zero count
            ' means the account still has children, and nothing is done.
            If Val(Clsmain.GetCount3("TreeAccount", "MainAccountNo", AccID)) = 0 Then
                Using CON As New SqlConnection(SqlConstring)
                    CON.Open()
                    Using COM = New SqlCommand("Delete_CardAcc", CON)
                        COM.CommandType = CommandType.StoredProcedure
                        ' Both parameters are sent as NVarChar(50); FinancialID comes from shared
                        ' state, not from the tree.
                        COM.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Value = AccID
                        COM.Parameters.Add("@FinancialID", SqlDbType.NVarChar, 50).Value = FinancialID
                        Dim r As Integer
                        ' ExecuteNonQuery returns the affected row count. If the procedure reports
                        ' none (0, or -1 when row counts are suppressed), the parent update and
                        ' the log entry are skipped.
                        r = COM.ExecuteNonQuery()
                        If r > 0 Then
                            ' Runs only after a delete that affected rows, passing the deleted
                            ' account and its parent number.
                            Clsmain.UpadteMainAccNo(AccID, AccMainID)
                            ' Records the deletion in the transfer log under ChartAccounts with
                            ' SaveType.Delete and the account ID.
                            Clsmain.SaveAllTransfer("حذف حساب", TransNo.ChartAccounts, SaveType.Delete, AccID, 0)
                        End If
                    End Using
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
