Imports System.Data.SqlClient
''' <summary>
''' The warehouses of each branch (BaracnhAndWarehouseReleted, which ViewWarwHouseRelted and the documents' warehouse
''' lists read): the branch chosen, every warehouse with a tick where it belongs to the branch; Save keeps the ticked
''' ones (main menu item FrmBranchWare).
''' </summary>
Public Class FrmBranchWare
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used only to fetch the localized message texts for the branch warning and the save notice.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    Public PanelTop As New FlowLayoutPanel
    Public LblBranch As New Label, CmbBranch As New ComboBox
    Public WithEvents BtnSave As New Button
    Public DGV As New DataGridView

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmBranchWare"
        Me.Text = "Branch Ware"
        Me.ClientSize = New Size(560, 420)
        PanelTop.Dock = DockStyle.Top
        PanelTop.AutoSize = True
        PanelTop.Padding = New Padding(4)
        LblBranch.Text = "Branch" : LblBranch.AutoSize = True : LblBranch.Margin = New Padding(3, 7, 0, 0)
        CmbBranch.DropDownStyle = ComboBoxStyle.DropDownList : CmbBranch.Width = 200
        BtnSave.Text = "Save"
        PanelTop.Controls.AddRange(New Control() {LblBranch, CmbBranch, BtnSave})
        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' DGV is added before PanelTop so that the panel docks first and the Fill grid takes only
        ' the space below it; the other way round, the grid would sit partly under the panel.
        Me.Controls.AddRange(New Control() {DGV, PanelTop})
    End Sub

    ''' <summary>
    ''' The English column BWBrWaNameEng is used only for en-Us; any other language reads
    ''' BWBrWaName, aliased so both queries see the same column name.
    ''' </summary>
    Private Function NameColumn() As String
        Return If(currentLanguage = "en-Us", "BWBrWaNameEng", "BWBrWaName")
    End Function

    Private Sub FrmBranchWare_Load(sender As Object, e As EventArgs) Handles Me.Load
        CmbBranch.DisplayMember = "BName"
        CmbBranch.ValueMember = "BWCode"
        ' Rows with BWType 0 fill the branch list, keyed by BWCode.
        CmbBranch.DataSource = ReadTable("Select BWCode," & NameColumn() & " as BName from BranchsAndWarehouse where BWType=0 Order By BWCode")
        CmbBranch.SelectedValue = CInt(Val(BranchID))
        ' The handler is attached only after the list is bound and the current BranchID is
        ' preselected, so binding does not trigger FillData; the explicit call then fills the grid
        ' once for the starting branch.
        AddHandler CmbBranch.SelectedIndexChanged, Sub() FillData()
        FillData()
    End Sub

    ''' <summary>Every warehouse, ticked where it belongs to the branch chosen.</summary>
    Sub FillData()
        ' Rows with BWType 1 are the warehouses, and each one becomes a grid row whether or not it
        ' is linked to the chosen branch.
        Dim Tb As DataTable = ReadTable("Select BWCode as WarehouseID," & NameColumn() & " as Warehouse from BranchsAndWarehouse where BWType=1 Order By BWCode")
        Tb.Columns.Add("Linked", GetType(Boolean))
        ' Reads the chosen branch's link rows; with no branch chosen, BranchValue gives 0.
        Dim Linked As DataTable = ReadTable("Select WarehouseID from BaracnhAndWarehouseReleted where BranchID=@p0", BranchValue())
        For Each R As DataRow In Tb.Rows
            ' A warehouse is ticked when any link row carries its ID; for example, warehouses 1, 2
            ' and 3 with a single link row for 2 give a tick on 2 alone.
            R("Linked") = Linked.Select("WarehouseID=" & CInt(R("WarehouseID"))).Length > 0
        Next
        DGV.DataSource = Tb
        ' Only the Linked column stays editable.
        DGV.Columns("WarehouseID").ReadOnly = True
        DGV.Columns("Warehouse").ReadOnly = True
    End Sub

    Private Function BranchValue() As Integer
        ' A missing selection becomes 0, which the Save button refuses.
        Return CInt(Val(If(CmbBranch.SelectedValue, 0).ToString))
    End Function

    ''' <summary>The branch's warehouses become the ticked ones.</summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If BranchValue() = 0 Then
            MessageBox.Show(Clsmain.GetMsg("SelectBranch"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' A checkbox click stays in the cell until the edit is committed, so without EndEdit the
        ' last tick changed might not reach the Linked column read below.
        DGV.EndEdit()
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Using Tran As SqlTransaction = Con.BeginTransaction
                ' All the branch's link rows are deleted and the ticked ones are inserted again,
                ' inside one transaction; if any insert throws, the transaction is disposed
                ' without Commit and the old links remain.
                Using Cmd As New SqlCommand("Delete from BaracnhAndWarehouseReleted where BranchID=@BranchID", Con, Tran)
                    Cmd.Parameters.AddWithValue("@BranchID", BranchValue())
                    Cmd.ExecuteNonQuery()
                End Using
                For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
                    ' A row left DBNull counts as unticked.
                    If R("Linked") Is DBNull.Value OrElse Not CBool(R("Linked")) Then Continue For
                    Using Cmd As New SqlCommand("Insert into BaracnhAndWarehouseReleted (BranchID,WarehouseID) values (@BranchID,@WarehouseID)", Con, Tran)
                        Cmd.Parameters.AddWithValue("@BranchID", BranchValue())
                        Cmd.Parameters.AddWithValue("@WarehouseID", CInt(R("WarehouseID")))
                        Cmd.ExecuteNonQuery()
                    End Using
                Next
                Tran.Commit()
            End Using
        End Using
        MessageBox.Show(Clsmain.GetMsg("FinishSave"), Clsmain.GetMsg("HeaderRepN"))
        ' Reloads from the database so the grid shows exactly what was stored.
        FillData()
    End Sub
End Class
