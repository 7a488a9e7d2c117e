Imports System.Data.SqlClient
''' <summary>
''' The item groups (MainData, MFrmValue 2) with their items as a tree. Choosing a node hands back
''' the group in GRTREE and, for an item node, the item number in ITTREE.
''' </summary>
Public Class FrmTreeItems
    Inherits System.Windows.Forms.Form

    Friend WithEvents TreeItems As New TreeView

    Public Sub New()
        Me.Text = "Items tree"
        Me.Size = New Size(420, 520)
        TreeItems.Dock = DockStyle.Fill
        Me.Controls.Add(TreeItems)
    End Sub

    Private Sub FrmTreeItems_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Cleared first so that closing without a double-click hands back two empty values.
        GRTREE = "" : ITTREE = ""
        ' The language picks the columns, and the GName and IName aliases let the tree code read
        ' the same names either way.
        Dim NameG As String = If(currentLanguage = "en-Us", "MNameEng", "MName")
        Dim NameI As String = If(currentLanguage = "en-Us", "ItemNameEng", "ItemName")
        Dim TbG As New DataTable, TbI As New DataTable
        Using Ad As New SqlDataAdapter("SELECT MDCode," & NameG & " as GName FROM MainData where MFrmValue=2 Order By MDCode", SqlConstring)
            Ad.Fill(TbG)
        End Using
        Using Ad As New SqlDataAdapter("SELECT ItemID,MDCodeGroup," & NameI & " as IName FROM Items Order By ItemID", SqlConstring)
            Ad.Fill(TbI)
        End Using
        For Each G As DataRow In TbG.Rows
            ' Each group node's key is its MDCode, which the double-click hands back through Name.
            Dim N As TreeNode = TreeItems.Nodes.Add(G("MDCode").ToString, G("GName").ToString)
            ' Filters the loaded items in memory with a numeric filter such as "MDCodeGroup=3";
            ' items whose group matches no group row never appear.
            For Each I As DataRow In TbI.Select("MDCodeGroup=" & Val(G("MDCode").ToString))
                ' The key is the ItemID, and the text reads like "105 - name".
                N.Nodes.Add(I("ItemID").ToString, I("ItemID").ToString & " - " & I("IName").ToString)
            Next
        Next
    End Sub

    Private Sub TreeItems_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeItems.NodeMouseDoubleClick
        ' A root node is a group, so only GRTREE is set; an item node gives its parent's key as
        ' the group and its own key as the item.
        If e.Node.Parent Is Nothing Then
            GRTREE = e.Node.Name : ITTREE = ""
        Else
            GRTREE = e.Node.Parent.Name : ITTREE = e.Node.Name
        End If
        Me.Close()
    End Sub
End Class
