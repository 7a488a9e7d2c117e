Imports System.Data.SqlClient
''' <summary>
''' Deletes the items ticked in the list (opened from the Items screen, BtnDeleteAll, which asks for the PIN of a user
''' without the delete permission): each as the Items screen deletes one, the item and the joins made of it, and,
''' as there, not an item that has quantities.
''' </summary>
Public Class FrmDeleteMulteItems
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This form's own ClsClasses, used for message texts and for recording each deletion.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    Public PanelTop As New FlowLayoutPanel
    Public WithEvents BtnDelete As New Button
    Public LblCount As New Label
    Public DGV As New DataGridView

    Public Sub New()
        Me.Name = "FrmDeleteMulteItems"
        Me.Text = "Delete Multe Items"
        Me.ClientSize = New Size(640, 460)
        PanelTop.Dock = DockStyle.Top
        PanelTop.AutoSize = True
        PanelTop.Padding = New Padding(4)
        BtnDelete.Text = "Delete ticked" : BtnDelete.AutoSize = True
        LblCount.AutoSize = True : LblCount.Margin = New Padding(10, 7, 0, 0) : LblCount.Text = "Items: 0"
        PanelTop.Controls.AddRange(New Control() {BtnDelete, LblCount})
        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.Controls.AddRange(New Control() {DGV, PanelTop})
    End Sub

    Private Sub FrmDeleteMulteItems_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillData()
    End Sub

    ''' <summary>Every item, none ticked.</summary>
    Sub FillData()
        Dim Tb As New DataTable
        Using Ad As New SqlDataAdapter("Select ItemID,ItemName,ItemNameEng from Items Order By ItemID", SqlConstring)
            Ad.Fill(Tb)
        End Using
        ' The tick column is added after Fill, so it never reaches the database; each row is set
        ' to False rather than left DBNull so every box starts unticked.
        Tb.Columns.Add("Delete", GetType(Boolean))
        For Each R As DataRow In Tb.Rows
            R("Delete") = False
        Next
        DGV.DataSource = Tb
        ' Only the Delete column stays editable.
        For Each Column As String In {"ItemID", "ItemName", "ItemNameEng"}
            DGV.Columns(Column).ReadOnly = True
        Next
        LblCount.Text = "Items: " & Tb.Rows.Count
    End Sub

    ''' <summary>Deletes the ticked items once the user agrees; an item with quantities stays, and is named.</summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        ' Commits the checkbox being clicked, otherwise the last tick would not be counted.
        DGV.EndEdit()
        Dim Ticked As New List(Of String)
        For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
            ' A tick never set stays DBNull, which is treated as unticked.
            If R("Delete") IsNot DBNull.Value AndAlso CBool(R("Delete")) Then Ticked.Add(R("ItemID").ToString)
        Next
        If Ticked.Count = 0 Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim Kept As New List(Of String)
        ' One connection serves all ticked items, each checked and deleted on its own, so an error
        ' midway leaves the earlier items already deleted.
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            For Each ItemID As String In Ticked
                ' isnull turns an item with no Quantity rows into 0; any total above 0 keeps it,
                ' e.g. rows of 5 and 0 sum to 5 and the item stays, while a zero or negative total
                ' lets it be deleted.
                Using Cmd As New SqlCommand("Select isnull(Sum(QuantityIn),0) from Quantity where ItemID=@ItemID", Con)
                    Cmd.Parameters.AddWithValue("@ItemID", ItemID)
                    If Val(Cmd.ExecuteScalar().ToString) > 0 Then
                        Kept.Add(ItemID)
                        Continue For
                    End If
                End Using
                ' The same command runs twice, keeping @ItemID and changing only its text: first
                ' the item, then the ItemsJoin rows whose JoinItem is that item.
                Using Cmd As New SqlCommand("Delete from Items where ItemID=@ItemID", Con)
                    Cmd.Parameters.AddWithValue("@ItemID", ItemID)
                    Cmd.ExecuteNonQuery()
                    Cmd.CommandText = "Delete ItemsJoin where JoinItem=@ItemID"
                    Cmd.ExecuteNonQuery()
                End Using
                ' Only deleted items are recorded; kept ones skip this via Continue For.
                Clsmain.SaveAllTransfer("حذف صنف", 5, 2, ItemID, 0)
            Next
        End Using
        If Kept.Count > 0 Then
            ' Kept item IDs are shown one per line.
            MessageBox.Show(Clsmain.GetMsg("ItemsDeleteQty") & vbCrLf & String.Join(vbCrLf, Kept), Clsmain.GetMsg("HeaderRepN"))
        End If
        ' Reloads so deleted rows disappear and all ticks are reset.
        FillData()
    End Sub
End Class
