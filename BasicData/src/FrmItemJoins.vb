Imports System.Data.SqlClient
''' <summary>
''' The items an item is made of (ItemsJoin; main menu item FrmItemJoins): for the item and unit chosen (JoinItem,
''' JoinUnitID), each component item with its unit and the quantity in one of the item, which the sales documents
''' take out of stock with it and the Items screen lists. A component is picked in the fields and added to the grid
''' (Add), the grid's current line taken off (Remove); Save keeps the grid's lines, Delete removes them all.
''' </summary>
Public Class FrmItemJoins
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' The whole layout is built in code. PanelTop holds the item being described; PanelLine holds
    ''' the component being picked.
    ''' </summary>
    Public PanelTop As New FlowLayoutPanel, PanelLine As New FlowLayoutPanel
    Public LblItem As New Label, CmbItem As New ComboBox, LblUnit As New Label, CmbUnit As New ComboBox
    Public WithEvents BtnSave As New Button, BtnDelete As New Button
    Public LblJoinItem As New Label, CmbJoinItem As New ComboBox, LblJoinUnit As New Label, CmbJoinUnit As New ComboBox
    Public LblQuantity As New Label, TxtQuantity As New TextBox
    Public WithEvents BtnAdd As New Button, BtnRemove As New Button
    Public DGV As New DataGridView

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmItemJoins"
        Me.Text = "Item Joins"
        Me.ClientSize = New Size(760, 460)
        ' AutoSize lets each top panel grow to the height of its controls.
        For Each Pnl As FlowLayoutPanel In {PanelTop, PanelLine}
            Pnl.Dock = DockStyle.Top
            Pnl.AutoSize = True
            Pnl.Padding = New Padding(4)
        Next
        LblItem.Text = "Item" : LblUnit.Text = "Unit" : BtnSave.Text = "Save" : BtnDelete.Text = "Delete"
        LblJoinItem.Text = "Component" : LblJoinUnit.Text = "Unit" : LblQuantity.Text = "Quantity"
        BtnAdd.Text = "Add" : BtnRemove.Text = "Remove"
        For Each Lbl As Label In {LblItem, LblUnit, LblJoinItem, LblJoinUnit, LblQuantity}
            Lbl.AutoSize = True
            Lbl.Margin = New Padding(3, 7, 0, 0)
        Next
        For Each Cmb As ComboBox In {CmbItem, CmbUnit, CmbJoinItem, CmbJoinUnit}
            ' DropDownList allows only listed entries, so SelectedValue always comes from the
            ' bound table or is Nothing.
            Cmb.DropDownStyle = ComboBoxStyle.DropDownList
            Cmb.Width = 120
        Next
        CmbItem.Width = 220 : CmbJoinItem.Width = 220 : TxtQuantity.Width = 70
        PanelTop.Controls.AddRange(New Control() {LblItem, CmbItem, LblUnit, CmbUnit, BtnSave, BtnDelete})
        PanelLine.Controls.AddRange(New Control() {LblJoinItem, CmbJoinItem, LblJoinUnit, CmbJoinUnit, LblQuantity, TxtQuantity, BtnAdd, BtnRemove})
        DGV.Dock = DockStyle.Fill
        ' The grid cannot be edited directly; lines change only through Add and Remove, which edit
        ' its bound DataTable.
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' Docking is laid out from the last added control back, so PanelTop docks first at the
        ' top, PanelLine below it, and DGV fills what is left; changing this order moves the
        ' panels.
        Me.Controls.AddRange(New Control() {DGV, PanelLine, PanelTop})
    End Sub

    ''' <summary>
    ''' Picks the item name column by language; the same column is read in the lists and in the
    ''' grid's name lookup.
    ''' </summary>
    Private Function ItemName() As String
        Return If(currentLanguage = "en-Us", "ItemNameEng", "ItemName")
    End Function

    ''' <summary>
    ''' Unit names live in MainData, picked by language in the same way.
    ''' </summary>
    Private Function UnitName() As String
        Return If(currentLanguage = "en-Us", "MNameEng", "MName")
    End Function

    Private Sub FrmItemJoins_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Each item list gets its own ReadTable call. Display and value members are set before the
        ' data source so the first binding already uses them.
        For Each Cmb As ComboBox In {CmbItem, CmbJoinItem}
            Cmb.DisplayMember = "IName"
            Cmb.ValueMember = "ItemID"
            Cmb.DataSource = ReadTable("Select ItemID," & ItemName() & " as IName from Items Order By ItemID")
        Next
        For Each Cmb As ComboBox In {CmbUnit, CmbJoinUnit}
            Cmb.DisplayMember = "UName"
            Cmb.ValueMember = "UnitID"
        Next
        ' Handlers are attached only after the item lists are bound, so that binding does not fire
        ' them. The explicit FillUnits calls that follow fill the units for the first selection.
        AddHandler CmbItem.SelectedIndexChanged, Sub() FillUnits(CmbItem, CmbUnit)
        ' Changing the main unit reloads the grid, because components are kept per item and unit.
        AddHandler CmbUnit.SelectedIndexChanged, Sub() FillData()
        AddHandler CmbJoinItem.SelectedIndexChanged, Sub() FillUnits(CmbJoinItem, CmbJoinUnit)
        FillUnits(CmbJoinItem, CmbJoinUnit)
        ' Called last so the grid ends up showing the components of the first item's first unit.
        FillUnits(CmbItem, CmbUnit)
    End Sub

    ''' <summary>The units of the item chosen in Item, in the branch.</summary>
    Sub FillUnits(ByVal Item As ComboBox, ByVal Unit As ComboBox)
        ' Lists only the units the item has in this branch, ordered by Qty. With no item chosen,
        ' an empty number is sent and the list comes back empty.
        Unit.DataSource = ReadTable("Select u.UnitID,m." & UnitName() & " as UName from UnitsItems u inner join MainData m on m.MDCode=u.UnitID and m.MFrmValue='1' where u.ItemID=@p0 and u.BranchID=@p1 Order By u.Qty", If(Item.SelectedValue, "").ToString, CInt(Val(BranchID)))
        ' Only the main unit list reloads the grid; the component's unit list does not affect it.
        ' Binding CmbUnit may also raise its change handler, so FillData can run twice here.
        If Unit Is CmbUnit Then FillData()
    End Sub

    ''' <summary>
    ''' Gives 0 when no unit is chosen; for example, SelectedValue 3 gives 3 and Nothing gives 0.
    ''' BtnSave treats 0 as missing.
    ''' </summary>
    Private Function JoinUnit() As Integer
        Return CInt(Val(If(CmbUnit.SelectedValue, 0).ToString))
    End Function

    ''' <summary>The components of the item and unit chosen.</summary>
    Sub FillData()
        ' Names are read by subqueries, so a component whose item or unit row is missing shows an
        ' empty name. The column order ItemID, ItemName, UnitID, UnitName, Quantity is what BtnAdd
        ' relies on.
        DGV.DataSource = ReadTable("Select ItemID,(Select " & ItemName() & " from Items where Items.ItemID=ItemsJoin.ItemID) as ItemName,UnitID,(Select " & UnitName() & " from MainData where MainData.MDCode=ItemsJoin.UnitID and MainData.MFrmValue='1') as UnitName,Quantity from ItemsJoin where JoinItem=@p0 and JoinUnitID=@p1", If(CmbItem.SelectedValue, "").ToString, JoinUnit())
        ' Hidden but kept, because Save reads UnitID from each line.
        DGV.Columns("UnitID").Visible = False
        DGV.Columns("ItemID").HeaderText = "Item no" : DGV.Columns("ItemName").HeaderText = "Item name"
        DGV.Columns("UnitName").HeaderText = "Unit"
    End Sub

    ''' <summary>Adds the component in the fields as a line of the grid; it needs a unit and a quantity.</summary>
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        If CmbJoinItem.SelectedValue Is Nothing Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If CmbJoinUnit.SelectedValue Is Nothing Then
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' Val turns text such as "abc" into 0, so it is refused; "2.5" passes.
        If Val(TxtQuantity.Text) <= 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQuantity.Focus()
            Exit Sub
        End If
        ' The values are positional and follow FillData's column order. The line stays in the grid
        ' only until Save writes it.
        CType(DGV.DataSource, DataTable).Rows.Add(CmbJoinItem.SelectedValue, CmbJoinItem.Text, CmbJoinUnit.SelectedValue, CmbJoinUnit.Text, Val(TxtQuantity.Text))
        ' Only the quantity is cleared; the chosen component and unit stay for the next line.
        TxtQuantity.Text = ""
    End Sub

    ''' <summary>Takes the grid's current line off.</summary>
    Private Sub BtnRemove_Click(sender As Object, e As EventArgs) Handles BtnRemove.Click
        If DGV.CurrentRow Is Nothing Then Exit Sub
        ' Only the grid's table changes here; the database is untouched until Save.
        CType(DGV.DataSource, DataTable).Rows.RemoveAt(DGV.CurrentRow.Index)
    End Sub

    ''' <summary>Keeps the grid's lines as the components of the item and unit chosen.</summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Or checks both conditions, so a chosen item with no unit gets the same message.
        If CmbItem.SelectedValue Is Nothing Or JoinUnit() = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            ' The delete and the inserts share one transaction. If any insert throws, the
            ' transaction is disposed without Commit and rolled back, so the old components stay.
            Using Tran As SqlTransaction = Con.BeginTransaction
                ' Save replaces everything: the old lines are removed first, so saving an empty
                ' grid leaves the item with no components.
                DeleteJoins(Con, Tran)
                For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
                    ' Price, notes, hide flags, batch and QtyFixed are always stored as 0 or
                    ' empty.
                    Using Cmd As New SqlCommand("Insert into ItemsJoin (ItemID,UnitID,Quantity,Price,Notes,JoinItem,HidePriceJoin,HidePriceMain,BatchNo,JoinUnitID,QtyFixed) values (@ItemID,@UnitID,@Quantity,0,'',@JoinItem,0,0,'',@JoinUnitID,0)", Con, Tran)
                        Cmd.Parameters.AddWithValue("@ItemID", R("ItemID").ToString)
                        Cmd.Parameters.AddWithValue("@UnitID", CInt(Val(R("UnitID").ToString)))
                        Cmd.Parameters.AddWithValue("@Quantity", Val(R("Quantity").ToString))
                        Cmd.Parameters.AddWithValue("@JoinItem", CmbItem.SelectedValue.ToString)
                        Cmd.Parameters.AddWithValue("@JoinUnitID", JoinUnit())
                        Cmd.ExecuteNonQuery()
                    End Using
                Next
                Tran.Commit()
            End Using
        End Using
        ' Reloads from the database so the grid shows the lines as saved, with their names looked
        ' up again.
        FillData()
        MessageBox.Show(Clsmain.GetMsg("FinishSave"), Clsmain.GetMsg("HeaderRepN"))
    End Sub

    ''' <summary>
    ''' Shared by Save, which passes its transaction, and Delete, which passes Nothing so the
    ''' command runs alone.
    ''' </summary>
    Private Sub DeleteJoins(ByVal Con As SqlConnection, ByVal Tran As SqlTransaction)
        Using Cmd As New SqlCommand("Delete from ItemsJoin where JoinItem=@JoinItem and JoinUnitID=@JoinUnitID", Con, Tran)
            Cmd.Parameters.AddWithValue("@JoinItem", If(CmbItem.SelectedValue, "").ToString)
            Cmd.Parameters.AddWithValue("@JoinUnitID", JoinUnit())
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Removes every component of the item and unit chosen, once the user agrees.</summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If CmbItem.SelectedValue Is Nothing Then Exit Sub
        ' Nothing is removed unless the user answers Yes.
        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            DeleteJoins(Con, Nothing)
        End Using
        ' Reloads the grid, which now shows no components for the chosen item and unit.
        FillData()
    End Sub
End Class
