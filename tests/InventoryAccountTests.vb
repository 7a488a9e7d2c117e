Imports System.Reflection
Imports Inventory_Account
Imports Xunit

Public Class InventoryAccountTests
    Implements IClassFixture(Of FreshDatabase)
    ''' <summary>The start counts a trial use, opens MainMDI with its menus, and a menu item opens its screen
    ''' inside it; with no key stored the copy stays a trial.</summary>
    <Fact>
    Public Sub TheStartOpensMainMDIWithItsMenus()
        Dim menus As New List(Of String)
        Dim child As String = ""
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim m As MainMDI = Application.OpenForms.OfType(Of MainMDI)().FirstOrDefault()
                               If m Is Nothing OrElse Not m.Visible Then Exit Sub
                               t.Stop()
                               menus.AddRange(m.MenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Name))
                               m.FrmTask.PerformClick()
                               child = String.Join(",", m.MdiChildren.Select(Function(f) f.Name))
                               m.Close()
                           End Sub
        t.Start()
        AnswerDialogs(Sub() ModMain.Main())
        t.Dispose()
        Assert.Equal("0", ModMain.Tdemo)
        Assert.Contains("MuFile", menus)
        Assert.Contains("MuSystem", menus)
        Assert.Contains("FrmTask", child)
    End Sub

    ''' <summary>A task sent to a user is stored for that user, and the screen closes.</summary>
    <Fact>
    Public Sub TaskSentToAUserIsStoredForThatUser()
        Dim frm As New FrmTask
        frm.Show()
        Dim title As String = "Count " & Now.Ticks
        frm.TxtTitle.Text = title
        frm.TxtMessages.Text = "Count the main warehouse"
        frm.DataGridView2.Rows.Cast(Of DataGridViewRow)().First(Function(r) Val(r.Cells("UserID").Value) = 1).Cells("U").Value = True
        AnswerDialogs(Sub() frm.BbtSendMessage.PerformClick())
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM TasksMessages WHERE UserID=1 AND Title=@p0", title)))
        Assert.True(frm.IsDisposed)
    End Sub

    ''' <summary>A task without a chosen user is refused and nothing is stored.</summary>
    <Fact>
    Public Sub TaskWithoutAUserIsRefused()
        Dim frm As New FrmTask
        frm.Show()
        Dim title As String = "None " & Now.Ticks
        frm.TxtTitle.Text = title
        frm.TxtMessages.Text = "Nobody"
        Dim seen = AnswerDialogs(Sub() frm.BbtSendMessage.PerformClick())
        Assert.Single(seen)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TasksMessages WHERE Title=@p0", title)))
        frm.Close()
    End Sub

    ''' <summary>Clicking a year's archive cell and confirming archives the year; a second click opens it again.</summary>
    <Fact>
    Public Sub OpenYearsArchivesAndReopensAYear()
        Dim frm As New FrmOpenYears
        frm.Show()
        Dim click = Sub()
                        Dim row = frm.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) Val(r.Cells("FinancialID").Value) = 1)
                        Dim args As New DataGridViewCellEventArgs(frm.DataGridView1.Columns("Archive").Index, row.Index)
                        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.DataGridView1, {args})
                    End Sub
        Dim seen = AnswerDialogs(click, DialogResult.Yes)
        Assert.Single(seen)
        Assert.Equal("True", Scalar("SELECT Archive FROM FinancialYear WHERE FinancialID=1").ToString)
        AnswerDialogs(click, DialogResult.Yes)
        Assert.Equal("False", Scalar("SELECT Archive FROM FinancialYear WHERE FinancialID=1").ToString)
        frm.Close()
    End Sub

    ''' <summary>Saving the setup writes the year's name and marks the setup done; the old values are put back.</summary>
    <Fact>
    Public Sub SetupSavesTheYearAndMarksTheSetupDone()
        Dim frm As New FrmSettingSetup
        frm.Show()
        frm.TxtFinicialName.Text = "2026 A"
        frm.TxtPassword.Text = "1234"
        frm.TxtConfirmPassword.Text = "1234"
        Try
            AnswerDialogs(Sub() frm.BtnSave.PerformClick(), DialogResult.Yes)
            Assert.Equal("2026 A", Scalar("SELECT FinancialName FROM FinancialYear WHERE FinancialID=1").ToString)
            Assert.Equal(1, CInt(Scalar("SELECT ShowSetup FROM SettingSystem")))
            Assert.True(frm.IsDisposed)
        Finally
            Scalar("UPDATE FinancialYear SET FinancialName=N'2026' WHERE FinancialID=1")
            Scalar("UPDATE SettingSystem SET ShowSetup=0")
            Scalar("UPDATE UsersData SET UserPassword=N'' WHERE UserID=1")
        End Try
    End Sub

    ''' <summary>A setup whose password is not confirmed is refused and writes nothing.</summary>
    <Fact>
    Public Sub SetupWithUnconfirmedPasswordIsRefused()
        Dim frm As New FrmSettingSetup
        frm.Show()
        frm.TxtFinicialName.Text = "2026 B"
        frm.TxtPassword.Text = "1234"
        frm.TxtConfirmPassword.Text = "4321"
        Dim seen = AnswerDialogs(Sub() frm.BtnSave.PerformClick())
        Assert.Single(seen)
        Assert.Equal("2026", Scalar("SELECT FinancialName FROM FinancialYear WHERE FinancialID=1").ToString)
        frm.Close()
    End Sub

    ''' <summary>The balance transfer carries a balance sheet account's balance of the chosen database into
    ''' the opening balance of this year.</summary>
    <Fact>
    Public Sub TransferBalanceCarriesTheBalanceIntoTheOpeningBalance()
        Scalar("UPDATE AccountBalance SET StartDebit=0, StartCredit=0, BalanceDebit=500, BalanceCredit=0 WHERE AccID=N'1' AND BranchID=1")
        Try
            Dim frm As New FrmTransferBalance
            AnswerDialogs(Sub() frm.Show())
            frm.ListBoxNameDataBase.Items.Add(Classes.DBName)
            frm.ListBoxNameDataBase.SelectedIndex = 0
            frm.ComboBox1.SelectedIndex = 1
            frm.CmbBranchName.SelectedValue = 1
            Dim seen = AnswerDialogs(Sub() frm.BtnSave.PerformClick(), DialogResult.Yes)
            Assert.Equal(2, seen.Count)
            Assert.Equal(500D, CDec(Scalar("SELECT StartDebit FROM AccountBalance WHERE AccID=N'1' AND BranchID=1")))
            frm.Close()
        Finally
            Scalar("UPDATE AccountBalance SET StartDebit=0, StartCredit=0, BalanceDebit=0, BalanceCredit=0 WHERE AccID=N'1' AND BranchID=1")
        End Try
    End Sub
End Class
