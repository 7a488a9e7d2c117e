Imports SettingSystem
Imports Xunit

Public Class SettingSystemTests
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

    ''' <summary>A start number saved for a document type without documents is kept for the branch.</summary>
    <Fact>
    Public Sub DocumentSequenceIsSavedForTheBranch()
        Dim frm As New FrmDocumentSequenceSettings
        frm.Show()
        Dim row As DataGridViewRow = frm.DGV.Rows.Cast(Of DataGridViewRow).First(Function(r) Val(r.Cells("ColCurrentNumber").Value) = 0)
        Dim frmValue As Integer = Val(row.Cells("ColFrmValue").Value)
        row.Cells("ColSequenceNumber").Value = 5000
        AnswerDialogs(Sub() frm.SAVERECORDSETTING())
        Dim branch As Integer = If(Val(frm.CmbBranch.SelectedValue) = 0, Val(Classes.BranchID), Val(frm.CmbBranch.SelectedValue))
        Assert.Equal(5000, CInt(Scalar("SELECT SequenceNumber FROM DocumentSequenceSettings WHERE FrmValue=@p0 AND BranchID=@p1", frmValue, branch)))
        frm.Close()
    End Sub
End Class
