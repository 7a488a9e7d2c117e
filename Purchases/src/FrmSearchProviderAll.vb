''' <summary>
''' Provider search, as FrmSearchCustomerAll is for customers: TypeCus is the caller's invoice type (0 cash, 1 credit),
''' shown in CmbTypeInvoice, and the list holds the suppliers of that type. A credit invoice takes only the registered
''' suppliers (ProviderCustomers, FrmValueCust 1); a cash one takes them and the cash suppliers typed on the branch's
''' earlier cash purchase invoices (AllInvoices FrmValue 12, PayType 0, no PrCuID), whose number is 0. The text typed
''' in TxtSearch filters by name, mobile, address, card, tax number, account or code; a double click or Enter on a
''' row hands it back in CustSearchNo (ProviderCustomerID) and CustSearchName, and DGVINVOICE keeps the chosen row
''' (PCName, TaxNo, PCAddress, CardNo, Mobile) for the caller.
''' </summary>
Public Class FrmSearchProviderAll
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New ClsClasses
    Public CustSearchName As String = ""
    Public CustSearchNo As String = ""
    Public TypeCus As String = 0

    Friend WithEvents PanelSearch As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .Padding = New Padding(4)}
    Friend LblType As New Label With {.Text = "Type", .AutoSize = True, .Margin = New Padding(3, 7, 0, 0)}
    Friend WithEvents CmbTypeInvoice As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 150}
    Friend LblSearch As New Label With {.Text = "Search", .AutoSize = True, .Margin = New Padding(3, 7, 0, 0)}
    Friend WithEvents TxtSearch As New TextBox With {.Width = 300}
    Friend WithEvents DGVINVOICE As New DataGridView With {.ReadOnly = True, .Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    Public Sub New()
        CmbTypeInvoice.Items.AddRange(New Object() {"Cash suppliers", "Credit suppliers"})
        PanelSearch.Controls.AddRange(New Control() {LblType, CmbTypeInvoice, LblSearch, TxtSearch})
        Controls.Add(DGVINVOICE)
        Controls.Add(PanelSearch)
        Size = New Size(800, 450)
        Name = "FrmSearchProviderAll"
        Text = "Supplier search"
        StartPosition = FormStartPosition.CenterScreen
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Private Sub FrmSearchProviderAll_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' TypeCus is 0 or 1, the two items; the list loads after it is set.
        CmbTypeInvoice.SelectedIndex = If(Val(TypeCus) = 1, 1, 0)
        TxtSearch.Focus()
        FillGridSearch()
    End Sub

    Public Sub FillGridSearch()
        Dim Title As String = If(currentLanguage = "en-Us", "PCNameEng", "PCName")
        Dim Sql As String = "SELECT ProviderCustomerID," & Title & " as PCName,Mobile,PCAddress,AccID,Cast(BarcodeNo as nvarchar(50)) as CardNo,TaxNo,EMail as Email " &
                            "FROM ProviderCustomers where BranchID=@BranchID and FrmValueCust=1 and (PCName LIKE N'%' + @Search + N'%' or PCNameEng LIKE N'%' + @Search + N'%' " &
                            "or Mobile LIKE N'%' + @Search + N'%' or PCAddress LIKE N'%' + @Search + N'%' or TaxNo LIKE N'%' + @Search + N'%' or AccID LIKE N'%' + @Search + N'%' " &
                            "or Cast(BarcodeNo as nvarchar(50))=@Search or Cast(ProviderCustomerCode as nvarchar(50))=@Search)"
        ' A cash invoice also takes the suppliers typed on the cash purchase invoices, once each.
        If CmbTypeInvoice.SelectedIndex = 0 Then
            Sql &= " UNION SELECT 0,CustomerName,MobileCustomer,AddressCustomer,'',CardNoCustomer,PCTaxNo,'' FROM AllInvoices " &
                   "where BranchID=@BranchID and FrmValue=12 and PayType=0 and isnull(PrCuID,0)=0 and CustomerName<>'' and (CustomerName LIKE N'%' + @Search + N'%' " &
                   "or MobileCustomer LIKE N'%' + @Search + N'%' or AddressCustomer LIKE N'%' + @Search + N'%' or PCTaxNo LIKE N'%' + @Search + N'%' or CardNoCustomer=@Search)"
        End If
        Dim Tb As New DataTable
        Using Sqlcon As New SqlConnection(SqlConstring)
            Using Da As New SqlDataAdapter(Sql & " order by ProviderCustomerID, PCName", Sqlcon)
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

    Private Sub CmbTypeInvoice_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbTypeInvoice.SelectionChangeCommitted
        FillGridSearch()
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
