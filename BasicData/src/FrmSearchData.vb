Imports System.Data.SqlClient
''' <summary>
''' Search list that callers open with a list code in Frm, then read the chosen code back from NOR
''' (and its name from NAMER). NOR stays "0" when the list is closed without a choice.
''' CutID limits the customer-branch list (Frm "7") to one customer.
''' </summary>
Public Class FrmSearchData
    Inherits System.Windows.Forms.Form

    Public Frm As String = ""
    Public NOR As String = "0"
    Public NAMER As String = ""
    Public CutID As String = ""

    Friend WithEvents TxtSearch As New TextBox
    Friend WithEvents DGV As New DataGridView
    Friend WithEvents BtnOk As New Button
    Friend WithEvents BtnExit As New Button
    ''' <summary>
    ''' Tb is shared: FillData replaces it, and the search box filters its DefaultView, which the
    ''' grid shows.
    ''' </summary>
    Dim Tb As New DataTable

    Public Sub New()
        Me.Text = "Search"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Size = New Size(520, 420)
        ' KeyPreview lets the form's KeyDown see Enter, Escape and Down before the search box or
        ' grid handles them.
        Me.KeyPreview = True
        TxtSearch.Dock = DockStyle.Top
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.MultiSelect = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Dim Pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34}
        BtnOk.Text = "OK" : BtnExit.Text = "Exit"
        Pnl.Controls.AddRange(New Control() {BtnOk, BtnExit})
        ' The grid is added first so that, docked last, it fills what the search box on top and
        ' the button panel below leave.
        Me.Controls.Add(DGV)
        Me.Controls.Add(TxtSearch)
        Me.Controls.Add(Pnl)
    End Sub

    ''' <summary>
    ''' The query of each list code: the code, the Arabic name and the English name, as the calling
    ''' screens fill their combo boxes for the same list.
    ''' </summary>
    Function GetSql() As String
        ' Each query must return the code, then the Arabic and then the English name, since
        ' FillData renames the first three columns by position; BranchID and CutID go through Val
        ' before being joined into the SQL, so an empty CutID becomes CustomerID=0.
        Select Case Frm
            Case "1" : Return "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & Val(BranchID)
            Case "2" : Return "SELECT AccID,AccName,AccNameEng FROM TreeAccount where MainOrSub=1"
            Case "4", "5" : Return "SELECT ItemID,ItemName,ItemNameEng FROM Items"
            Case "7" : Return "SELECT ID,PCName,PCName FROM CustomersBranch where BranchID=" & Val(BranchID) & " and CustomerID=" & Val(CutID)
            ' Cars have no separate names, so type and plate number joined by ' | ' serve as both
            ' names.
            Case "8" : Return "SELECT NoID,TypeCar + ' | ' + PlantNo as MA,TypeCar + ' | ' + PlantNo as ME FROM CarsData"
            Case "9" : Return "SELECT EmployeeCode,EmployeeNameA,EmployeeNameE FROM ViewEmployessStatus"
            Case "10", "31" : Return "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=2"
            Case "11" : Return "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=17"
            Case "12" : Return "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=15"
            Case "13", "30" : Return "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=6"
            Case "14" : Return "SELECT WarehouseID,BWBrWaName,BWBrWaNameEng FROM ViewWarwHouseRelted where BranchID=" & Val(BranchID)
            Case "16" : Return "SELECT BWCode,BWBrWaName,BWBrWaNameEng FROM BranchsAndWarehouse where BWType=0"
            Case "17" : Return "SELECT DepartmentID,DepartmentNameA,DepartmentNameE FROM Departments"
            Case "18" : Return "SELECT StTypeID,StTypeNameA,StTypeNameE FROM EmpStatus"
            Case "20" : Return "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where BranchID=" & Val(BranchID) & " and FrmValueCust=0"
            Case "21" : Return "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where BranchID=" & Val(BranchID) & " and FrmValueCust=1"
            Case "24" : Return "SELECT UserID,UserName,UserName FROM UsersData"
            Case "26" : Return "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & Val(BranchID)
        End Select
        ' A list code not handled above gives an empty query, and FillData then leaves the grid
        ' unbound.
        Return ""
    End Function

    Private Sub FrmSearchData_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Reset on each Load, so a shown instance never hands back a choice from an earlier use.
        NOR = "0" : NAMER = ""
        FillData()
    End Sub

    Sub FillData()
        Tb = New DataTable
        Dim Sql As String = GetSql()
        If Sql = "" Then Exit Sub
        Using Ad As New SqlDataAdapter(Sql, SqlConstring)
            Ad.Fill(Tb)
        End Using
        ' Fixed names let the grid, the search filter and ChooseRow work the same way for every
        ' list, whatever its source columns are called.
        Tb.Columns(0).ColumnName = "Code"
        Tb.Columns(1).ColumnName = "NameA"
        Tb.Columns(2).ColumnName = "NameE"
        DGV.DataSource = Tb
    End Sub

    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged
        ' Quotes are doubled for the filter's string literal, and [, % and * are wrapped in
        ' brackets so LIKE matches them literally: typing 50% filters on like '%50[%]%'.
        Dim s As String = TxtSearch.Text.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]")
        ' Code is converted to text because LIKE works only on strings and a list's codes may be
        ' numeric; an empty box clears the filter.
        Tb.DefaultView.RowFilter = If(s = "", "", "Convert(Code,'System.String') like '%" & s & "%' or NameA like '%" & s & "%' or NameE like '%" & s & "%'")
    End Sub

    ''' <summary>Hands back the current row: its code in NOR and its name (in the screen's language) in NAMER.</summary>
    Sub ChooseRow()
        ' With no current row the form stays open and NOR keeps its value.
        If DGV.CurrentRow Is Nothing Then Exit Sub
        NOR = DGV.CurrentRow.Cells("Code").Value.ToString
        NAMER = DGV.CurrentRow.Cells(If(currentLanguage = "en-Us", "NameE", "NameA")).Value.ToString
        Me.Close()
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' A row index of -1 is the header row, and a double-click there does not choose.
        If e.RowIndex >= 0 Then ChooseRow()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ChooseRow()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        NOR = "0" : NAMER = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter chooses the current row, Escape closes without a choice, and Down moves from the
    ''' search box into the grid so the arrow keys can pick a row.
    ''' </summary>
    Private Sub FrmSearchData_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter : ChooseRow() : e.Handled = True
            Case Keys.Escape : BtnExit_Click(sender, e)
            Case Keys.Down : If TxtSearch.Focused Then DGV.Focus()
        End Select
    End Sub
End Class
