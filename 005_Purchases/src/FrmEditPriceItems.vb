''' <summary>
''' The sales prices of the items' units in this branch (UnitsItems: sale, minimum and wholesale price), typed in the
''' grid and saved (main menu Basic Data → Price Item). Show lists the units of the item typed (its number or a part
''' of its name) or of every item, narrowed to the items on the lines of the purchase invoice chosen. The purchase
''' invoice's Edit price hands its key over (InvoiceNo = its InvoiceCode) and the screen opens on its lines.
''' </summary>
Public Class FrmEditPriceItems
    Inherits FrmReportBase

    Dim Clsmain As New ClsClasses
    Public InvoiceNo As String = ""
    ''' <summary>The columns typed in.</summary>
    Private ReadOnly EditColumns As String() = {"UnitSalesPrice", "UnitMinSalesPrice", "UnitWholePrice"}
    Private ReadOnly CmbInvoice As ComboBox
    Private ReadOnly PanelSave As New Panel
    Private WithEvents BtnSave As New Button

    Public Sub New()
        Me.Name = "FrmEditPriceItems"
        Me.Text = "Sales prices of the items"
        ShowPeriod = False
        AddFilter("ItemID", "Item", New TextBox)
        CmbInvoice = AddList("InvoiceCode", "Purchase invoice", "Select InvoiceCode, Cast(InvoiceID as nvarchar(20)) As InvoiceNo From AllInvoices " &
                             "Where FrmValue=12 And BranchID=@p0 And FinancialID=@p1 Order By InvoiceID", Val(BranchID), Val(FinancialID))
        DGV.ReadOnly = False
        BtnSave.Name = "BtnSave"
        BtnSave.Text = "Save"
        BtnSave.SetBounds(4, 4, 90, 26)
        PanelSave.Dock = DockStyle.Bottom
        PanelSave.Height = 34
        PanelSave.Controls.Add(BtnSave)
        Me.Controls.Add(PanelSave)
        AddHandler DGV.DataBindingComplete, AddressOf DGV_DataBindingComplete
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select u.ID, u.ItemID, i.ItemName, (Select Top 1 MName From MainData Where MDCode=u.UnitID And MFrmValue=1) As Unit, u.UnitPriceCost, " &
               "u.UnitSalesPrice, u.UnitMinSalesPrice, u.UnitWholePrice From UnitsItems u Inner Join Items i On i.ItemID=u.ItemID " &
               "Where u.BranchID=@BranchID And (@ItemID='' Or u.ItemID=@ItemID Or i.ItemName Like N'%'+@ItemID+N'%') " &
               "And (@InvoiceCode=0 Or u.ItemID In (Select ItemID From AllInvoicesDetails Where InvoiceCode=@InvoiceCode)) Order By u.ItemID, u.Qty"
    End Function

    Private Sub DGV_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
        For Each Col As DataGridViewColumn In DGV.Columns
            Col.ReadOnly = Not EditColumns.Contains(Col.Name)
        Next
        DGV.Columns("ID").Visible = False
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If TypeOf DGV.DataSource IsNot DataTable Then
            MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' The value typed in the current row is taken into its row of the table.
        DGV.EndEdit()
        Me.BindingContext(DGV.DataSource).EndCurrentEdit()
        Try
            Using con As New SqlConnection(SqlConstring), cmd As New SqlCommand("Update UnitsItems Set UnitSalesPrice=@Sales, UnitMinSalesPrice=@Min, UnitWholePrice=@Whole Where ID=@ID", con)
                con.Open()
                For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
                    If R.RowState = DataRowState.Modified Then
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@Sales", Val(R("UnitSalesPrice").ToString))
                        cmd.Parameters.AddWithValue("@Min", Val(R("UnitMinSalesPrice").ToString))
                        cmd.Parameters.AddWithValue("@Whole", Val(R("UnitWholePrice").ToString))
                        cmd.Parameters.AddWithValue("@ID", R("ID"))
                        cmd.ExecuteNonQuery()
                    End If
                Next
            End Using
            MessageBox.Show(Clsmain.GetMsg("FinishSave"), Clsmain.GetMsg("HeaderRepN"))
            ShowReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub FrmEditPriceItems_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Opened from a purchase invoice: the units of its lines are shown to be edited.
        If Val(InvoiceNo) <> 0 Then
            CmbInvoice.SelectedValue = CInt(Val(InvoiceNo))
            ShowReport()
        End If
    End Sub
End Class
