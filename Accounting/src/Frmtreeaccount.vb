' Shows the chart of accounts from the TreeAccount table as a tree and lets the user pick one
' account, either by clicking a node or by searching by number or name in ListBoxSeach, which then
' highlights the matching node. Selection sets the public AccNoR to the node's key, and
' ShowAccount checks it before closing the form, so AccNoR holds the chosen account when the form
' closes. Setting Frmv to "1" adds a MainOrSub lookup that can refuse the choice. Node text is
' built as " id || name" in FillGridSearch, and ACCOUNTSEARCH must rebuild exactly that text to
' find a node.
Imports System.Data.SqlClient
Imports Classes.ClsClasses
Imports BasicData.BasicData
Imports Reports.MainReports
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows.Forms.DataVisualization.Charting
Imports Classes
Imports BasicData
Imports PointOfSales
Imports Purchases
Imports Inventory_Stocks
Public Class FrmTreeAccount
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' When "1", ShowAccount refuses accounts whose MainOrSub lookup returns "0".
    ''' </summary>
    Public Frmv As String = ""
    ''' <summary>
    ''' Holds the Name (the AccID key) of the selected node, or 0 for the header node.
    ''' </summary>
    Public AccNoR As String = ""

    Private Sub FrmTreeAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowTree()
    End Sub
    ''' <summary>
    ''' MainFinalAccount arrives as an untyped cell, so the comparisons are late-bound; for example
    ''' 2 gives DarkGreen, and any value other than 0, 1 or 2 keeps the default colour.
    ''' </summary>
    Private Sub ApplyTreeNodeColor(node As TreeNode, mainFinalAccount As Object)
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
            Dim Dt As New DataTable
            Using cn As New SqlConnection(SqlConstring)
                ' Ordering by LevelAccount comes first so that a parent node normally exists
                ' before its children are looked up by key below.
                Using da As New SqlDataAdapter("Select * from TreeAccount where AccID <>'0' Order By LevelAccount, AccID", cn)
                    da.Fill(Dt)
                End Using
            End Using

            ' 🟢 حلقة لجلب إدراج الشجرة الرئيسية أولاً
            For Each Row As DataRow In Dt.Rows
                ' Each row has its own Try, so one bad row is skipped and the rest still load; a
                ' colouring failure leaves the node already added.
                Try
                    Dim parentid = Row("MainAccountNo").ToString()
                    Dim nodeid = Row("AccID").ToString()
                    Dim nodeName As String

                    If currentLanguage = "ar-Sa" Then
                        nodeName = " " & nodeid & " || " & Row("AccName").ToString()
                    ElseIf currentLanguage = "en-Us" Then
                        nodeName = " " & nodeid & " || " & Row("AccNameEng").ToString()
                    Else
                        ' Any language other than the two named falls back to the Arabic name.
                        nodeName = " " & nodeid & " || " & Row("AccName").ToString()
                    End If

                    Dim newNode As TreeNode

                    ' Accounts whose parent is "0" go at the top level of the TreeView, as
                    ' siblings of the Node0 header, not beneath it.
                    If parentid = "0" Then
                        newNode = TreeViewAccount.Nodes.Add(nodeid, nodeName, 0, 3)
                    Else
                        ' Searches the whole tree by node key (the AccID). A row whose parent has
                        ' not been added yet is dropped without notice.
                        Dim parentNodes() As TreeNode = TreeViewAccount.Nodes.Find(parentid, True)
                        If parentNodes Is Nothing OrElse parentNodes.Length = 0 Then
                            Continue For
                        End If
                        newNode = parentNodes(0).Nodes.Add(nodeid, nodeName, 0, 3)
                    End If

                    newNode.Tag = Row("AccID")

                    ' استدعاء الدالة لتطبيق اللون حسب MainFinalAccount
                    ApplyTreeNodeColor(newNode, Row("MainFinalAccount"))

                Catch ex As Exception
                    ' تجاهل الأخطاء البسيطة
                End Try
            Next
        Catch ex As Exception
            ' عرض الخطأ
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Public Sub ShowTree()
        ' Node0 is added first by BuildTheTree, so Nodes(0) is always the header node and only it
        ' is expanded.
        TreeViewAccount.CheckBoxes = False
        TreeViewAccount.Nodes.Clear()

        ' بناء الشجرة
        BuildTheTree(TreeViewAccount)

        ' التحكم في التوسيع والطبقات
        TreeViewAccount.CollapseAll()
        TreeViewAccount.Nodes(0).Expand()
    End Sub

    Public Sub BuildTheTree(ByRef TrVw As TreeView)
        Dim NewNode As New TreeNode
        NewNode.Name = "Node0"
        NewNode.Text = Clsmain.GetMsg("ChartAccountsN")
        NewNode.Checked = False
        NewNode.ForeColor = Color.Maroon
        TrVw.Nodes.Add(NewNode)
        FillGridSearch()

    End Sub
    Private Sub TxtAccoNo_TextChanged(sender As Object, e As EventArgs) Handles TxtAccoNo.TextChanged
        ' Only the two named languages trigger a search; in any other language typing does
        ' nothing.
        If currentLanguage = "ar-Sa" Then
            SearchTabNo("AccName", "AccID", TxtAccoNo.Text, ListBoxSeach)
        ElseIf currentLanguage = "en-Us" Then
            SearchTabNo("AccNameEng", "AccID", TxtAccoNo.Text, ListBoxSeach)
        End If
    End Sub
    ''' <summary>
    ''' Column names are joined into the SQL text, so only the value is a parameter. The value is
    ''' wrapped in % for a contains match; for example, "12" matches AccIDs 12, 112 and 1201. Errors
    ''' are swallowed and leave the list as it was.
    ''' </summary>
    Public Function SearchTabNo(Filed1 As String, FiledValueIn As String, ValueIn As String, COMBO As Object)
        Try
            Dim Ds4 As New DataSet
            With Ds4
                .EnforceConstraints = False
                Using cn As New SqlConnection(SqlConstring)
                    cn.Open()
                    Using Da4 As New SqlDataAdapter("Select " & Filed1 & " ,AccID from TreeAccount where " & FiledValueIn & "  like @Value", cn)
                        Da4.SelectCommand.Parameters.AddWithValue("@Value", "%" & ValueIn & "%")
                        Ds4.Clear()
                        Da4.Fill(Ds4, "Tab")
                    End Using
                End Using
                ' The list box binds to the fresh table, showing the name column and using AccID
                ' as the value that ACCOUNTSEARCH receives.
                COMBO.DataSource = Ds4.Tables(0)
                COMBO.DisplayMember = Filed1
                COMBO.ValueMember = "AccID"
                .EnforceConstraints = True
            End With
        Catch ex As Exception
        End Try
    End Function
    Private Sub TxtAccName_GotFocus(sender As Object, e As EventArgs) Handles TxtAccName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")

        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub
    Private Sub TxtAccName_TextChanged(sender As Object, e As EventArgs) Handles TxtAccName.TextChanged
        If currentLanguage = "ar-Sa" Then
            SearchTabNo("AccName", "AccName", TxtAccName.Text, ListBoxSeach)

        ElseIf currentLanguage = "en-Us" Then
            SearchTabNo("AccNameEng", "AccNameEng", TxtAccName.Text, ListBoxSeach)
        End If
    End Sub
    Private Sub TreeViewAccount_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewAccount.AfterSelect
        Try
            ' Node names are AccIDs, set as keys in FillGridSearch, so the key is the account
            ' number.
            AccNoR = TreeViewAccount.SelectedNode.Name.ToString()

            If AccNoR = "Node0" Then
                ' The integer 0 is stored as the string "0", which ShowAccount treats as no
                ' selection.
                AccNoR = 0
                Exit Sub
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub TreeViewAccount_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TreeViewAccount.MouseDoubleClick
        ShowAccount()
    End Sub
    Public Sub ShowAccount()
        Try


            ' 🟢 إذا لم يتم اختيار حساب
            If AccNoR = "" OrElse AccNoR = "0" OrElse AccNoR = "Node0" OrElse AccNoR = 0 Then
                MessageBox.Show(Clsmain.GetMsg("NotInsertAccN"), Clsmain.GetMsg("HeaderRepN"))
                AccNoR = 0
                Exit Sub
            End If

            If Frmv = "1" Then
                ' GetEnter4 reads MainOrSub for this AccID from TreeAccount; on "0" the choice is
                ' refused and cleared, so the form stays open.
                If Clsmain.GetEnter4("TreeAccount", "MainOrSub", "AccID", AccNoR) = "0" Then
                    MessageBox.Show(Clsmain.GetMsg("NotInsertMainN"), Clsmain.GetMsg("HeaderRepN"))
                    AccNoR = 0
                    Exit Sub
                Else
                    Me.Close()

                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListBoxSeach_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxSeach.SelectedIndexChanged
        Try
            ' Passes the bound AccID and the displayed name so ACCOUNTSEARCH can rebuild the node
            ' text.
            ACCOUNTSEARCH(ListBoxSeach.SelectedValue, ListBoxSeach.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Depth-first search comparing trimmed text; it returns the first match, or Nothing after
    ''' trying every branch.
    ''' </summary>
    Private Function GetNode(ByVal nodeText As String, ByVal parentCollection As TreeNodeCollection) As TreeNode
        Dim nodeResult As TreeNode = Nothing
        For Each node As TreeNode In parentCollection
            If node.Text.Trim = nodeText.Trim Then
                nodeResult = node
            ElseIf node.GetNodeCount(False) > 0 Then
                nodeResult = GetNode(nodeText, node.Nodes)
            End If
            If nodeResult IsNot Nothing Then
                Exit For
            End If
        Next
        Return nodeResult
    End Function
    Public Function ACCOUNTSEARCH(AccNoR As String, Name As String)
        Try

            ' Rebuilds the " id || name" format from FillGridSearch; any difference in spacing or
            ' name means no match.
            AccNoR = " " & AccNoR & " || " & Name

            TreeViewAccount.SelectedNode = GetNode(AccNoR, TreeViewAccount.Nodes)
            ' If no node matched, SelectedNode is Nothing, this line throws, and the Catch hides
            ' it. Earlier highlights are not cleared.
            TreeViewAccount.SelectedNode.BackColor = Color.PaleTurquoise
            TreeViewAccount.SelectedNode.ForeColor = Color.Black

        Catch ex As Exception

        End Try
    End Function
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
ByVal keyData As System.Windows.Forms.Keys) As Boolean


        ' 0x100 and 0x104 are the Win32 WM_KEYDOWN and WM_SYSKEYDOWN messages, so these keys are
        ' handled before the focused control sees them.
        If msg.Msg = &H100 Or msg.Msg = &H104 Then

            Select Case keyData

                Case Keys.Return

                    ShowAccount()

                    ' Returning True consumes Enter so the text box or list box does not also
                    ' process it.
                    Return True

                Case Keys.F7

                    ShowAccount()

                    Return True

                Case Keys.Escape 'Esc

                    Me.Close()

                    Return True

                Case Else

            End Select

        End If

        ' Every other key goes on to normal handling.
        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    Private Sub FrmTreeAccount_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If currentLanguage = "ar-Sa" Then
            ' Fills the list at startup with TxtAccoNo's current text; when empty the pattern is
            ' "%%", matching every non-null AccID.
            SearchTabNo("AccName", "AccID", TxtAccoNo.Text, ListBoxSeach)
        ElseIf currentLanguage = "en-Us" Then
            SearchTabNo("AccNameEng", "AccID", TxtAccoNo.Text, ListBoxSeach)
        End If
        ' Focusing the name box triggers its GotFocus handler, which switches the keyboard layout
        ' to match the language.
        TxtAccName.Focus()

    End Sub
End Class
