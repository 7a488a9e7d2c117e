Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The FilesManager part: users and groups with their permissions, the backup, deleting
''' documents with their journal entries, the close of a financial year, attendance from the device
''' stand-in. The screens run against the SQL Server replacement (SQL_PORT, default 1433) in branch
''' 1, year 1 of the seed; the session values are set again before each test.
''' </summary>
Public Class FilesManagerTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test method, so SignIn runs once before
    ''' each test, while the FreshDatabase fixture is created once and shared by all tests of the
    ''' class.
    ''' </summary>
    Public Sub New()
        SignIn()
    End Sub

    ''' <summary>What a user's pick in a list raises.</summary>
    Private Shared Sub Commit(Cmb As ComboBox, Value As Object)
        Cmb.SelectedValue = Value
        ' Setting SelectedValue from code raises SelectedValueChanged but not
        ' SelectionChangeCommitted, which WinForms raises only for a user's pick, so the protected
        ' OnSelectionChangeCommitted is found by reflection and invoked with empty event arguments
        ' to run the handlers the screen wires to that event.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Cmb, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Polls Done every 20 ms and pumps the message loop with DoEvents between polls, so timers and
    ''' callbacks queued on the UI thread can progress while the test waits; with the default 60
    ''' seconds it gives up after about 3000 polls and returns silently, so callers must assert the
    ''' outcome themselves.
    ''' </summary>
    Private Shared Sub WaitFor(Done As Func(Of Boolean), Optional Seconds As Integer = 60)
        ' The deadline is taken once, so time spent inside Done and DoEvents counts against the
        ' limit.
        Dim Until = DateTime.Now.AddSeconds(Seconds)
        While Not Done() AndAlso DateTime.Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Builds a group with the screen, then a user in that group, then opens the users screen as
    ''' that user; each step reads back what the previous one saved, so the order cannot change.
    ''' </summary>
    <Fact>
    Public Sub UserWithAGroupGetsItsBranchPermissionsAndIsLimitedByThem()
        ' The screens' permissions: section 1 with the users screen's new (91) and edit (92).
        If CInt(Scalar("Select Count(*) from PermissionsList where PermissionsCode=91")) = 0 Then
            ' Inserted only when code 91 is absent, so reruns against the same database add no
            ' duplicate rows; PerParent '1' puts codes 91 and 92 under section 1, and the tree
            ' lookups below use the keys Node1 and Node91.
            Scalar("Insert into PermissionsList (TypeO,PermissionsCode,PerName,PerNameEng,PerParent) Values (1,1,N'الملفات','Files','0'),(1,91,N'جديد','New','1'),(1,92,N'تعديل','Edit','1')")
        End If
        Classes.UserLoginID = "1"
        ' Ticks is currently 18 digits long, so Substring(10) keeps the last 8, the fast-changing
        ' digits, making the group and user names differ from run to run.
        Dim Stamp = DateTime.Now.Ticks.ToString.Substring(10)

        ' A group with section 1 and edit, but not new.
        Dim GroupNo As String = ""
        ' Messages holds what the dialogs raised inside the action; an empty list is taken to mean
        ' the save went through without any prompt or error.
        Dim Messages = AnswerDialogs(Sub()
                                         Using Frm As New FilesManager.FrmUsersGroups
                                             Frm.Show()
                                             Application.DoEvents()
                                             Find(Of Button)(Frm, "BtnNew").PerformClick()
                                             ' The number is read right after BtnNew, before
                                             ' saving, and is later used to look up both the group
                                             ' row and the user's group.
                                             GroupNo = Find(Of TextBox)(Frm, "TxtUserNo").Text
                                             Find(Of TextBox)(Frm, "TxtUserGArb").Text = "مجموعة " & Stamp
                                             Dim Tree = Find(Of TreeView)(Frm, "TreeView1")
                                             ' The group shown before (the seed's, with every right) left its ticks.
                                             Tree.Nodes.Find("Node1", True)(0).Checked = False
                                             Tree.Nodes.Find("Node1", True)(0).Checked = True
                                             Tree.Nodes.Find("Node91", True)(0).Checked = False
                                             Find(Of Button)(Frm, "BtnSave").PerformClick()
                                         End Using
                                     End Sub)
        Assert.Empty(Messages)
        ' The permission string is indexed by code minus one: index 0 is code 1 and must be "1";
        ' Substring(90, 2) covers codes 91 and 92, expected "01", meaning new is off and edit is
        ' on.
        Dim GroupPer = Scalar("Select PermssisonString from UsersGroups where GroupUserNo=@p0", GroupNo).ToString
        Assert.Equal("1", GroupPer.Substring(0, 1))
        Assert.Equal("01", GroupPer.Substring(90, 2))

        ' A user of that group in branch 1.
        Dim UserNo As String = ""
        Messages = AnswerDialogs(Sub()
                                     Using Frm As New FilesManager.FrmPermissionsUsers
                                         Frm.Show()
                                         Application.DoEvents()
                                         Find(Of Button)(Frm, "BtnNew").PerformClick()
                                         UserNo = Find(Of TextBox)(Frm, "TxtUserNo").Text
                                         Find(Of TextBox)(Frm, "TxtUserArb").Text = "مستخدم " & Stamp
                                         Find(Of TextBox)(Frm, "TxtPassword").Text = "pw" & Stamp
                                         Find(Of TextBox)(Frm, "TxtConfirmPassword").Text = "pw" & Stamp
                                         ' The group is picked through Commit so the screen's
                                         ' committed-selection handler runs as it would for a
                                         ' mouse pick; the check below expects the user's branch
                                         ' row to carry exactly the group's permission string.
                                         Commit(Find(Of ComboBox)(Frm, "CmbGroupName"), CInt(GroupNo))
                                         Find(Of Button)(Frm, "BtnSave").PerformClick()
                                     End Using
                                 End Sub)
        Assert.Empty(Messages)
        Assert.Equal(1, CInt(Scalar("Select TypeUser from UsersData where UserID=@p0", UserNo)))
        ' The user's row for branch 1 must hold a copy of the group's string, matched on both
        ' UserID and UserGroupID.
        Assert.Equal(GroupPer, Scalar("Select PermssisonString from UserDataPermission where UserID=@p0 and BranchID=1 and UserGroupID=@p1", UserNo, GroupNo).ToString)

        ' Signed in as that user, the users screen offers edit but not new, and lists no super user.
        Classes.UserLoginID = UserNo
        Try
            Using Frm As New FilesManager.FrmPermissionsUsers
                Frm.Show()
                Application.DoEvents()
                Assert.False(Find(Of Button)(Frm, "BtnNew").Enabled)
                Assert.True(Find(Of Button)(Frm, "BtnEdit").Enabled)
                ' The list's items are DataRowView, so each row's UserID column is read to collect
                ' the ids shown.
                Dim Listed = Find(Of ListBox)(Frm, "LisBSearch").Items.Cast(Of Object).Select(Function(I) CType(I, DataRowView)("UserID").ToString).ToList
                Assert.Contains(UserNo, Listed)
                ' User 1, the seed's super user, must be hidden from a user who is limited by a
                ' group.
                Assert.DoesNotContain("1", Listed)
            End Using
        Finally
            Classes.UserLoginID = "1"
        End Try
    End Sub

    ''' <summary>The users screen ticks only the accounts of the user shown, not those of the user shown before, and
    ''' colours each account by its final account.</summary>
    <Fact>
    Public Sub AccountTreeShowsOnlyTheAccountsOfTheUserShown()
        ' Each run deletes and reinserts both users, so the test does not depend on rows left by
        ' an earlier run.
        Classes.UserLoginID = "1"
        ' Each pair is a user id and its account list, written comma-terminated, as the
        ' PermssisonStringAcc column holds it.
        For Each U In {({"9301", "1101,"}), ({"9302", "1102,"})}
            Scalar("Delete from UsersData where UserID=@p0", U(0))
            Scalar("Delete from UserDataPermission where UserID=@p0", U(0))
            Scalar("Insert into UsersData (UserID,UserName,UserPassword,DiscountCash,DiscountCredit,NoActive,Notes,TypeUser,MinuteWait,UserDocPassword,UserMobileNo) Values (@p0,@p1,N'',0,0,'False',N'',1,0,N'',N'')", U(0), "acc" & U(0))
            ' REPLICATE(N'1', 2000) gives the user a string of 2000 ones, that is every screen
            ' permission on, so only the account list differs between the two users.
            Scalar("Insert into UserDataPermission (UserID,BranchID,PermssisonString,SalesmanID,PermssisonStringAcc,CostCenterID,WareHouseID,CashierID,BranchFromID,WarehouseFromID,UserGroupID) Values (@p0,1,REPLICATE(N'1',2000),0,@p1,0,2,0,1,2,1)", U(0), U(1))
        Next
        Dim Messages = AnswerDialogs(Sub()
                                         Using Frm As New FilesManager.FrmPermissionsUsers
                                             Frm.Show()
                                             Application.DoEvents()
                                             Dim List = Find(Of ListBox)(Frm, "LisBSearch")
                                             Dim Tree = Find(Of TreeView)(Frm, "TreeViewAccount")
                                             For Each UserNo In {"9301", "9302"}
                                                 ' Setting SelectedIndex from code raises
                                                 ' SelectedIndexChanged, so the screen loads each
                                                 ' user in turn, 9301 and then 9302; if a user were
                                                 ' not listed, FindIndex would return -1 and clear
                                                 ' the selection instead.
                                                 List.SelectedIndex = List.Items.Cast(Of DataRowView).ToList.FindIndex(Function(R) R("UserID").ToString = UserNo)
                                                 Application.DoEvents()
                                             Next
                                             ' After switching from 9301 to 9302, account 1101,
                                             ' ticked for the first user only, must now be
                                             ' unticked, which shows the ticks are reset rather
                                             ' than added to.
                                             Assert.False(Tree.Nodes.Find("1101", True)(0).Checked)
                                             Assert.True(Tree.Nodes.Find("1102", True)(0).Checked)
                                             ' Colours are checked on two accounts from different
                                             ' main groups, 1101 and 4101, each expected to carry
                                             ' the colour of its own final account.
                                             Assert.Equal(Drawing.Color.DarkGreen, Tree.Nodes.Find("1101", True)(0).ForeColor)
                                             Assert.Equal(Drawing.Color.Black, Tree.Nodes.Find("4101", True)(0).ForeColor)
                                         End Using
                                     End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>The users screen masks the document password of the user shown, as it does the password.</summary>
    <Fact>
    Public Sub UsersScreenMasksTheDocumentPassword()
        Classes.UserLoginID = "1"
        Using Frm As New FilesManager.FrmPermissionsUsers
            Frm.Show()
            Application.DoEvents()
            ' Checks the document password box, TxtPassEdit, rather than the login password box.
            Assert.Equal("*"c, Find(Of TextBox)(Frm, "TxtPassEdit").PasswordChar)
        End Using
    End Sub

    <Fact>
    Public Sub BackupWritesTheDatabaseToAFileInTheFolder()
        ' A fresh folder under the temp path, named with the current ticks, so the file count
        ' below sees only this run's backup.
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), "FilesManagerBackup" & DateTime.Now.Ticks)
        IO.Directory.CreateDirectory(Folder)
        Using Frm As New FilesManager.FrmProgressBackup
            Frm.TR = "_"
            Frm.PathBackup = Folder
            Frm.Show()
            ' The form works while it stays shown; the wait ends when it is disposed or hidden, or
            ' after 60 seconds.
            WaitFor(Function() Frm.IsDisposed OrElse Not Frm.Visible)
        End Using
        ' The backup file name starts with the database name and a '#'; Assert.Single then
        ' requires exactly one such file, and the length check rules out an empty one.
        Dim Files = IO.Directory.GetFiles(Folder, Classes.DBName & "#*.bak")
        Assert.Single(Files)
        Assert.True(New IO.FileInfo(Files(0)).Length > 0)
        ' The recursive delete removes the folder together with the backup file inside it.
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' The journal entry is tied to the document only by its details: DocNo holds the document code
    ''' and GaneralType 9 matches the document's FrmValue 9.
    ''' </summary>
    <Fact>
    Public Sub DeletingADocumentDeletesItsJournalEntryWithIt()
        Classes.UserLoginID = "1"
        ' Max plus one gives a code not yet used; isnull makes it 1 when the table is empty.
        Dim Code = CInt(Scalar("Select isnull(Max(InvoiceCode),0)+1 from AllInvoices"))
        Dim MoveID = CInt(Scalar("Select isnull(Max(MoveID),0)+1 from MoveGaid"))
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,DateGr,FrmValue,NetInv) Values (@p0,@p0,1,1,'2031/07/15',9,115)", Code)
        ' A document of the next day, outside the dates chosen.
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,DateGr,FrmValue,NetInv) Values (@p0,@p0,1,1,'2031/07/16',9,50)", Code + 1)
        Scalar("Insert into AllInvoicesDetails (InvoiceCode,ItemID,Quantity) Values (@p0,1,1)", Code)
        ' Header totals of 115 on each side match the two detail lines below: 115 debit on account
        ' 101 and 115 credit on account 401.
        Scalar("Insert into MoveGaid (MoveID,MoveCode,BranchID,DateGr,DebitGaid,CreditGaid,FinancialID,Done) Values (@p0,@p0,1,'2031/07/15',115,115,1,1)", MoveID)
        Scalar("Insert into MoveGaidDetails (MovementID,AccID,DocNo,DateGr,DebitLocal,CreditLocal,GaneralType) Values (@p0,'101',@p1,'2031/07/15',115,0,9),(@p0,'401',@p1,'2031/07/15',0,115,9)", MoveID, Code)

        Dim Messages = AnswerDialogs(Sub()
                                         Using Frm As New FilesManager.FrmReportOfDeleteDoc
                                             Frm.Show()
                                             Application.DoEvents()
                                             ' The date controls are found as Control and set
                                             ' through Text, which every control has, so the test
                                             ' holds whatever kind of date control the screen
                                             ' uses.
                                             Find(Of Control)(Frm, "DTFrom").Text = "2031/07/15"
                                             Find(Of Control)(Frm, "DTTo").Text = "2031/07/15"
                                             Find(Of Button)(Frm, "BtnShow").PerformClick()
                                             Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
                                             ' IsNewRow skips the grid's empty entry row, whose
                                             ' InvoiceCode cell has no value to convert.
                                             Dim Listed = Grid.Rows.Cast(Of DataGridViewRow).Where(Function(R) Not R.IsNewRow).Select(Function(R) CInt(R.Cells("InvoiceCode").Value)).ToList
                                             Assert.Contains(Code, Listed)
                                             Assert.DoesNotContain(Code + 1, Listed)
                                             Find(Of Button)(Frm, "BtnDelete").PerformClick()
                                         End Using
                                     End Sub, DialogResult.Yes)
        Assert.Single(Messages)
        Assert.Equal(0, CInt(Scalar("Select Count(*) from AllInvoices where InvoiceCode=@p0", Code)))
        Assert.Equal(0, CInt(Scalar("Select Count(*) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
        Assert.Equal(0, CInt(Scalar("Select Count(*) from MoveGaid where MoveID=@p0", MoveID)))
        Assert.Equal(0, CInt(Scalar("Select Count(*) from MoveGaidDetails where MovementID=@p0", MoveID)))
        ' The next day's document must survive the delete; the test then removes it itself, since
        ' the screen leaves it.
        Assert.Equal(1, CInt(Scalar("Select Count(*) from AllInvoices where InvoiceCode=@p0", Code + 1)))
        Scalar("Delete from AllInvoices where InvoiceCode=@p0", Code + 1)
    End Sub

    ''' <summary>
    ''' The year close as the progress screen runs it (CloseYear), step by step: the new database from
    ''' the open script beside the program, the copies, the profit carried. CloseYear itself ends in
    ''' Application.Restart and switches the program's NameDB, so the test leaves those two out.
    ''' </summary>
    <Fact>
    Public Sub ClosingAYearCarriesTheBalancesIntoTheNewYear()
        ' build.sh puts the open script beside the program; the code looks for it beside the running exe.
        Dim Built = IO.Directory.GetFiles(IO.Path.GetDirectoryName(GetType(FilesManagerTests).Assembly.Location), "Script*Open.sql")(0)
        ' Application.StartupPath is the directory of the process running the tests, which may
        ' differ from the test assembly's folder, so the script is copied there and the copy is
        ' removed in Finally only if one was made.
        Dim Script = IO.Path.Combine(Application.StartupPath, IO.Path.GetFileName(Built))
        If Script <> Built Then IO.File.Copy(Built, Script, True)
        ' A balance account (MainFinalAccount 2) with an opening and a movement, and a revenue account.
        For Each Acc In {({"1901", "2"}), ({"4901", "0"})}
            Scalar("Delete from TreeAccount where AccID=@p0", Acc(0))
            Scalar("Delete from AccountBalance where AccID=@p0", Acc(0))
            Scalar("Insert into TreeAccount (AccID,AccName,AccNameEng,MainAccountNo,LevelAccount,MainOrSub,MainFinalAccount) Values (@p0,@p0,@p0,'1',2,1,@p1)", Acc(0), Acc(1))
        Next
        ' 1901 opens at 100 debit and moves 250 debit against 70 credit, so its closing balance is
        ' 100 + 250 - 70 = 280 debit.
        Scalar("Insert into AccountBalance (AccID,MainAccountNo,BranchID,FinancialID,StartDebit,StartCredit,BalanceDebit,BalanceCredit) Values ('1901','1',1,1,100,0,250,70)")
        Scalar("Insert into AccountBalance (AccID,MainAccountNo,BranchID,FinancialID,StartDebit,StartCredit,BalanceDebit,BalanceCredit) Values ('4901','4',1,1,0,0,0,500)")
        ' The last digits of the ticks make a database name not used by earlier runs; the same
        ' value is also passed as PathBackup.
        Dim NewDb = "Year_" & DateTime.Now.Ticks.ToString.Substring(8)
        ' A VB module compiles to a type whose fields are shared, so
        ' GetField(...).SetValue(Nothing, ...) sets them with no instance; the first date is later
        ' expected as the new year's BeginingFYGr.
        Dim FilesModule = GetType(FilesManager.FrmProgressBackup).Assembly.GetType("FilesManager.ModFilesvb")
        FilesModule.GetField("DFN").SetValue(Nothing, "2027/01/01")
        FilesModule.GetField("DTN").SetValue(Nothing, "2027/12/31")
        Try
            Using Frm As New FilesManager.FrmProgressBackup
                Frm.TR = "C"
                Frm.BS = "True"
                Frm.PathBackup = NewDb
                ' Only the steps themselves are called, one after another on the same form
                ' instance.
                Frm.GETDTBAS(NewDb)
                Frm.ScriptOpen()
                Frm.TransferData()
                Frm.TransferProfit()
            End Using
        Finally
            If Script <> Built Then IO.File.Delete(Script)
        End Try
        ' Replacing {db} with [NewDb].dbo. turns each query into a three-part name, so the new
        ' database is read over the current connection; for example {db}FinancialYear becomes
        ' [Year_…].dbo.FinancialYear.
        Dim InNew = Function(Sql As String) Scalar(Sql.Replace("{db}", "[" & NewDb & "].dbo."))
        Try
            Assert.Equal("2027/01/01", CDate(InNew("Select BeginingFYGr from {db}FinancialYear where FinancialID=1")).ToString("yyyy/MM/dd"))
            Assert.Equal(NewDb, InNew("Select FinancialName from {db}FinancialYear where FinancialID=1").ToString)
            ' 100 + 250 debit against 70 credit: 280 opening debit, no movement yet.
            Assert.Equal(280D, CDec(InNew("Select StartDebit from {db}AccountBalance where AccID='1901' and BranchID=1")))
            ' A zero sum of StartCredit, BalanceDebit and BalanceCredit means the 280 was carried
            ' as debit opening only, with no movement copied into the new year.
            Assert.Equal(0D, CDec(InNew("Select StartCredit+BalanceDebit+BalanceCredit from {db}AccountBalance where AccID='1901' and BranchID=1")))
            ' The revenue account starts the new year at nothing.
            Assert.Equal(0D, CDec(InNew("Select StartDebit+StartCredit+BalanceDebit+BalanceCredit from {db}AccountBalance where AccID='4901' and BranchID=1")))
            Assert.NotNull(InNew("Select UserID from {db}UsersData where UserID=1"))
        Finally
            ' Dropped in Finally, so a failed assertion does not leave the new database behind.
            Scalar("DROP DATABASE [" & NewDb & "]")
        End Try
    End Sub

    <Fact>
    Public Sub YearCloseRefusesTheNameOfADatabaseThatExists()
        ' Offers the name of the database in use, which is sure to exist.
        Dim Messages = AnswerDialogs(Sub()
                                         Using Frm As New FilesManager.FrmStartCloseFinancialYearInformation
                                             Frm.Show()
                                             Application.DoEvents()
                                             Find(Of TextBox)(Frm, "TxtFinicialName").Text = Classes.DBName
                                             Find(Of Button)(Frm, "BtnOk").PerformClick()
                                             ' Refused: the screen stays open and no progress window follows.
                                             Assert.False(Frm.IsDisposed)
                                             ' The screen is expected to stay open and to open no
                                             ' progress window, so the close never starts.
                                             Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(F) TypeOf F Is FilesManager.FrmProgressBackup)
                                         End Using
                                     End Sub)
        ' Exactly one dialog is expected: the refusal.
        Assert.Single(Messages)
    End Sub

    ''' <summary>The year close takes a new name that differs from an existing database only where it has an underscore.</summary>
    <Fact>
    Public Sub YearCloseTakesANameWithAnUnderscore()
        ' CloseX<stamp> exists and Close_<stamp> is offered; the two differ only where the
        ' underscore stands, and in SQL LIKE an underscore matches any single character, yet the
        ' name must be accepted.
        Dim Stamp = DateTime.Now.Ticks.ToString.Substring(8)
        Scalar("CREATE DATABASE [CloseX" & Stamp & "]")
        Try
            Dim Accepted As Boolean
            Dim Messages = AnswerDialogs(Sub()
                                             Using Frm As New FilesManager.FrmStartCloseFinancialYearInformation
                                                 Frm.Show()
                                                 Application.DoEvents()
                                                 Find(Of TextBox)(Frm, "TxtFinicialName").Text = "Close_" & Stamp
                                                 ' Validations is called directly and its Boolean
                                                 ' result kept, so the close itself never starts.
                                                 Accepted = Frm.Validations()
                                             End Using
                                         End Sub)
            Assert.Empty(Messages)
            Assert.True(Accepted)
        Finally
            Scalar("DROP DATABASE [CloseX" & Stamp & "]")
        End Try
    End Sub

    ''' <summary>The attendance screen with the device at this machine and the days 2031/07/20 to 2031/07/21 chosen;
    ''' Body works it, and the messages it shows are answered and returned.</summary>
    Private Function OnAttendance(Body As Action(Of FilesManager.FrmAttendanceNotes)) As List(Of String)
        ' Sets the device address to the loopback address and the date range to
        ' 2031/07/20–2031/07/21 before Body runs, then returns the dialog texts that arose.
        Return AnswerDialogs(Sub()
                                 Using Frm As New FilesManager.FrmAttendanceNotes
                                     Frm.Show()
                                     Application.DoEvents()
                                     Find(Of TextBox)(Frm, "TxtIPAddress").Text = "127.0.0.1"
                                     Find(Of Control)(Frm, "DtOrderFrom").Text = "2031/07/20"
                                     Find(Of Control)(Frm, "DtOrderTo").Text = "2031/07/21"
                                     Body(Frm)
                                 End Using
                             End Sub)
    End Function

    <Fact>
    Public Sub AttendanceFromTheDeviceIsSavedForTheDaysChosen()
        Dim Punches = IO.Path.Combine(IO.Path.GetTempPath(), "punches" & DateTime.Now.Ticks & ".txt")
        ' Three punches for 9101: two on 2031-07-20, inside the range, and one on 2031-08-01,
        ' outside it, so two rows are expected; the 16:02 punch has status 1 and must be saved
        ' with Type 1.
        IO.File.WriteAllText(Punches, "Pin,Time,Status" & vbLf & "9101,2031-07-20 08:01:00,0" & vbLf & "9101,2031-07-20 16:02:00,1" & vbLf & "9101,2031-08-01 08:00:00,0" & vbLf)
        ' The file path is passed through the environment variable ATTENDANCE_PUNCHES for the
        ' device read that follows.
        Environment.SetEnvironmentVariable("ATTENDANCE_PUNCHES", Punches)
        Scalar("Delete from AttendanceEmployessAutomated where EmployeeCode='9101'")
        Dim Messages = OnAttendance(Sub(Frm)
                                        Dim Read = Find(Of Button)(Frm, "BtnReadItem")
                                        Read.PerformClick()
                                        ' The read button is disabled while the read runs; its
                                        ' return to Enabled is taken as the end of the read.
                                        WaitFor(Function() Read.Enabled)
                                    End Sub)
        IO.File.Delete(Punches)
        Assert.Single(Messages)
        Assert.Equal(2, CInt(Scalar("Select Count(*) from AttendanceEmployessAutomated where EmployeeCode='9101'")))
        Assert.Equal(1, CInt(Scalar("Select Count(*) from AttendanceEmployessAutomated where EmployeeCode='9101' and TimeInsert='16:02:00' and Type=1")))
    End Sub

    ''' <summary>A text export with no punch in the days chosen reports nothing; after a read from the device, a text
    ''' export is still imported and saved.</summary>
    <Fact>
    Public Sub AttendanceTextFileIsImportedAfterADeviceRead()
        Dim Punches = IO.Path.Combine(IO.Path.GetTempPath(), "punches" & DateTime.Now.Ticks & ".txt")
        ' Employee 9201 gets one punch inside the range for the device read.
        IO.File.WriteAllText(Punches, "Pin,Time,Status" & vbLf & "9201,2031-07-20 08:01:00,0" & vbLf)
        Dim Export = IO.Path.Combine(IO.Path.GetTempPath(), "export" & DateTime.Now.Ticks & ".txt")
        Environment.SetEnvironmentVariable("ATTENDANCE_PUNCHES", Punches)
        Scalar("Delete from AttendanceEmployessAutomated where EmployeeCode in ('9201','9202')")
        Dim Messages = OnAttendance(Sub(Frm)
                                        ' The first export only has a punch on 2031/08/01, outside
                                        ' the range, so this import is expected to save nothing
                                        ' and show no message.
                                        IO.File.WriteAllText(Export, "9202 2031/08/01 08:00:00 1" & vbLf)
                                        Find(Of Control)(Frm, "TxtPath").Text = Export
                                        Frm.ReadFileSql()
                                        Dim Read = Find(Of Button)(Frm, "BtnReadItem")
                                        Read.PerformClick()
                                        WaitFor(Function() Read.Enabled)
                                        ' The second export has two punches inside the range for
                                        ' 9202; the second line carries an extra field and must
                                        ' still be saved, with Type 1.
                                        IO.File.WriteAllText(Export, "9202 2031/07/20 08:00:00 1" & vbLf & "9202 2031/07/20 16:00:00 1 1" & vbLf)
                                        Find(Of Control)(Frm, "TxtPath").Text = Export
                                        Frm.ReadFileSql()
                                    End Sub)
        IO.File.Delete(Punches)
        IO.File.Delete(Export)
        ' The device's transfer and the second file's.
        Assert.Equal(2, Messages.Count)
        Assert.Equal(1, CInt(Scalar("Select Count(*) from AttendanceEmployessAutomated where EmployeeCode='9201'")))
        Assert.Equal(2, CInt(Scalar("Select Count(*) from AttendanceEmployessAutomated where EmployeeCode='9202'")))
        Assert.Equal(1, CInt(Scalar("Select Count(*) from AttendanceEmployessAutomated where EmployeeCode='9202' and TimeInsert='16:00:00' and Type=1")))
    End Sub

    ''' <summary>A text export whose punch can't be saved (after a first import, the attendance database setting names
    ''' no database) is reported with none transferred.</summary>
    <Fact>
    Public Sub AttendanceThatIsNotSavedIsNotCountedAsTransferred()
        Dim Export = IO.Path.Combine(IO.Path.GetTempPath(), "export" & DateTime.Now.Ticks & ".txt")
        Dim Messages = OnAttendance(Sub(Frm)
                                        IO.File.WriteAllText(Export, "9302 2031/08/01 08:00:00 1" & vbLf)
                                        Find(Of Control)(Frm, "TxtPath").Text = Export
                                        Frm.ReadFileSql()
                                        ' After the first import, DBAttandance is set to a name
                                        ' that is not a database, so the next import cannot save;
                                        ' Finally sets it back to empty so later tests see the
                                        ' usual setting.
                                        Classes.ClsClasses.SetCommCurrentUserVar(Classes.ClsClasses.GetApplicationName, "DBAttandance", "NoAttendanceDb")
                                        Try
                                            ' This punch falls inside the range, so it is read but
                                            ' cannot be saved.
                                            IO.File.WriteAllText(Export, "9302 2031/07/20 08:00:00 1" & vbLf)
                                            Frm.ReadFileSql()
                                        Finally
                                            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ClsClasses.GetApplicationName, "DBAttandance", "")
                                        End Try
                                    End Sub)
        IO.File.Delete(Export)
        ' Only one message is expected, from the second import, and its text must end with a count
        ' of 0 transferred.
        Assert.EndsWith(" : 0", Assert.Single(Messages))
    End Sub

    <Fact>
    Public Sub PrintingTheUsersShowsThemInTheReportWindow()
        Classes.UserLoginID = "1"
        Using Frm As New FilesManager.FrmPermissionsUsers
            Frm.Show()
            Application.DoEvents()
            Find(Of Button)(Frm, "BtnPrint").PerformClick()
            Application.DoEvents()
            ' Single requires exactly one report window open; Finally closes it, since it is not
            ' inside a Using block.
            Dim Report = Application.OpenForms.OfType(Of Reports.FrmMainReport).Single()
            Try
                Assert.Contains("Report: UsersData", ReportText(Report))
                Dim Grid = ReportGrid(Report)
                ' The grid's rows, without the entry row, must match the UsersData row count, so
                ' every user is printed.
                Assert.Equal(CInt(Scalar("Select Count(*) from UsersData")), Grid.Rows.Cast(Of DataGridViewRow).Count(Function(R) Not R.IsNewRow))
            Finally
                Report.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Opens the maintenance screen (FrmUpdateSetting, the menu's Mant File, Update File), lets Setup fill its boxes, clicks
    ''' the button and answers Yes to what it asks; the texts of its boxes.</summary>
    Private Shared Function RunMaintenance(Button As String, Setup As Action(Of Form)) As List(Of String)
        ' Every dialog is answered Yes, so confirmations go through; the returned list holds their
        ' texts.
        Return AnswerDialogs(Sub()
                                 Using Frm As New FilesManager.FrmUpdateSetting
                                     Frm.Show()
                                     Application.DoEvents()
                                     Setup(Frm)
                                     Find(Of Button)(Frm, Button).PerformClick()
                                 End Using
                             End Sub, DialogResult.Yes)
    End Function

    <Fact>
    Public Sub MaintenanceZeroesTheOpeningQuantitiesOfAWarehouse()
        MakeItem("UPQ1", 10)
        Scalar("Update Quantity set QuantityIn=7 where ItemID='UPQ1'")
        ' Warehouse 2 is picked, and the item's QuantityIn of 7 must drop to 0; two dialogs are
        ' expected.
        Dim Messages = RunMaintenance("BtnRunZeroQty", Sub(Frm) Find(Of ComboBox)(Frm, "CmbWarehouse").SelectedValue = 2)
        Assert.Equal(2, Messages.Count)
        Assert.Equal(0, CInt(Scalar("Select QuantityIn from Quantity where ItemID='UPQ1'")))
    End Sub

    <Fact>
    Public Sub MaintenanceZeroesTheOpeningBalancesOfTheBalanceSheetAccounts()
        ' Accounts 1 and 4 both start at 50 debit in branch 1; only account 1 must be zeroed,
        ' while 4 keeps its 50.
        Scalar("Update AccountBalance set StartDebit=50 where AccID in ('1','4') and BranchID=1")
        Dim Messages = RunMaintenance("BtnRunZeroBal", Sub(Frm) Find(Of ComboBox)(Frm, "CmbFininName").SelectedValue = 2)
        Assert.Equal(2, Messages.Count)
        Assert.Equal(0, CInt(Scalar("Select StartDebit from AccountBalance where AccID='1' and BranchID=1")))
        Assert.Equal(50, CInt(Scalar("Select StartDebit from AccountBalance where AccID='4' and BranchID=1")))
    End Sub

    <Fact>
    Public Sub MaintenanceZeroesTheSalesPriceOnly()
        MakeItem("UPP1", 12)
        ' Index 1 of the price list is expected to pick the sales price: UnitSalesPrice falls to 0
        ' while UnitPriceCost stays 1.
        RunMaintenance("BtnRunZeroPrice", Sub(Frm) Find(Of ComboBox)(Frm, "CmbPrice").SelectedIndex = 1)
        Assert.Equal(0, CInt(Scalar("Select UnitSalesPrice from UnitsItems where ItemID='UPP1'")))
        Assert.Equal(1, CInt(Scalar("Select UnitPriceCost from UnitsItems where ItemID='UPP1'")))
    End Sub

    <Fact>
    Public Sub MaintenanceSetsTheSalesPriceFromTheAverageCostAndAProfitPercentage()
        MakeItem("UPR1", 12)
        Scalar("Update UnitsItems set UnitPriceAverage=20 where ItemID='UPR1'")
        ' With an average cost of 20 and 15 percent profit, the sales price is expected to be 20 ×
        ' 1.15 = 23.
        RunMaintenance("BtnRunProfitPrice", Sub(Frm) Find(Of TextBox)(Frm, "TxtPerProfit").Text = "15")
        Assert.Equal(23D, CDec(Scalar("Select UnitSalesPrice from UnitsItems where ItemID='UPR1'")))
    End Sub

    <Fact>
    Public Sub MaintenanceRenumbersTheJournalEntriesInTheirOrder()
        Dim MoveID = CInt(Scalar("Select isnull(Max(MoveID),0)+1 from MoveGaid"))
        ' The later entry (MoveID+1) has the smaller code, 70 against 90, so renumbering by code
        ' order must give it the first new number.
        Scalar("Insert into MoveGaid (MoveID,MoveCode,BranchID,FinancialID) Values (@p0,90,1,1),(@p0+1,70,1,1)", MoveID)
        RunMaintenance("BtnRunGaidNo", Sub(Frm) Find(Of TextBox)(Frm, "TxtSearilNo").Text = "1000")
        Dim First = CInt(Scalar("Select MoveCode from MoveGaid where MoveID=@p0+1", MoveID))
        ' The range starts at 1000, but other entries may come before these, so only First >= 1000
        ' is checked, and the entry with code 90 must follow it directly.
        Assert.True(First >= 1000)
        Assert.Equal(First + 1, CInt(Scalar("Select MoveCode from MoveGaid where MoveID=@p0", MoveID)))
    End Sub

    <Fact>
    Public Sub MaintenanceRenumbersTheBarcodesInItemOrder()
        MakeItem("UPB1", 5)
        MakeItem("UPB2", 5)
        ' The two items are made in order UPB1 then UPB2, so their barcodes must be consecutive
        ' from 50001 upward.
        RunMaintenance("BtnRunBarcodeNo", Sub(Frm) Find(Of TextBox)(Frm, "TxtBarcodeNo").Text = "50001")
        Dim First = CLng(Scalar("Select UnitBarcode from UnitsItems where ItemID='UPB1'"))
        Assert.True(First >= 50001)
        Assert.Equal((First + 1).ToString, Scalar("Select UnitBarcode from UnitsItems where ItemID='UPB2'").ToString)
    End Sub

    <Fact>
    Public Sub MaintenanceDeletesTheJournalEntriesOfJournalType()
        Dim MoveID = CInt(Scalar("Select isnull(Max(MoveID),0)+1 from MoveGaid"))
        Scalar("Insert into MoveGaid (MoveID,MoveCode,BranchID,FinancialID) Values (@p0,@p0,1,1),(@p0+1,@p0+1,1,1)", MoveID)
        ' The first entry's details have GaneralType 16 and the second's 9; index 1 of the
        ' document types is expected to delete only the first entry.
        Scalar("Insert into MoveGaidDetails (MovementID,AccID,GaneralType,DebitLocal) Values (@p0,'1',16,10),(@p0+1,'1',9,10)", MoveID)
        RunMaintenance("BtnDelGaid", Sub(Frm) Find(Of ComboBox)(Frm, "CmbTypeDoc").SelectedIndex = 1)
        Assert.Equal(0, CInt(Scalar("Select Count(*) from MoveGaid where MoveID=@p0", MoveID)))
        Assert.Equal(0, CInt(Scalar("Select Count(*) from MoveGaidDetails where MovementID=@p0", MoveID)))
        Assert.Equal(1, CInt(Scalar("Select Count(*) from MoveGaid where MoveID=@p0+1", MoveID)))
        ' The delete is expected to leave one row in AllTransUser with TypeForm 35 and No holding
        ' the deleted MoveID as text.
        Assert.Equal(1, CInt(Scalar("Select Count(*) from AllTransUser where TypeForm=35 and No=@p0", MoveID.ToString)))
    End Sub

    <Fact>
    Public Sub MaintenanceSavesTheDateOfSalesEditsAndReadsItBack()
        Dim Shown As String = ""
        RunMaintenance("BtnDateSave", Sub(Frm)
                                          Find(Of DateTimePicker)(Frm, "DTFrom").Value = New Date(2026, 3, 4)
                                          Find(Of CheckBox)(Frm, "ChUploadXml").Checked = True
                                          ' The picker's own Text is captured after setting the
                                          ' date, so the stored date is compared in whatever
                                          ' format the picker shows under the current culture.
                                          Shown = Find(Of DateTimePicker)(Frm, "DTFrom").Text
                                      End Sub)
        Assert.Equal(Shown, Scalar("Select DateEditSales from FinancialYear where FinancialID=1").ToString)
        ' The check box ChUploadXml is expected to be saved in the ClearnanceZacat column of
        ' FinancialYear.
        Assert.True(CBool(Scalar("Select ClearnanceZacat from FinancialYear where FinancialID=1")))
        Using Frm As New FilesManager.FrmUpdateSetting
            Frm.Show()
            Application.DoEvents()
            ' A fresh screen must load the saved date and check box back.
            Assert.Equal(New Date(2026, 3, 4), Find(Of DateTimePicker)(Frm, "DTFrom").Value.Date)
            Assert.True(Find(Of CheckBox)(Frm, "ChUploadXml").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub MaintenanceTurnsTheInvoicesQrImagesIntoText()
        Dim Code = CInt(Scalar("Select isnull(Max(InvoiceCode),0)+1 from AllInvoices"))
        ' The QR text is built by ClsTLV, drawn as an image and turned into bytes; only the image
        ' is stored, and InvQrCode starts empty.
        Dim Text = Classes.ClsTLV.ToBase64QrString("شركة", "300000000000003", "2026-05-10T10:00:00Z", "115.00", "15.00")
        Dim Image As Byte()
        Using Bmp = Classes.ClsTLV.Base64TLV_ToQrImage(Text)
            Image = Classes.ClsTLV.ImageToBytes(Bmp)
        End Using
        Scalar("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,DateGr,FrmValue,NetInv,QrCode,InvQrCode) Values (@p0,@p0,1,1,'2026/05/10',9,115,@p1,'')", Code, Image)
        Dim Messages = RunMaintenance("BtnQrSave", Sub(Frm)
                                                       Find(Of DateTimePicker)(Frm, "DTFrom").Value = New Date(2026, 5, 1)
                                                       Find(Of DateTimePicker)(Frm, "DTTo").Value = New Date(2026, 5, 31)
                                                   End Sub)
        ' The run must write the QR text into InvQrCode, equal to the text the image was drawn
        ' from, and set QrCode to NULL.
        Assert.Equal(2, Messages.Count)
        Assert.Equal(Text, Scalar("Select InvQrCode from AllInvoices where InvoiceCode=@p0", Code).ToString)
        Assert.True(IsDBNull(Scalar("Select QrCode from AllInvoices where InvoiceCode=@p0", Code)))
    End Sub

    <Fact>
    Public Sub MaintenanceKeepsTheMailAccountAndShowsItAgain()
        RunMaintenance("BtnGmail", Sub(Frm)
                                       Find(Of TextBox)(Frm, "TxtClientId").Text = "client-7"
                                       Find(Of TextBox)(Frm, "TxtClientSecret").Text = "secret-7"
                                   End Sub)
        ' The client id is expected in the EmailSettings row with TypeSender 0.
        Assert.Equal("client-7", Scalar("Select ClientId from EmailSettings where TypeSender=0").ToString)
        Using Frm As New FilesManager.FrmUpdateSetting
            Frm.Show()
            Application.DoEvents()
            Assert.Equal("client-7", Find(Of TextBox)(Frm, "TxtClientId").Text)
            Assert.Equal("secret-7", Find(Of TextBox)(Frm, "TxtClientSecret").Text)
        End Using
    End Sub

    ''' <summary>The screen shows its own mail sender (type 0), the one it saves, even when another sender's row comes
    ''' first; a row saved before is set aside meanwhile (type 90) and put back.</summary>
    <Fact>
    Public Sub UpdateSettingsShowTheirOwnMailSender()
        ' Type 0 rows saved before are moved to 90, and the other sender's row is inserted before
        ' the screen's own, so the screen must pick its row by type, not by order.
        Scalar("Update EmailSettings set TypeSender=90 where TypeSender=0")
        Scalar("Insert into EmailSettings (ClientId,ClientSecret,TypeSender) Values (N'other-id',N'other-secret',1),(N'own-id',N'own-secret',0)")
        Try
            Using Frm As New FilesManager.FrmUpdateSetting
                Frm.Show()
                Application.DoEvents()
                Assert.Equal("own-id", Find(Of TextBox)(Frm, "TxtClientId").Text)
                Assert.Equal("own-secret", Find(Of TextBox)(Frm, "TxtClientSecret").Text)
            End Using
        Finally
            ' Removes both inserted rows and then moves the rows set aside back to type 0.
            Scalar("Delete from EmailSettings where ClientId in (N'other-id',N'own-id')")
            Scalar("Update EmailSettings set TypeSender=0 where TypeSender=90")
        End Try
    End Sub

    Private Shared Function AllControls(Root As Control) As IEnumerable(Of Control)
        ' Depth-first: each child comes before its own descendants, so every nested control is
        ' reached; a control with no children yields an empty sequence.
        Return Root.Controls.Cast(Of Control).SelectMany(Function(C) {C}.Concat(AllControls(C)))
    End Function

    Private Shared Function ReportText(Report As Form) As String
        ' Joins the texts of every text box in the report with line feeds, so one Contains check
        ' can search all of them.
        Return String.Join(vbLf, AllControls(Report).OfType(Of TextBox).Select(Function(T) T.Text))
    End Function

    Private Shared Function ReportGrid(Report As Form) As DataGridView
        ' Single throws unless the report holds exactly one grid.
        Return AllControls(Report).OfType(Of DataGridView).Single()
    End Function
End Class
