''' <summary>
''' The fixed asset card (main menu Accounting, Cards Assets; a journal line of an asset, GaneralType 21/22): the
''' branch's assets (FxiedAssets) in a grid, and above it the fields of one with New, Save and Delete: its number
''' (AssetCode), its account (the asset, named by the account's name), group, supplier, purchase date and cost, the
''' start and rate of its depreciation, the depreciation expense and accumulated depreciation accounts, place and
''' notes, as FrmFxiedAssetRemove, the posting and the depreciation reports read them. Opens on the asset that
''' GetTypeAddjR hands over; a click on a row shows that asset.
''' </summary>
Public Class FrmFxiedAsset
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New ClsClasses
    Dim ClsPoAcc As New ClsPostingAcc
    ''' <summary>The AssetID the screen opens on, then the one shown ("" for a new asset).</summary>
    Public AssetIDR As String = ""

    Friend PanelFields As New FlowLayoutPanel
    Friend TxtAssetCode As New TextBox With {.Name = "TxtAssetCode", .Width = 70, .ReadOnly = True}
    Friend CmbAccID As ComboBox = AccountList("CmbAccID")
    Friend TxtGroupNo As New TextBox With {.Name = "TxtGroupNo", .Width = 60}
    Friend TxtProviderName As New TextBox With {.Name = "TxtProviderName", .Width = 160}
    Friend DTPurchase As DateTimePicker = DatePicker("DTPurchase")
    Friend TxtPrice As New TextBox With {.Name = "TxtPrice", .Width = 90}
    Friend DTStartDep As DateTimePicker = DatePicker("DTStartDep")
    Friend TxtPerDep As New TextBox With {.Name = "TxtPerDep", .Width = 60}
    Friend CmbAccExID As ComboBox = AccountList("CmbAccExID")
    Friend CmbAccDeID As ComboBox = AccountList("CmbAccDeID")
    Friend TxtLocation As New TextBox With {.Name = "TxtLocation", .Width = 160}
    Friend TxtNotes As New TextBox With {.Name = "TxtNotes", .Width = 250}
    Friend WithEvents BtnNew As New Button With {.Name = "BtnNew", .Text = "New"}
    Friend WithEvents BtnSave As New Button With {.Name = "BtnSave", .Text = "Save"}
    Friend WithEvents BtnDelete As New Button With {.Name = "BtnDelete", .Text = "Delete"}
    Friend WithEvents DGV As New DataGridView

    Public Sub GetTypeAddjR(ByVal ValueID As String)
        AssetIDR = ValueID
    End Sub

    Public Sub New()
        Me.Name = "FrmFxiedAsset"
        Me.Text = "Fixed asset card"
        Me.ClientSize = New Size(900, 560)
        PanelFields.Dock = DockStyle.Top
        PanelFields.AutoSize = True
        PanelFields.Padding = New Padding(4)
        AddField("No", TxtAssetCode)
        AddField("Asset account", CmbAccID)
        AddField("Group", TxtGroupNo)
        AddField("Supplier", TxtProviderName)
        AddField("Purchase date", DTPurchase)
        AddField("Cost", TxtPrice)
        AddField("Depreciation start", DTStartDep)
        AddField("Depreciation rate %", TxtPerDep)
        AddField("Depreciation expense account", CmbAccExID)
        AddField("Accumulated depreciation account", CmbAccDeID)
        AddField("Location", TxtLocation)
        AddField("Notes", TxtNotes)
        PanelFields.Controls.AddRange(New Control() {BtnNew, BtnSave, BtnDelete})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.Controls.AddRange(New Control() {DGV, PanelFields})
        AddHandler TxtGroupNo.KeyPress, AddressOf TxtNumber_KeyPress
        AddHandler TxtPrice.KeyPress, AddressOf TxtNumber_KeyPress
        AddHandler TxtPerDep.KeyPress, AddressOf TxtNumber_KeyPress
    End Sub

    ''' <summary>A field and its label in one box, so that a row that wraps keeps them together.</summary>
    Private Sub AddField(ByVal Caption As String, ByVal Field As Control)
        Dim Pair As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Margin = New Padding(0)}
        Pair.Controls.Add(New Label With {.Text = Caption, .AutoSize = True, .Margin = New Padding(3, 7, 0, 0)})
        Pair.Controls.Add(Field)
        PanelFields.Controls.Add(Pair)
    End Sub

    Private Shared Function DatePicker(ByVal Name As String) As DateTimePicker
        Return New DateTimePicker With {.Name = Name, .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy/MM/dd", .Width = 110}
    End Function

    ''' <summary>A list of the posting accounts (TreeAccount, MainOrSub 1) by their names.</summary>
    Private Shared Function AccountList(ByVal Name As String) As ComboBox
        Dim Cmb As New ComboBox With {.Name = Name, .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
        Try
            Dim Tb As New DataTable
            Using Ad As New SqlDataAdapter("SELECT DISTINCT AccID," & If(currentLanguage = "en-Us", "AccNameEng", "AccName") & " as AccName FROM TreeAccount WHERE MainOrSub=1 ORDER BY AccID", SqlConstring)
                Ad.Fill(Tb)
            End Using
            Cmb.ValueMember = "AccID"
            Cmb.DisplayMember = "AccName"
            Cmb.DataSource = Tb
        Catch ex As Exception
        End Try
        Return Cmb
    End Function

    ''' <summary>Chooses the account of that AccID in the list (none when it is not there).</summary>
    Private Sub SelectAccount(ByVal Cmb As ComboBox, ByVal AccID As String)
        Cmb.SelectedIndex = -1
        Dim Tb As DataTable = TryCast(Cmb.DataSource, DataTable)
        If Tb Is Nothing Then Exit Sub
        For i As Integer = 0 To Tb.Rows.Count - 1
            If Tb.Rows(i)("AccID").ToString = AccID Then Cmb.SelectedIndex = i
        Next
    End Sub

    Private Function AccountOf(ByVal Cmb As ComboBox) As String
        If Cmb.SelectedIndex < 0 Then Return ""
        Return Cmb.SelectedValue.ToString
    End Function

    Private Sub FrmFxiedAsset_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An archived financial year keeps the assets read-only, as in FrmFxiedAssetRemove.
        If FYear = True Then
            BtnSave.Enabled = False
            BtnDelete.Enabled = False
        End If
        FillGrid()
        If AssetIDR <> "" Then
            ShowAsset(AssetIDR)
        Else
            NewRecord()
        End If
    End Sub

    Sub FillGrid()
        Try
            Dim Tb As New DataTable
            Using Ad As New SqlDataAdapter("Select f.AssetID,f.AssetCode as AssetNo,(Select Top 1 t.AccName from TreeAccount t where t.AccID=f.AccID) as Asset,f.GroupNo,f.ProviderName,f.PurchaseDate,f.PurchasePrice,f.DatestrartDep as DepreciationStart,f.PerDep as DepreciationRate,f.Location,Case When f.AssetStats=1 Then 'Removed' Else '' End as Removed from FxiedAssets f where f.BranchID=@BranchID Order By f.AssetCode", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
                Ad.Fill(Tb)
            End Using
            DGV.DataSource = Tb
            DGV.Columns("AssetID").Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>Empties the fields for a new asset numbered after the branch's highest.</summary>
    Sub NewRecord()
        AssetIDR = ""
        TxtAssetCode.Text = Clsmain.MaxRecord4("FxiedAssets", "AssetCode", "BranchID", BranchID).ToString
        For Each Txt As TextBox In {TxtGroupNo, TxtProviderName, TxtPrice, TxtPerDep, TxtLocation, TxtNotes}
            Txt.Text = ""
        Next
        For Each Cmb As ComboBox In {CmbAccID, CmbAccExID, CmbAccDeID}
            Cmb.SelectedIndex = -1
        Next
        DTPurchase.Value = Date.Today
        DTStartDep.Value = Date.Today
    End Sub

    ''' <summary>Shows the asset of that AssetID of the branch in the fields.</summary>
    Sub ShowAsset(ByVal ValueID As String)
        Try
            Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Select * from FxiedAssets where AssetID=@AssetID and BranchID=@BranchID", Con)
                Cmd.Parameters.AddWithValue("@AssetID", Val(ValueID))
                Cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                Con.Open()
                Using R As SqlDataReader = Cmd.ExecuteReader()
                    If Not R.Read() Then
                        NewRecord()
                        Exit Sub
                    End If
                    AssetIDR = R("AssetID").ToString
                    TxtAssetCode.Text = R("AssetCode").ToString
                    SelectAccount(CmbAccID, R("AccID").ToString)
                    TxtGroupNo.Text = R("GroupNo").ToString
                    TxtProviderName.Text = R("ProviderName").ToString
                    Dim D As Date
                    If Date.TryParse(R("PurchaseDate").ToString, D) Then DTPurchase.Value = D
                    TxtPrice.Text = Math.Round(Val(R("PurchasePrice").ToString), 2).ToString
                    If Date.TryParse(R("DatestrartDep").ToString, D) Then DTStartDep.Value = D
                    TxtPerDep.Text = R("PerDep").ToString
                    SelectAccount(CmbAccExID, R("AccExID").ToString)
                    SelectAccount(CmbAccDeID, R("AccDeID").ToString)
                    TxtLocation.Text = R("Location").ToString
                    TxtNotes.Text = R("Notes").ToString
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>The posting of the asset (ClsPostingAcc, 21 and 22) needs its three accounts.</summary>
    Public Function Validations() As Boolean
        If CmbAccID.SelectedIndex < 0 Then
            MessageBox.Show(Clsmain.GetMsg("SelectAssAcc"), Clsmain.GetMsg("HeaderRepN"))
            CmbAccID.Focus() : Return False
        ElseIf CmbAccExID.SelectedIndex < 0 Then
            MessageBox.Show(Clsmain.GetMsg("SelectAssertAccEx"), Clsmain.GetMsg("HeaderRepN"))
            CmbAccExID.Focus() : Return False
        ElseIf CmbAccDeID.SelectedIndex < 0 Then
            MessageBox.Show(Clsmain.GetMsg("SelectAssertAccDe"), Clsmain.GetMsg("HeaderRepN"))
            CmbAccDeID.Focus() : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves the fields as the asset shown: adds it when it is new, else updates it; then writes its depreciation
    ''' lines and posts them (type 21) when that type posts as it is saved (MainDataDefault.PostAuto).
    ''' </summary>
    Sub SaveRecord()
        If Validations() = False Then Exit Sub
        Dim IsNew As Boolean = (AssetIDR = "")
        If IsNew Then AssetIDR = Clsmain.MaxRecord2("FxiedAssets", "AssetID").ToString
        Dim Sql As String
        If IsNew Then
            Sql = "Insert into FxiedAssets (AssetID,AssetCode,BranchID,ProviderName,PurchasePrice,PurchaseDate,DatestrartDep,Notes,Location,PerDep,GroupNo,AccID,AccExID,AccDeID,UserID) values (@AssetID,@AssetCode,@BranchID,@ProviderName,@PurchasePrice,@PurchaseDate,@DatestrartDep,@Notes,@Location,@PerDep,@GroupNo,@AccID,@AccExID,@AccDeID,@UserID)"
        Else
            Sql = "Update FxiedAssets set ProviderName=@ProviderName,PurchasePrice=@PurchasePrice,PurchaseDate=@PurchaseDate,DatestrartDep=@DatestrartDep,Notes=@Notes,Location=@Location,PerDep=@PerDep,GroupNo=@GroupNo,AccID=@AccID,AccExID=@AccExID,AccDeID=@AccDeID,UserID=@UserID where AssetID=@AssetID and BranchID=@BranchID"
        End If
        Try
            Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand(Sql, Con)
                With Cmd.Parameters
                    .AddWithValue("@AssetID", Val(AssetIDR))
                    .AddWithValue("@AssetCode", Val(TxtAssetCode.Text))
                    .AddWithValue("@BranchID", Val(BranchID))
                    .AddWithValue("@ProviderName", TxtProviderName.Text.Trim)
                    .AddWithValue("@PurchasePrice", Val(TxtPrice.Text))
                    .AddWithValue("@PurchaseDate", DTPurchase.Value.ToString("yyyy/MM/dd"))
                    .AddWithValue("@DatestrartDep", DTStartDep.Value.ToString("yyyy/MM/dd"))
                    .AddWithValue("@Notes", TxtNotes.Text.Trim)
                    .AddWithValue("@Location", TxtLocation.Text.Trim)
                    .AddWithValue("@PerDep", Val(TxtPerDep.Text).ToString)
                    .AddWithValue("@GroupNo", Val(TxtGroupNo.Text))
                    .AddWithValue("@AccID", AccountOf(CmbAccID))
                    .AddWithValue("@AccExID", AccountOf(CmbAccExID))
                    .AddWithValue("@AccDeID", AccountOf(CmbAccDeID))
                    .AddWithValue("@UserID", Val(UserLoginID))
                End With
                Con.Open()
                Cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            If IsNew Then AssetIDR = ""
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End Try
        Clsmain.SaveAllTransfer(If(IsNew, "إضافة أصل ثابت", "تعديل أصل ثابت"), 86, If(IsNew, 0, 1), TxtAssetCode.Text, BranchID)
        Dim Total As Decimal = SaveDepreciation()
        If Total > 0 AndAlso Clsmain.GetPostDoc("21") Then ClsPoAcc.ValdationPostDoc("21", TxtAssetCode.Text, Total.ToString, BranchID)
        FillGrid()
    End Sub

    ''' <summary>
    ''' Writes the asset's depreciation lines (FxiedAssetsDetails) of the signed-in year as the posting (type 21, the
    ''' asset's number as its AssetNo), its journal line, the removal and the depreciation report read them: one a
    ''' month from the depreciation start to the end of the year, the month's rate (RateM) of PerDep a year, the
    ''' month's depreciation of the cost (AccAmount) and the book value left after it (BookAmount), never below 0.
    ''' Posted lines, and those of other years, stay; months they hold are not written again. Returns the total of
    ''' the lines written.
    ''' </summary>
    Function SaveDepreciation() As Decimal
        Dim Total As Decimal = 0
        If Clsmain.DocmentPost(BranchID, FinancialID, TxtAssetCode.Text, 21) <> 0 Then Return Total
        Dim CLsYear As New ClsFinancialYear
        CLsYear.GetFinancialYear(FinancialID)
        Dim EndYear As Date
        If Not Date.TryParse(CLsYear.DateEndYear, EndYear) Then Return Total
        Dim RateM As Double = Val(TxtPerDep.Text) / 12
        Dim Book As Decimal = Val(TxtPrice.Text)
        Dim MonthAmount As Decimal = Math.Round(Book * RateM / 100, 2)
        Dim FromDate As Date = DTStartDep.Value.Date
        Try
            Using Con As New SqlConnection(SqlConstring)
                Con.Open()
                Using Tran As SqlTransaction = Con.BeginTransaction, Cmd As New SqlCommand("Delete from FxiedAssetsDetails where AssetID=@AssetID and FinancialID=@FinancialID", Con, Tran)
                    Cmd.Parameters.AddWithValue("@AssetID", Val(AssetIDR))
                    Cmd.Parameters.AddWithValue("@FinancialID", Val(FinancialID))
                    Cmd.ExecuteNonQuery()
                    Cmd.CommandText = "Select isnull(Max(ToDate),'') from FxiedAssetsDetails where AssetID=@AssetID"
                    Dim Kept As String = Cmd.ExecuteScalar().ToString
                    Cmd.CommandText = "Insert into FxiedAssetsDetails (AssetID,AssetNo,BranchID,FinancialID,FromDate,ToDate,RateM,AccAmount,BookAmount) Values (@AssetID,@AssetNo,@BranchID,@FinancialID,@FromDate,@ToDate,@RateM,@AccAmount,@BookAmount)"
                    Cmd.Parameters.AddWithValue("@AssetNo", Val(TxtAssetCode.Text))
                    Cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                    Dim PFrom As SqlParameter = Cmd.Parameters.AddWithValue("@FromDate", "")
                    Dim PTo As SqlParameter = Cmd.Parameters.AddWithValue("@ToDate", "")
                    Cmd.Parameters.AddWithValue("@RateM", RateM)
                    Dim PAmount As SqlParameter = Cmd.Parameters.AddWithValue("@AccAmount", 0D)
                    Dim PBook As SqlParameter = Cmd.Parameters.AddWithValue("@BookAmount", 0D)
                    Do While FromDate <= EndYear AndAlso Book > 0 AndAlso MonthAmount > 0
                        Dim ToDate As Date = New Date(FromDate.Year, FromDate.Month, 1).AddMonths(1).AddDays(-1)
                        Dim Amount As Decimal = Math.Min(MonthAmount, Book)
                        Book -= Amount
                        If String.CompareOrdinal(ToDate.ToString("yyyy/MM/dd"), Kept) > 0 Then
                            PFrom.Value = FromDate.ToString("yyyy/MM/dd")
                            PTo.Value = ToDate.ToString("yyyy/MM/dd")
                            PAmount.Value = Amount
                            PBook.Value = Book
                            Cmd.ExecuteNonQuery()
                            Total += Amount
                        End If
                        FromDate = ToDate.AddDays(1)
                    Loop
                    Tran.Commit()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            Total = 0
        End Try
        Return Total
    End Function

    Sub DeleteRecord()
        If AssetIDR = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' An asset whose removal is posted (GaneralType 22) stays, as FrmFxiedAssetRemove keeps its removal.
        If Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtAssetCode.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 22).ToString <> "" Then
            MessageBox.Show(Clsmain.GetMsg("NotDeletPost"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Delete from FxiedAssetsDetails where AssetID=@AssetID; Delete from FxiedAssets where AssetID=@AssetID and BranchID=@BranchID", Con)
            Cmd.Parameters.AddWithValue("@AssetID", Val(AssetIDR))
            Cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
        Clsmain.SaveAllTransfer("حذف أصل ثابت", 86, 2, TxtAssetCode.Text, BranchID)
        FillGrid()
        NewRecord()
    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NewRecord()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SaveRecord()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DeleteRecord()
    End Sub

    Private Sub DGV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ShowAsset(DGV.Rows(e.RowIndex).Cells("AssetID").Value.ToString)
    End Sub

    ''' <summary>Accepts digits, the decimal point and backspace.</summary>
    Private Sub TxtNumber_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = "."c Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub
End Class
