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
        Dim signIn As Timer = SignInAtStart.Answer()
        AnswerDialogs(Sub() ModMain.Main())
        t.Dispose()
        signIn.Dispose()
        Assert.Equal("0", ModMain.Tdemo)
        Assert.Contains("MuFile", menus)
        Assert.Contains("MuSystem", menus)
        Assert.Contains("FrmTask", child)
    End Sub

    ''' <summary>From the start, every item of MainMDI's menus opens its screen (a new MDI child that shows, or a
    ''' window or dialog of its own, closed here) and no screen's load throws; the backup item leaves a backup file,
    ''' and the exit item ends with MainMDI closed.</summary>
    <Fact>
    Public Sub EveryMenuItemOpensItsScreen()
        ' Left out: FrmHelp opens Help.chm through the shell (no screen of the program); FrmLogoutUser and FrmExitSystem
        ' end the session (closing MainMDI), so the walk ends with FrmExitSystem; ToolStripMenuItem5 (the menu bar's last
        ' item) keeps the designer's default name, so it names no screen and stays without a handler. The menu items
        ' whose screens are not in these files have no handler either (the list below after ToolStripMenuItem5). The
        ' actions (close the screens, English, the colour dialog, the calculator and remote-support programs) open no
        ' screen: SettingsAndActionsTests checks them.
        Dim leftOut As New List(Of String) From {"FrmHelp", "FrmLogoutUser", "FrmExitSystem", "ToolStripMenuItem5",
            "FrmCloseForm", "FrmEngLang", "FrmColorForm", "FrnCal", "Sup_Tm",
            "FrmCurrentSystem", "FrmRecordMove", "FrmSysRecord", "MinCurrentFile", "FrmBalanceCustomerCash",
            "FrmCloseCollectingItems", "FrmEditCostSalesInvoice", "FrmIncomingSalesItemsDetails",
            "FrmIncomingSalesItemsSummary", "FrmNetworkBank", "FrmProfitItemDetails", "FrmProfitItemTotal",
            "FrmReportSalesInvoiceDue", "FrmBranch", "FrmCarrierGood", "FrmCars", "FrmCostCenter", "FrmCustomerCash",
            "FrmExitEmployees", "FrmFunds", "FrmGroup", "FrmOverTimeEmp", "FrmSalesman", "FrmUnit", "FrmWarehouse",
            "FrmProviderBalance", "FrmReportPurchaseDue", "FrmReportPurchaseExpDetails", "FrmReportPurchaseExpTotal",
            "FrmReportPurchasesInvoice", "FrmReportReturnPurchases", "FrmActiveSystem", "FrmApprovedDoc",
            "FrmBachground", "FrmEmail", "FrmSettingSyn", "Su_Rus", "Sup_Ad", "FrmCardAccount",
            "FrmCostCenterBalance", "FrmGroupsAssets", "FrmLedgerDAccount", "FrmLedgerGAccount", "FrmLoessAccount",
            "FrmMoveCostCenter", "FrmReportPay", "FrmReviewBalanceAccount", "FrmReviewMoveAccount", "FrmSearchDoc",
            "FrmTradingAccount", "FrmBarcodeStock", "FrmCustomerItems", "FrmExpiredItems", "FrmIndexDetalis",
            "FrmIndexTotal", "FrmMainQty", "FrmMovementItemsDetails", "FrmMovementItemsTotal", "FrmOpenQty",
            "FrmReportTranasferQty", "FrmStockPeriod", "FrmAccountingSetting", "FrmContractDetails",
            "FrmPolicyPayment", "FrmSeetingZacat"}
        Dim failed As New List(Of String)
        Dim thrown As New List(Of String)
        Dim others As New List(Of String)
        Dim clicked As Integer = 0
        Dim exited As Boolean = False
        ' FrmBackup backs the database up into the folder the system options keep: one of the test's own.
        Dim backupDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "InventoryAccountTests-backup")
        If IO.Directory.Exists(backupDir) Then IO.Directory.Delete(backupDir, True)
        Scalar("UPDATE SettingSystem SET BackupPath=@p0", backupDir)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) thrown.Add(e.Exception.GetType().Name & ": " & e.Exception.Message)
        AddHandler Application.ThreadException, onError
        ' A screen shown with ShowDialog, or as a window of its own, is noted and closed so the walk goes on.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If f.IsMdiChild OrElse TypeOf f Is MainMDI OrElse Not f.Visible OrElse
                                           {"MessageBoxForm", "FrmPleaseWait"}.Contains(f.GetType().Name) Then Continue For
                                        others.Add(f.GetType().Name)
                                        f.DialogResult = DialogResult.Cancel
                                        f.Close()
                                    Next
                                End Sub
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim m As MainMDI = Application.OpenForms.OfType(Of MainMDI)().FirstOrDefault()
                               If m Is Nothing OrElse Not m.Visible Then Exit Sub
                               t.Stop()
                               closer.Start()
                               Try
                                   Dim leaves As New List(Of ToolStripMenuItem)
                                   Dim walk As Action(Of ToolStripItemCollection) = Nothing
                                   walk = Sub(items)
                                              For Each i In items.OfType(Of ToolStripMenuItem)()
                                                  If i.DropDownItems.Count > 0 Then walk(i.DropDownItems) Else leaves.Add(i)
                                              Next
                                          End Sub
                                   walk(m.MenuStrip1.Items)
                                   For Each item In leaves.Where(Function(i) Not leftOut.Contains(i.Name))
                                       For Each c In m.MdiChildren
                                           c.Close()
                                           c.Dispose()
                                       Next
                                       others.Clear()
                                       thrown.Clear()
                                       Dim seen = AnswerDialogs(Sub()
                                                                    item.PerformClick()
                                                                    For n = 1 To 10
                                                                        Application.DoEvents()
                                                                        Threading.Thread.Sleep(20)
                                                                    Next
                                                                End Sub)
                                       clicked += 1
                                       Dim children = m.MdiChildren.Select(Function(f) f.GetType().Name & If(f.Visible, "", " (hidden)")).ToList()
                                       If thrown.Count > 0 OrElse children.Any(Function(c) c.EndsWith("(hidden)")) OrElse children.Count + others.Count = 0 Then
                                           failed.Add(item.Name & ": opened [" & String.Join(", ", children.Concat(others)) & "] threw [" &
                                                      String.Join(" / ", thrown) & "] boxes [" & String.Join(" / ", seen) & "]")
                                       End If
                                   Next
                               Finally
                                   closer.Stop()
                                   For Each c In m.MdiChildren
                                       c.Close()
                                   Next
                                   AnswerDialogs(Sub() m.FrmExitSystem.PerformClick())
                                   exited = m.IsDisposed OrElse Not m.Visible
                                   If Not exited Then m.Close()
                               End Try
                           End Sub
        t.Start()
        Dim signIn As Timer = SignInAtStart.Answer()
        Try
            AnswerDialogs(Sub() ModMain.Main())
        Finally
            signIn.Dispose()
            t.Dispose()
            closer.Dispose()
            RemoveHandler Application.ThreadException, onError
        End Try
        Assert.True(clicked > 100, clicked & " items clicked")
        Assert.True(failed.Count = 0, String.Join(vbLf, failed))
        Assert.True(exited, "FrmExitSystem left MainMDI open")
        Assert.NotEmpty(IO.Directory.GetFiles(backupDir, "*.bak"))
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

    ''' <summary>The setup masks the administrator's password.</summary>
    <Fact>
    Public Sub SetupMasksThePassword()
        Dim frm As New FrmSettingSetup
        frm.Show()
        Assert.True(frm.TxtPassword.UseSystemPasswordChar)
        Assert.True(frm.TxtConfirmPassword.UseSystemPasswordChar)
        frm.Close()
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

    ''' <summary>A key sent for activation is refused by the activation service (the stand-in) and nothing is stored; the
    ''' information screen, which the start opens for a trial copy, still shows a trial copy with no support data.</summary>
    <Fact>
    Public Sub RefusedActivationLeavesTheInformationScreenShowingATrialCopy()
        Dim result As Object = Nothing
        Dim seen = AnswerDialogs(Sub() result = New Classes.ClsRegisteration().PostRegisteration("KEY-2", "2", "2026/01/01", "1", "Test"))
        Assert.Equal("EKey", result)
        Assert.Equal(Classes.ClsClasses.GetMsg("EnterKeyN"), seen.Single())
        Assert.Equal("", Classes.ClsClasses.GetRegValueDemo("INNorVD", "KeyInNor").ToString)
        Using frm As New FrmInformationSystem
            frm.Show()
            Application.DoEvents()
            Assert.Equal(Classes.ClsClasses.GetMsg("DemoN"), frm.LBLFileStatus.Text)
            Assert.Equal("-", frm.LBLSupport.Text)
            Assert.Equal(Classes.DBName, frm.LBLFileName.Text)
        End Using
    End Sub

    ''' <summary>Carrying the stock quantities over, with the branch the screen starts on, recounts the available
    ''' quantity from the new opening quantity and the documents.</summary>
    <Fact>
    Public Sub TransferQuantitiesRecountsTheAvailableQuantity()
        MakeItem("TQ-1", 5D)
        Dim Code As Integer = CInt(Scalar("Select IsNull(Max(InvoiceCode),9000)+1 from AllInvoices where InvoiceCode>9000"))
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,DateGr,NetInv,UserID) values (@p0,@p0,1,1,1,'2026/01/05',15,1)", Code)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,NetDetails,BatchNo,BranchID,FinancialID) values (@p0,'TQ-1',1,2,3,1,5,15,'',1,1)", Code)
        Dim frm As New FrmTransferBalance
        AnswerDialogs(Sub() frm.Show())
        frm.ListBoxNameDataBase.Items.Add(Classes.DBName)
        frm.ListBoxNameDataBase.SelectedIndex = 0
        frm.ComboBox1.SelectedIndex = 2
        AnswerDialogs(Sub() frm.BtnSave.PerformClick(), DialogResult.Yes)
        frm.Close()
        ' The 100 available become the opening quantity, and the 3 bought come on top.
        Assert.Equal(103.0, CDbl(Scalar("Select QuantityAv from Quantity where ItemID='TQ-1'")))
    End Sub

End Class
