Imports System.Windows.Forms
Imports Xunit

''' <summary>Deleting a line of a document through its grid's Delete cell (the grids are bound to the lines' table).</summary>
Public Class GridLineDeleteTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' The shared constructor runs SignIn once for the class, before its first test opens a screen.
    ''' </summary>
    Shared Sub New()
        SignIn()
    End Sub

    <Fact>
    Public Sub SalesInvoiceLineDeletedByItsDeleteCellIsNotSaved()
        ' A cash invoice's posting accounts and fund (as in PointOfSalesTests).
        Scalar("Update SettingSystem set TypeIn=1")
        Scalar("Update MainAccCompany set AccountID='4' where AccountValue in (0,1,8,24)")
        Scalar("Update MainAccCompany set AccountID='1' where AccountValue=11")
        Scalar("Update MainDataDefault set PostAuto='True' where MDDCode in (9,10)")
        ' The fund row is inserted only when branch 1 has none with MFrmValue=0, so an existing
        ' fund is kept and none is doubled.
        If CInt(Scalar("Select Count(*) from MainData where MFrmValue=0 and MBranchID=1")) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,MAccID,MNotes) values (1,@p0,@p1,0,1,'1','2')", "الصندوق", "Fund")
        End If
        ' Two items at 10 and 20; with quantity 2 each they make lines of 20 and 40.
        MakeItem("GD-1", 10D)
        MakeItem("GD-2", 20D)
        Dim Messages As New List(Of String)
        Using Frm As New PointOfSales.FrmSalesInvoices
            AnswerDialogs(Sub() Frm.Show())
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
            For Each It In {"GD-1", "GD-2"}
                Find(Of ComboBox)(Frm, "CmbItemNo").Text = It
                Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave")))
                Find(Of TextBox)(Frm, "TxtQty").Text = "2"
                Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick()))
            Next
            Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
            ' The row is found by ItemID rather than by position, so the grid's order does not
            ' matter.
            Dim Row = Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("ItemID").Value.ToString = "GD-1")
            ' OnCellClick is protected, so reflection raises the grid's CellClick on the Delete
            ' column as a click would; Yes answers the confirmation.
            Messages.AddRange(AnswerDialogs(Sub() GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, New Object() {New DataGridViewCellEventArgs(Grid.Columns("Delete").Index, Row.Index)}), DialogResult.Yes))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
        End Using
        ' Max(InvoiceCode) takes the latest sales invoice of branch 1; DBNull means none was
        ' saved, and the collected messages show why.
        Dim Code = Scalar("Select Max(InvoiceCode) from AllInvoices where FrmValue=9 and BranchID=1")
        Assert.True(Code IsNot DBNull.Value, String.Join(" | ", Messages))
        Assert.Equal(1, CInt(Scalar("Select Count(*) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
        Assert.Equal("GD-2", Scalar("Select ItemID from AllInvoicesDetails where InvoiceCode=@p0", Code).ToString)
        ' 40 is GD-2 alone (2 × 20); keeping GD-1's line would give 60.
        Assert.Equal(40D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Code)))
    End Sub
End Class
