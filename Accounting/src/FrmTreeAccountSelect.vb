' Shows the chart of accounts as a checkable tree and collects the checked account IDs into SqlAcc
' as a comma-separated list of quoted values for the caller to read. On load, ShowTree clears the
' tree and refills it through BuildTheTree and FillGridSearch. Checking a node also checks or
' unchecks its children. SqlAcc is rebuilt from the tree whenever the tree loses focus and when
' the copy button is pressed. Escape closes the form.
Imports System.Data.SqlClient

Public Class FrmTreeAccountSelect

    Private Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' The list always ends with the placeholder '0'. For example, checking account 11 and then its
    ''' sibling 12, which comes later in the tree, gives "'12','11','0'".
    ''' </summary>
    Public SqlAcc As String = "'0'"

    Private Sub FrmTreeAccountSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SqlAcc = "'0'"
        ShowTree()
    End Sub
    '-------------------------------------------------------------
    ' تلوين سطر الشجرة طبقاً للحساب الرئيسي
    ' 0 = عناوين رئيسية  -> لون داكن
    ' 1 = مجموعات       -> لون عادي
    ' 2 = حسابات فرعية  -> لون مختلف
    '-------------------------------------------------------------
    Private Sub ApplyTreeNodeColor(ByVal node As TreeNode, ByVal mainFinalAccount As Object)
        ' Values other than 0, 1 or 2 leave the node's default colour.
        If mainFinalAccount = 0 Then

            node.ForeColor = Color.Maroon     ' غامق للرئيسيات
        ElseIf mainFinalAccount = 1 Then

            node.ForeColor = Color.Black      ' لون عادي للمجموعات 

        ElseIf mainFinalAccount = 2 Then
            node.ForeColor = Color.DarkGreen
        End If
    End Sub

    Private Sub FillGridSearch()
        ' ...إنشاء الجذر...
        Try
            ' The root's key is "0", so accounts whose MainAccountNo is "0" find it as their
            ' parent.
            Dim parentNode As TreeNode = TreeViewAccount.Nodes.Add("0", Clsmain.GetMsg("ChartAccountsN"), 0, 3)
            parentNode.Tag = 0
            parentNode.ForeColor = Color.Navy

            '''''إنشاء جدول والحصول على السجلات
            Dim dt As New DataTable()
            Using conn As New SqlConnection(SqlConstring)
                ' Rows are sorted by LevelAccount so that a parent node is normally in the tree
                ' before its children search for it. A row whose parent is not found yet is
                ' skipped.
                Using da As New SqlDataAdapter("Select * from TreeAccount where AccID <>'0' Order By LevelAccount, AccID", conn)
                    da.Fill(dt)
                End Using
            End Using
            For Each row As DataRow In dt.Rows
                ' An error on one row is swallowed so the rest of the tree still builds.
                Try
                    ' 1. قراءة روابط الحساب
                    Dim parentAccount As String = row("MainAccountNo").ToString()
                    Dim accountId As String = row("AccID").ToString()
                    Dim accountName As String

                    '''''اختيار اسم الحساب حسب اللغة الحالية
                    If currentLanguage = "ar-Sa" Then
                        ' The node text is a space, the ID, "||" and then the name. Any language
                        ' other than en-Us uses the Arabic name.
                        accountName = " " & accountId & "||" & row("AccName").ToString()
                    ElseIf currentLanguage = "en-Us" Then
                        accountName = " " & accountId & "||" & row("AccNameEng").ToString()
                    Else
                        accountName = " " & accountId & "||" & row("AccName").ToString()
                    End If

                    '''''البحث عن الحساب الأب داخل العقد (Find recursive)
                    Dim parentNodes() As TreeNode = TreeViewAccount.Nodes.Find(parentAccount, True)

                    '''''إذا لم يُعثر على الأب اتركه
                    If parentNodes Is Nothing OrElse parentNodes.Length = 0 Then Continue For

                    ' إذا وجد أكثر من عقدة بنفس المفتاح (عادةً لن يحدث) نأخذ أول واحدة
                    Dim targetParent As TreeNode = parentNodes(0)

                    ' إضافة عقدة الابن
                    Dim treeNodeAdd As TreeNode = targetParent.Nodes.Add(accountId, accountName, 0, 3)
                    ' CollectCheckedSqlAcc later reads this Tag as the account ID.
                    treeNodeAdd.Tag = row("AccID")

                    ' 5. تطبيق اللون
                    ApplyTreeNodeColor(treeNodeAdd, row("MainFinalAccount"))

                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ' ---------------------  إعادة بناء الشجرة وتظهر بداخلها العقد ---
    Public Sub ShowTree()

        TreeViewAccount.CheckBoxes = True
        TreeViewAccount.Nodes.Clear()
        BuildTheTree(TreeViewAccount)
        TreeViewAccount.CollapseAll()        'لطي العناصر
        ' Node 0 is the root added first by FillGridSearch.
        TreeViewAccount.Nodes(0).Expand()
    End Sub

    Public Sub BuildTheTree(ByRef TrVw As TreeView)
        FillGridSearch()
    End Sub


    Private Sub RebuildSqlAcc()
        SqlAcc = "'0'"
        ' Only the children of each top-level node are examined, so the root is never added. Its
        ' Tag of 0 is also excluded by the check below.
        For Each nod As TreeNode In TreeViewAccount.Nodes
            CollectCheckedSqlAcc(nod)
        Next
    End Sub

    Private Sub CollectCheckedSqlAcc(ByVal nod As TreeNode)
        For Each child As TreeNode In nod.Nodes
            If child.Checked AndAlso child.Tag IsNot Nothing AndAlso child.Tag.ToString() <> "0" Then
                ' Each ID is placed in front of the list, so the IDs come out in the reverse of
                ' tree order.
                SqlAcc = "'" & child.Tag.ToString() & "'," & SqlAcc
            End If
            If child.Nodes.Count > 0 Then
                CollectCheckedSqlAcc(child)
            End If
        Next
    End Sub

    Private Sub TreeViewAccount_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeViewAccount.AfterCheck
        For Each child As TreeNode In e.Node.Nodes
            ' Setting Checked raises AfterCheck again for each child, so the change spreads down
            ' to every descendant.
            child.Checked = e.Node.Checked
        Next
    End Sub

    Private Sub TreeViewAccount_LostFocus(sender As Object, e As EventArgs) Handles TreeViewAccount.LostFocus
        RebuildSqlAcc()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' These are the Windows message codes for key-down and system key-down. Only Escape is
        ' handled here; all other keys go to the base class.
        Dim WM_KEYDOWN As Integer = 256
        Dim WM_SYSKEYDOWN As Integer = 260

        If msg.Msg = WM_KEYDOWN OrElse msg.Msg = WM_SYSKEYDOWN Then
            Select Case keyData
                Case Keys.Escape
                    Me.Close()
                    Return True
                Case Else
            End Select
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function


    Private Sub BtnCopyAcc_Click(sender As Object, e As EventArgs) Handles BtnCopyAcc.Click

        ' SqlAcc is rebuilt before closing so the caller reads the current selection.
        RebuildSqlAcc()


        If SqlAcc <> "" Then
            Me.Close()
        End If

    End Sub

End Class
