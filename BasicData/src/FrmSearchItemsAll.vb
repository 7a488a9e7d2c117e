Imports System.Data.SqlClient
''' <summary>
''' Item search of the invoice screens. GETITEMSNO takes the typed item name or number to start
''' from; ItemType (when set) keeps only items of that TypeItems. The chosen row is handed back in
''' ItemSearchNo, ItemSearchName, WareSearchNo and BacthSearchNo. While BInAddOnly is enabled (the
''' caller can save) rows can be added with a quantity to TbI.Tables("T") (ItemIDI, UnitIDI,
''' WarehouseIDI, BatchNoI, QtyI), which the caller turns into invoice lines.
''' </summary>
Public Class FrmSearchItemsAll
    Inherits System.Windows.Forms.Form

    Public TbI As New DataSet
    Public ItemSearchNo As String = ""
    Public ItemSearchName As String = ""
    Public WareSearchNo As String = ""
    Public BacthSearchNo As String = ""
    Public ItemType As Integer = -1

    Friend WithEvents TxtSearch As New TextBox
    Friend WithEvents TxtQty As New TextBox
    Friend WithEvents DGV As New DataGridView
    Public WithEvents BInAddOnly As New Button
    Friend WithEvents BtnOk As New Button
    Friend WithEvents BtnExit As New Button
    Dim Tb As New DataTable
    Dim SearchName As String = ""
    Dim SearchNo As String = ""

    Public Sub New()
        Me.Text = "Search items"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Size = New Size(760, 460)
        Me.KeyPreview = True
        TxtSearch.Dock = DockStyle.Top
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Dim Pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34}
        TxtQty.Text = "1" : TxtQty.Width = 60
        BInAddOnly.Text = "Add" : BtnOk.Text = "OK" : BtnExit.Text = "Exit"
        Pnl.Controls.AddRange(New Control() {TxtQty, BInAddOnly, BtnOk, BtnExit})
        Me.Controls.Add(DGV)
        Me.Controls.Add(TxtSearch)
        Me.Controls.Add(Pnl)
        Dim T As New DataTable("T")
        For Each c In {"ItemIDI", "UnitIDI", "WarehouseIDI", "BatchNoI", "QtyI"}
            T.Columns.Add(c)
        Next
        TbI.Tables.Add(T)
    End Sub

    ''' <summary>Starts the search from the typed item name or item number.</summary>
    Public Sub GETITEMSNO(ByVal ItemName As String, Optional ByVal ItemNo As String = "")
        SearchName = ItemName.Trim
        SearchNo = ItemNo.Trim
    End Sub

    Private Sub FrmSearchItemsAll_Load(sender As Object, e As EventArgs) Handles Me.Load
        TxtSearch.Text = If(SearchNo <> "", SearchNo, SearchName)
        FillData()
    End Sub

    Sub FillData()
        Dim Sql As String = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,WareHouseID FROM ViewIndexOfItems " &
                            "where BranchID=@BranchID and (ItemID like @Search or ItemName like @Search or ItemNameEng like @Search)"
        If ItemType >= 0 Then Sql &= " and TypeItems=@Type"
        Tb = New DataTable
        Using Ad As New SqlDataAdapter(Sql, SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
            Ad.SelectCommand.Parameters.AddWithValue("@Search", "%" & TxtSearch.Text.Trim & "%")
            Ad.SelectCommand.Parameters.AddWithValue("@Type", ItemType)
            Ad.Fill(Tb)
        End Using
        DGV.DataSource = Tb
    End Sub

    Private Sub TxtSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSearch.KeyUp
        If e.KeyCode = Keys.Enter Then FillData() : DGV.Focus()
    End Sub

    ''' <summary>Hands back the current row and closes.</summary>
    Sub ChooseRow()
        If DGV.CurrentRow Is Nothing Then Exit Sub
        ItemSearchNo = DGV.CurrentRow.Cells("ItemID").Value.ToString
        ItemSearchName = DGV.CurrentRow.Cells(If(currentLanguage = "en-Us", "ItemNameEng", "ItemName")).Value.ToString
        WareSearchNo = DGV.CurrentRow.Cells("WareHouseID").Value.ToString
        BacthSearchNo = DGV.CurrentRow.Cells("BatchNo").Value.ToString
        Me.Close()
    End Sub

    ''' <summary>Adds the selected rows, with the typed quantity, to TbI for the caller to turn into lines.</summary>
    Private Sub BInAddOnly_Click(sender As Object, e As EventArgs) Handles BInAddOnly.Click
        For Each R As DataGridViewRow In DGV.SelectedRows
            TbI.Tables("T").Rows.Add(R.Cells("ItemID").Value.ToString, R.Cells("UnitID").Value.ToString,
                                     R.Cells("WareHouseID").Value.ToString, R.Cells("BatchNo").Value.ToString, Val(TxtQty.Text))
        Next
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        If e.RowIndex >= 0 Then ChooseRow()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ChooseRow()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub FrmSearchItemsAll_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.Enter AndAlso DGV.Focused Then ChooseRow() : e.Handled = True
    End Sub
End Class
