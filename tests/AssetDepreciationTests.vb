Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' A fixed asset's depreciation, in branch 1, year 1 (2026), with its type (21) posting as it is saved: the card's Save
''' (Accounting, Cards Assets) writes the asset's depreciation lines and their journal entry, whose line opens the card
''' on the asset. A class of its own, as it switches that posting on and takes the first journal entries.
''' </summary>
Public Class AssetDepreciationTests
    Implements IClassFixture(Of FreshDatabase)

    Shared Sub New()
        SignIn()
    End Sub

    <Fact>
    Public Sub SavedAssetGetsItsMonthsDepreciationAndItsEntry()
        For Each A In {({"1203", "Equipment"}), ({"1204", "Equipment depreciation"}), ({"5202", "Depreciation expense"})}
            Scalar("Insert into TreeAccount (AccID,AccName,AccNameEng,MainAccountNo,LevelAccount,MainOrSub,MainFinalAccount) Values (@p0,@p1,@p1,@p2,2,1,2)", A(0), A(1), A(0).Substring(0, 1))
        Next
        Scalar("Update MainDataDefault set PostAuto='True' where MDDCode=21")
        Dim Card = OpenFromMenu(Of Accounting.FrmFxiedAsset)("FrmCardsAssets_Click")
        Find(Of TextBox)(Card, "TxtPrice").Text = "12000"
        Find(Of TextBox)(Card, "TxtPerDep").Text = "10"
        Find(Of DateTimePicker)(Card, "DTStartDep").Value = New Date(2026, 1, 1)
        For Each P In {({"CmbAccID", "1203"}), ({"CmbAccExID", "5202"}), ({"CmbAccDeID", "1204"})}
            Dim Cmb = Find(Of ComboBox)(Card, P(0))
            Dim Tb = CType(Cmb.DataSource, DataTable)
            Cmb.SelectedIndex = Tb.Rows.IndexOf(Tb.Select("AccID='" & P(1) & "'")(0))
        Next
        Assert.Empty(AnswerDialogs(Sub() Find(Of Button)(Card, "BtnSave").PerformClick()))
        Dim Code = Find(Of TextBox)(Card, "TxtAssetCode").Text

        ' One line a month of 100 (10 % of 12000 a year), the book value 10800 after the last.
        Assert.Equal("12|1200|2026/01/01|2026/12/31|10800", Scalar("Select Cast(Count(*) as varchar(5))+'|'+Cast(Cast(Sum(AccAmount) as int) as varchar(10))+'|'+Min(FromDate)+'|'+Max(ToDate)+'|'+Cast(Cast(Min(BookAmount) as int) as varchar(10)) from FxiedAssetsDetails where AssetNo=@p0 and BranchID=1 and FinancialID=1", Code).ToString)
        ' Their entry: the expense account debited and the accumulated depreciation credited, a pair of lines a month.
        Assert.Equal("1200|1200|24", Scalar("Select Cast(Cast(Sum(Case When AccID='5202' Then DebitLocal-CreditLocal Else 0 End) as int) as varchar(10))+'|'+Cast(Cast(Sum(Case When AccID='1204' Then CreditLocal-DebitLocal Else 0 End) as int) as varchar(10))+'|'+Cast(Count(*) as varchar(5)) from MoveGaidDetails where GaneralType=21 and DocNo=@p0", Code).ToString)

        ' The entry's line, double-clicked in the journal, opens the card on the asset.
        Dim Entry = OpenFromMenu(Of Accounting.FrmMovementsEntry)("FrmGaidEntry_Click")
        Dim Grid = Find(Of DataGridView)(Entry, "DGVINVOICE")
        Grid.CurrentCell = Grid.Rows(0).Cells("DocNo")
        Dim Raise = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        AnswerDialogs(Sub() Raise.Invoke(Grid, New Object() {New DataGridViewCellEventArgs(Grid.CurrentCell.ColumnIndex, 0)}))
        Application.DoEvents()
        Dim Opened = MainWindow().MdiChildren.OfType(Of Accounting.FrmFxiedAsset)().Single()
        Assert.Equal({Code, "12000"}, {Find(Of TextBox)(Opened, "TxtAssetCode").Text, Find(Of TextBox)(Opened, "TxtPrice").Text})
    End Sub
End Class
