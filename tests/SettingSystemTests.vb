Imports SettingSystem
Imports Xunit

Public Class SettingSystemTests
    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>The terminal settings are saved, and the test sale through SpanInteg reaches the terminal and
    ''' reports its answer.</summary>
    <Fact>
    Public Sub BankTerminalSettingsAreSavedAndTheTestSaleReportsTheTerminalsAnswer()
        Dim frm As New FrmSettingBanksSpan
        frm.Show()
        frm.CmbTypeSpan.SelectedIndex = 1
        Dim seen = AnswerDialogs(Sub() frm.BtnSave.PerformClick(), DialogResult.Yes, Function() frm.IsDisposed)
        Assert.Equal("1", Classes.ClsClasses.GetRegValue(Classes.ClsClasses.GetApplicationName(), "TypeSpan").ToString)
        Assert.Equal(2, seen.Count)
        Assert.StartsWith("APPROVED", seen(1))
    End Sub

    ''' <summary>A start number saved for a document type without documents is kept for the branch, and the
    ''' type's first document takes it as its number.</summary>
    <Fact>
    Public Sub DocumentSequenceIsSavedAndStartsTheNextDocumentNumber()
        Dim frm As New FrmDocumentSequenceSettings
        frm.Show()
        ' A type kept in AllInvoices (vouchers, journal entries and assets have tables of their own).
        Dim row As DataGridViewRow = frm.DGV.Rows.Cast(Of DataGridViewRow).First(Function(r) Val(r.Cells("ColCurrentNumber").Value) = 0 AndAlso
            Not {14, 15, 16, 17, 21, 35}.Contains(CInt(Val(r.Cells("ColFrmValue").Value))))
        Dim frmValue As Integer = Val(row.Cells("ColFrmValue").Value)
        row.Cells("ColSequenceNumber").Value = 5000
        AnswerDialogs(Sub() frm.SAVERECORDSETTING())
        Dim branch As Integer = If(Val(frm.CmbBranch.SelectedValue) = 0, Val(Classes.BranchID), Val(frm.CmbBranch.SelectedValue))
        Assert.Equal(5000, CInt(Scalar("SELECT SequenceNumber FROM DocumentSequenceSettings WHERE FrmValue=@p0 AND BranchID=@p1", frmValue, branch)))
        Assert.Equal("5000", Classes.ClsClasses.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", frmValue, "BranchID", branch, "FinancialID", Classes.FinancialID).ToString)
        frm.Close()
    End Sub
End Class
