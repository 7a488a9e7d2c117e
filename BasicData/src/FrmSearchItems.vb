Imports System.Data.SqlClient
''' <summary>
''' Item search of the item card: by number, name or unit barcode. The chosen item is handed back
''' in ItemNo when NameFrmr is "ItNo"; a sales screen that opens it through GETITEMSNO("SIn", text) gets the
''' chosen item in PointOfSales' ItemsNo.
''' </summary>
Public Class FrmSearchItems
    Inherits System.Windows.Forms.Form

    Friend WithEvents TxtSearch As New TextBox
    Friend WithEvents DGV As New DataGridView
    ''' <summary>
    ''' Set by GETITEMSNO; "SIn" routes the choice to PointOfSales.ItemsNo, and any other value lets
    ''' ChooseRow fall back to NameFrmr.
    ''' </summary>
    Dim SearchType As String = ""

    Public Sub New()
        Me.Text = "Search items"
        Me.Size = New Size(620, 420)
        ' With KeyPreview on, the form's KeyDown sees Enter and Escape even while the text box or
        ' grid has focus.
        Me.KeyPreview = True
        TxtSearch.Dock = DockStyle.Top
        DGV.Dock = DockStyle.Fill : DGV.ReadOnly = True : DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' The grid is added before the text box so that the top-docked box takes its strip first
        ' and the fill-docked grid gets only the rest.
        Me.Controls.Add(DGV) : Me.Controls.Add(TxtSearch)
    End Sub

    Public Sub GETITEMSNO(ByVal TypeSearch As String, ByVal SearchText As String)
        SearchType = TypeSearch
        ' Setting the text raises TextChanged, so a FillData runs here already; Load then fills
        ' once more.
        TxtSearch.Text = SearchText.Trim
    End Sub

    Private Sub FrmSearchItems_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillData()
    End Sub

    Sub FillData()
        Dim Tb As New DataTable
        ' @S matches the text anywhere in the number or either name, while @B must equal a unit
        ' barcode exactly; "12" finds item "A120" and any item with a unit barcode of "12", and
        ' empty text lists every item.
        Using Ad As New SqlDataAdapter("Select ItemID,ItemName,ItemNameEng from Items where ItemID like @S or ItemName like @S or ItemNameEng like @S " &
                                       "or ItemID in (Select ItemID from UnitsItems where UnitBarcode=@B) Order By ItemID", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@S", "%" & TxtSearch.Text.Trim & "%")
            Ad.SelectCommand.Parameters.AddWithValue("@B", TxtSearch.Text.Trim)
            Ad.Fill(Tb)
        End Using
        ' Each keystroke replaces the grid's source with a freshly filled table.
        DGV.DataSource = Tb
    End Sub

    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged
        FillData()
    End Sub

    Sub ChooseRow()
        If DGV.CurrentRow Is Nothing Then Exit Sub
        ' "SIn" wins over NameFrmr; when neither matches, the form closes without handing anything
        ' back.
        If SearchType = "SIn" Then
            PointOfSales.ItemsNo = DGV.CurrentRow.Cells("ItemID").Value.ToString
        ElseIf NameFrmr = "ItNo" Then
            ItemNo = DGV.CurrentRow.Cells("ItemID").Value.ToString
        End If
        Me.Close()
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' Row -1 is the header row, so double-clicks there are ignored.
        If e.RowIndex >= 0 Then ChooseRow()
    End Sub

    Private Sub FrmSearchItems_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then ChooseRow() : e.Handled = True
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
