''' <summary>
''' Provider search (ProviderCustomers, FrmValueCust 1), as FrmSearchCustomerAll is for customers:
''' the text typed in TxtSearch filters by name, mobile, address, card, tax number, account or code;
''' a double click or Enter on a row hands it back in CustSearchNo (ProviderCustomerID) and
''' CustSearchName, and DGVINVOICE keeps the chosen row (PCName, TaxNo, PCAddress, CardNo, Mobile)
''' for the caller. TypeCus is the caller's invoice type; the search lists the providers for every type.
''' </summary>
Public Class FrmSearchProviderAll
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New ClsClasses
    Public CustSearchName As String = ""
    Public CustSearchNo As String = ""
    Public TypeCus As String = 0

    Friend WithEvents TxtSearch As New TextBox With {.Dock = DockStyle.Top}
    Friend WithEvents DGVINVOICE As New DataGridView With {.ReadOnly = True, .Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    Public Sub New()
        Controls.Add(DGVINVOICE)
        Controls.Add(TxtSearch)
        Size = New Size(800, 450)
        Name = "FrmSearchProviderAll"
        StartPosition = FormStartPosition.CenterScreen
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Private Sub FrmSearchProviderAll_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtSearch.Focus()
        FillGridSearch()
    End Sub

    Public Sub FillGridSearch()
        Dim Title As String = If(currentLanguage = "en-Us", "PCNameEng", "PCName")
        Dim Tb As New DataTable
        Using Sqlcon As New SqlConnection(SqlConstring)
            Using Da As New SqlDataAdapter("SELECT ProviderCustomerID," & Title & " as PCName,Mobile,PCAddress,AccID,BarcodeNo as CardNo,TaxNo,EMail as Email " &
                                           "FROM ProviderCustomers where BranchID=@BranchID and FrmValueCust=1 and (PCName LIKE N'%' + @Search + N'%' or PCNameEng LIKE N'%' + @Search + N'%' " &
                                           "or Mobile LIKE N'%' + @Search + N'%' or PCAddress LIKE N'%' + @Search + N'%' or TaxNo LIKE N'%' + @Search + N'%' or AccID LIKE N'%' + @Search + N'%' " &
                                           "or Cast(BarcodeNo as nvarchar(50))=@Search or Cast(ProviderCustomerCode as nvarchar(50))=@Search) order by ProviderCustomerCode", Sqlcon)
                Da.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
                Da.SelectCommand.Parameters.AddWithValue("@Search", TxtSearch.Text)
                Da.Fill(Tb)
            End Using
        End Using
        DGVINVOICE.DataSource = Tb
    End Sub

    Public Sub GetDataSelected()
        ' With no selected row, both fields keep their values (empty on first use).
        If DGVINVOICE.SelectedRows.Count > 0 Then
            CustSearchNo = DGVINVOICE.SelectedRows(0).Cells("ProviderCustomerID").Value.ToString
            CustSearchName = DGVINVOICE.SelectedRows(0).Cells("PCName").Value.ToString
        End If
    End Sub

    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged
        FillGridSearch()
    End Sub

    Private Sub TxtSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSearch.KeyUp
        If e.KeyCode = Keys.Enter Then DGVINVOICE.Focus()
    End Sub

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        GetDataSelected()
        Me.Close()
    End Sub

    Private Sub DGVINVOICE_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVINVOICE.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            GetDataSelected()
            Me.Close()
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then Me.Close()
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
