''' <summary>
''' The suppliers' card (ProviderCustomers, FrmValueCust 1) of the branch, opened from the menu and from the purchase
''' invoice (GetC names the supplier to show): the branch's suppliers in a grid, and above it the fields of one with
''' New, Save and Delete. As the customers' card does for customers, New proposes the next number and the next
''' sub-account under the parent account of the branch's suppliers; Save of a new supplier adds that account to the
''' chart (SaveAcc), of one shown renames it (UpdateAcc); Delete removes the supplier and its account.
''' </summary>
Public Class FrmProviders
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New ClsClasses
    Dim ProviderNo As String = ""
    ''' <summary>The ProviderCustomerID of the supplier in the fields; 0 for a new one.</summary>
    Dim ProviderID As Integer = 0
    Public PanelFields As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .Padding = New Padding(4)}
    Friend TxtProviderNo As New TextBox With {.Name = "TxtProviderNo", .ReadOnly = True, .Width = 60}
    Friend TxtNameArb As New TextBox With {.Name = "TxtNameArb", .Width = 170}
    Friend TxtNameEng As New TextBox With {.Name = "TxtNameEng", .Width = 170}
    Friend TxtPhone As New TextBox With {.Name = "TxtPhone", .Width = 120}
    Friend TxtAddress As New TextBox With {.Name = "TxtAddress", .Width = 200}
    Friend TxtTaxNo As New TextBox With {.Name = "TxtTaxNo", .Width = 130}
    Friend TxtAccountNo As New TextBox With {.Name = "TxtAccountNo", .ReadOnly = True, .Width = 100}
    Friend WithEvents BtnNew As New Button With {.Name = "BtnNew", .Text = "New"}
    Friend WithEvents BtnSave As New Button With {.Name = "BtnSave", .Text = "Save"}
    Friend WithEvents BtnDelete As New Button With {.Name = "BtnDelete", .Text = "Delete"}
    Friend WithEvents DGVINVOICE As New DataGridView With {.Name = "DGVINVOICE", .ReadOnly = True, .Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Name = "FrmProviders"
        Text = "Providers"
        ClientSize = New Size(900, 480)
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
        For Each Pair In {New Object() {"No", TxtProviderNo}, New Object() {"Name", TxtNameArb}, New Object() {"English name", TxtNameEng},
                          New Object() {"Phone", TxtPhone}, New Object() {"Address", TxtAddress}, New Object() {"Tax No", TxtTaxNo},
                          New Object() {"Account No", TxtAccountNo}}
            ' Each label and its field wrap together.
            Dim Field As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Margin = New Padding(0)}
            Field.Controls.Add(New Label With {.Text = CStr(Pair(0)), .AutoSize = True, .Margin = New Padding(3, 7, 0, 0)})
            Field.Controls.Add(CType(Pair(1), Control))
            PanelFields.Controls.Add(Field)
        Next
        PanelFields.Controls.AddRange(New Control() {BtnNew, BtnSave, BtnDelete})
        Controls.AddRange(New Control() {DGVINVOICE, PanelFields})
    End Sub

    Public Function GetC(ByVal ProviderID As Object)
        ProviderNo = If(ProviderID, "").ToString
    End Function

    Private Sub FrmProviders_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FillData()
        NewRecord()
        DGVINVOICE.ClearSelection()
        For Each Row As DataGridViewRow In DGVINVOICE.Rows
            If Row.Cells("ProviderCustomerID").Value.ToString = ProviderNo Then
                Row.Selected = True
                ShowRecord(Row)
            End If
        Next
    End Sub

    ''' <summary>The first column of the first row of a query, its values the parameters @p0, @p1 …</summary>
    Private Function GetValue(ByVal Sql As String, ByVal ParamArray Values() As Object) As String
        Using Sqlcon As New SqlConnection(SqlConstring), Sqlcmd As New SqlCommand(Sql, Sqlcon)
            For i As Integer = 0 To Values.Length - 1
                Sqlcmd.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            Sqlcon.Open()
            Return If(Sqlcmd.ExecuteScalar, "").ToString
        End Using
    End Function

    ''' <summary>The parent account of the branch's suppliers: that of the account of one of them.</summary>
    Private Function MainAccount() As String
        Return GetValue("Select MainAccountNo from TreeAccount where AccID=(Select Top 1 AccID from ProviderCustomers where FrmValueCust=1 and BranchID=@p0)", Val(BranchID))
    End Function

    ''' <summary>Fills the grid with the branch's suppliers.</summary>
    Sub FillData()
        Dim Tb As New DataTable
        Using Sqlcon As New SqlConnection(SqlConstring)
            Using Da As New SqlDataAdapter("Select ProviderCustomerID,ProviderCustomerCode,PCName,PCNameEng,Phone,PCAddress,TaxNo,AccID from ProviderCustomers where BranchID=@BranchID and FrmValueCust=1 Order By ProviderCustomerCode", Sqlcon)
                Da.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
                Da.Fill(Tb)
            End Using
        End Using
        DGVINVOICE.DataSource = Tb
        DGVINVOICE.Columns("ProviderCustomerID").Visible = False
        Dim i As Integer = 0
        For Each Caption In {"No", "Name", "English name", "Phone", "Address", "Tax No", "Account No"}
            i += 1
            DGVINVOICE.Columns(i).HeaderText = Caption
        Next
    End Sub

    ''' <summary>Empties the fields for a new supplier, with the next number and the next account under the suppliers'
    ''' parent (none when the branch has no supplier yet).</summary>
    Sub NewRecord()
        ProviderID = 0
        For Each Txt In {TxtNameArb, TxtNameEng, TxtPhone, TxtAddress, TxtTaxNo, TxtAccountNo}
            Txt.Text = ""
        Next
        TxtProviderNo.Text = Clsmain.MaxRecord6("ProviderCustomers", "ProviderCustomerCode", "FrmValueCust", 1, "BranchID", BranchID)
        Dim MainAcc As String = MainAccount()
        If Val(MainAcc) <> 0 Then TxtAccountNo.Text = (Val(GetValue("Select Max(AccID) from TreeAccount where MainAccountNo=@p0", MainAcc)) + 1).ToString
        TxtNameArb.Focus()
    End Sub

    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ShowRecord(DGVINVOICE.Rows(e.RowIndex))
    End Sub

    ''' <summary>Puts a supplier of the grid in the fields, to edit or delete it.</summary>
    Sub ShowRecord(ByVal Row As DataGridViewRow)
        ProviderID = CInt(Row.Cells("ProviderCustomerID").Value)
        TxtProviderNo.Text = Row.Cells("ProviderCustomerCode").Value.ToString
        TxtNameArb.Text = Row.Cells("PCName").Value.ToString
        TxtNameEng.Text = Row.Cells("PCNameEng").Value.ToString
        TxtPhone.Text = Row.Cells("Phone").Value.ToString
        TxtAddress.Text = Row.Cells("PCAddress").Value.ToString
        TxtTaxNo.Text = Row.Cells("TaxNo").Value.ToString
        TxtAccountNo.Text = Row.Cells("AccID").Value.ToString
    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NewRecord()
    End Sub

    ''' <summary>Adds the supplier in the fields with its account, or saves the changes of the one shown: the name and the
    ''' account number are needed, and neither may be another supplier's of the branch.</summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If TxtNameArb.Text.Trim = "" Then TxtNameArb.Text = TxtNameEng.Text.Trim
        If TxtNameEng.Text.Trim = "" Then TxtNameEng.Text = TxtNameArb.Text.Trim
        If TxtNameArb.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
            TxtNameArb.Focus()
            Exit Sub
        End If
        If TxtAccountNo.Text = "" Or TxtAccountNo.Text = "0" Then
            MessageBox.Show(Clsmain.GetMsg("TxtAccountNoN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If GetValue("Select count(*) from ProviderCustomers where BranchID=@p0 and FrmValueCust=1 and PCName=@p1 and ProviderCustomerID<>@p2", Val(BranchID), TxtNameArb.Text.Trim, ProviderID) <> "0" Then
            MessageBox.Show(Clsmain.GetMsg("NameFoundN"), Clsmain.GetMsg("HeaderRepN"))
            TxtNameArb.Focus()
            Exit Sub
        End If
        If GetValue("Select count(*) from ProviderCustomers where AccID=@p0 and ProviderCustomerID<>@p1", TxtAccountNo.Text, ProviderID) <> "0" Then
            MessageBox.Show(Clsmain.GetMsg("ReAccNoN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Dim Sql As String
        If ProviderID = 0 Then
            Clsmain.SaveAcc(TxtAccountNo.Text, TxtNameArb.Text.Trim, MainAccount(), "True", TxtTaxNo.Text.Trim, TxtNameEng.Text.Trim, 0, 0)
            ProviderID = CInt(Clsmain.MaxRecord2("ProviderCustomers", "ProviderCustomerID"))
            Sql = "Insert into ProviderCustomers (ProviderCustomerID,ProviderCustomerCode,BranchID,PCName,PCNameEng,Phone,PCAddress,TaxNo,AccID,FrmValueCust,PcStatus,Taxable) values (@ID,@Code,@BranchID,@PCName,@PCNameEng,@Phone,@PCAddress,@TaxNo,@AccID,1,1,1)"
        Else
            Clsmain.UpdateAcc(TxtAccountNo.Text, TxtNameArb.Text.Trim, TxtTaxNo.Text.Trim, TxtNameEng.Text.Trim)
            Sql = "Update ProviderCustomers set PCName=@PCName,PCNameEng=@PCNameEng,Phone=@Phone,PCAddress=@PCAddress,TaxNo=@TaxNo where ProviderCustomerID=@ID and FrmValueCust=1"
        End If
        Using Sqlcon As New SqlConnection(SqlConstring), Sqlcmd As New SqlCommand(Sql, Sqlcon)
            Sqlcmd.Parameters.AddWithValue("@ID", ProviderID)
            Sqlcmd.Parameters.AddWithValue("@Code", Val(TxtProviderNo.Text))
            Sqlcmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
            Sqlcmd.Parameters.AddWithValue("@PCName", TxtNameArb.Text.Trim)
            Sqlcmd.Parameters.AddWithValue("@PCNameEng", TxtNameEng.Text.Trim)
            Sqlcmd.Parameters.AddWithValue("@Phone", TxtPhone.Text.Trim)
            Sqlcmd.Parameters.AddWithValue("@PCAddress", TxtAddress.Text.Trim)
            Sqlcmd.Parameters.AddWithValue("@TaxNo", TxtTaxNo.Text.Trim)
            Sqlcmd.Parameters.AddWithValue("@AccID", TxtAccountNo.Text)
            Sqlcon.Open()
            Sqlcmd.ExecuteNonQuery()
        End Using
        FillData()
        NewRecord()
    End Sub

    ''' <summary>Deletes the supplier shown and its account, once the user agrees.</summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If ProviderID = 0 Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Using Sqlcon As New SqlConnection(SqlConstring), Sqlcmd As New SqlCommand("Delete from ProviderCustomers where ProviderCustomerID=@ID and FrmValueCust=1", Sqlcon)
            Sqlcmd.Parameters.AddWithValue("@ID", ProviderID)
            Sqlcon.Open()
            If Sqlcmd.ExecuteNonQuery() > 0 Then Clsmain.DeleteAccountNo(TxtAccountNo.Text)
        End Using
        FillData()
        NewRecord()
    End Sub
End Class
