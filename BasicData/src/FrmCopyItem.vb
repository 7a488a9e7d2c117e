Imports System.Data.SqlClient
''' <summary>
''' Copies the items of one branch to another (main menu item FrmCopyItem): an item that the other branch does not
''' have yet gets its units and prices there (UnitsItems) and an empty stock row in each of that branch's warehouses
''' (Quantity), as the Items screen gives a new item to the other branches when it saves.
''' </summary>
Public Class FrmCopyItem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used only for the localized message texts.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    Public PanelTop As New FlowLayoutPanel
    Public LblFromBranch As New Label, CmbFromBranch As New ComboBox, LblToBranch As New Label, CmbToBranch As New ComboBox
    Public WithEvents BtnCopy As New Button
    Public LblResult As New Label

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCopyItem"
        Me.Text = "Copy Item"
        Me.ClientSize = New Size(620, 110)
        PanelTop.Dock = DockStyle.Top
        PanelTop.AutoSize = True
        PanelTop.Padding = New Padding(4)
        LblFromBranch.Text = "From branch" : LblToBranch.Text = "To branch" : BtnCopy.Text = "Copy"
        For Each Lbl As Label In {LblFromBranch, LblToBranch}
            Lbl.AutoSize = True
            Lbl.Margin = New Padding(3, 7, 0, 0)
        Next
        For Each Cmb As ComboBox In {CmbFromBranch, CmbToBranch}
            Cmb.DropDownStyle = ComboBoxStyle.DropDownList
            Cmb.Width = 170
        Next
        PanelTop.Controls.AddRange(New Control() {LblFromBranch, CmbFromBranch, LblToBranch, CmbToBranch, BtnCopy})
        LblResult.Dock = DockStyle.Fill
        LblResult.TextAlign = ContentAlignment.MiddleCenter
        LblResult.Text = "Items copied: 0"
        ' LblResult is added before PanelTop so the Top panel docks first and the Fill label takes
        ' the space below it.
        Me.Controls.AddRange(New Control() {LblResult, PanelTop})
    End Sub

    Private Sub FrmCopyItem_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim NameCol As String = If(currentLanguage = "en-Us", "BWBrWaNameEng", "BWBrWaName")
        ' Each combo gets its own DataTable; two combos bound to one table would share a binding
        ' position, and choosing in one would move the other.
        For Each Cmb As ComboBox In {CmbFromBranch, CmbToBranch}
            Dim Tb As New DataTable
            Using Ad As New SqlDataAdapter("Select BWCode," & NameCol & " as BName from BranchsAndWarehouse where BWType=0 Order By BWCode", SqlConstring)
                Ad.Fill(Tb)
            End Using
            Cmb.DisplayMember = "BName"
            Cmb.ValueMember = "BWCode"
            Cmb.DataSource = Tb
        Next
        ' The source branch starts as the current BranchID; the target is left to the user.
        CmbFromBranch.SelectedValue = CInt(Val(BranchID))
    End Sub

    ''' <summary>Copies the items the second branch lacks; says how many.</summary>
    Private Sub BtnCopy_Click(sender As Object, e As EventArgs) Handles BtnCopy.Click
        Dim FromID As Integer = CInt(Val(If(CmbFromBranch.SelectedValue, 0).ToString))
        Dim ToID As Integer = CInt(Val(If(CmbToBranch.SelectedValue, 0).ToString))
        ' Both branches must be chosen and must differ, since copying a branch onto itself would
        ' find nothing to copy.
        If FromID = 0 Or ToID = 0 Or FromID = ToID Then
            MessageBox.Show(Clsmain.GetMsg("SelectBranch"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Dim Copied As Integer
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Using Tran As SqlTransaction = Con.BeginTransaction
                ' The count is taken first, because once UnitsItems is filled below, the same "not
                ' in" test finds no new items; it counts items, not unit rows.
                Using Cmd As New SqlCommand("Select count(Distinct ItemID) from UnitsItems where BranchID=@FromID and ItemID not in (Select ItemID from UnitsItems where BranchID=@ToID)", Con, Tran)
                    Cmd.Parameters.AddWithValue("@FromID", FromID)
                    Cmd.Parameters.AddWithValue("@ToID", ToID)
                    Copied = CInt(Cmd.ExecuteScalar())
                End Using
                ' Runs before the UnitsItems insert for the same reason: both find new items as
                ' those with no UnitsItems row in the target branch.
                Using Cmd As New SqlCommand("Insert into Quantity (WareHouseID,ItemID,BranchID,QuantityIn,QuantityAv,BatchNo) " &
                                            "Select r.WarehouseID,i.ItemID,@ToID,0,0,'' from (Select Distinct ItemID from UnitsItems where BranchID=@FromID and ItemID not in (Select ItemID from UnitsItems where BranchID=@ToID)) i " &
                                            "Cross Join BaracnhAndWarehouseReleted r where r.BranchID=@ToID and Not Exists (Select 1 from Quantity q where q.ItemID=i.ItemID and q.BranchID=@ToID and q.WareHouseID=r.WarehouseID)", Con, Tran)
                    Cmd.Parameters.AddWithValue("@FromID", FromID)
                    Cmd.Parameters.AddWithValue("@ToID", ToID)
                    Cmd.ExecuteNonQuery()
                End Using
                ' Copies every unit row of each new item with BranchID switched to the target,
                ' prices and barcodes included; items the target already has are left untouched.
                Using Cmd As New SqlCommand("Insert into UnitsItems (ItemID,UnitID,Qty,UnitSalesPrice,UnitMinSalesPrice,UnitWholePrice,UnitBarcode,UnitPriceCost,UnitPriceAverage,UnitPriceCostOpen,UnitPriceMarket,UnitPriceSalesman,BranchID,UnitDefaut) " &
                                            "Select ItemID,UnitID,Qty,UnitSalesPrice,UnitMinSalesPrice,UnitWholePrice,UnitBarcode,UnitPriceCost,UnitPriceAverage,UnitPriceCostOpen,UnitPriceMarket,UnitPriceSalesman,@ToID,UnitDefaut " &
                                            "from UnitsItems where BranchID=@FromID and ItemID not in (Select ItemID from UnitsItems where BranchID=@ToID)", Con, Tran)
                    Cmd.Parameters.AddWithValue("@FromID", FromID)
                    Cmd.Parameters.AddWithValue("@ToID", ToID)
                    Cmd.ExecuteNonQuery()
                End Using
                ' The three statements commit together; if one throws, the transaction is disposed
                ' without Commit and nothing is copied.
                Tran.Commit()
            End Using
        End Using
        ' Shows the count taken before the inserts.
        LblResult.Text = "Items copied: " & Copied
        MessageBox.Show(Clsmain.GetMsg("Done"), Clsmain.GetMsg("HeaderRepN"))
    End Sub
End Class
