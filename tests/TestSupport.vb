Imports System.Reflection

''' <summary>
''' What the screens' tests share: answering the message boxes a job shows (a modal box would stop the test), and
''' a query on the database the program is connected to (Classes.SqlConstring, from the registry that
''' scripts/start-services.sh writes).
''' </summary>
Public Module TestSupport
    ''' <summary>Runs a job on the UI thread; every message box it shows is read and answered with the button
    ''' given; where the job goes on after it returns (an Async handler), the screen is kept running until
    ''' done() (at most a minute). Returns the texts of the boxes, in order.</summary>
    Public Function AnswerDialogs(ByVal job As Action, Optional ByVal answer As DialogResult = DialogResult.OK,
                                  Optional ByVal done As Func(Of Boolean) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       Dim text = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                       seen.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                                       f.DialogResult = answer
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            job()
            Dim waited As New Stopwatch
            waited.Start()
            While done IsNot Nothing AndAlso Not done() AndAlso waited.ElapsedMilliseconds < 60000
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>The control of that name on the screen, wherever it sits.</summary>
    Public Function Find(Of T As Control)(Frm As Form, Name As String) As T
        Return CType(Frm.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Items of a quick-pick group (group 7, shown on the POS screens' group panel), table 5
    ''' and the POS cash box (fund 3, account 11).</summary>
    Public Sub MakeGroupItems(ParamArray Items() As Object)
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='2' and MDCode=7")) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,MNotes) values (7,N'مشروبات',N'Drinks','2',1,'0')")
            Scalar("Insert into GroupOrder (BranchID,MDCodeGroup,GroupIndex,Active) values (1,7,1,1)")
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) values (9,'5','5','8',1)")
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,MNotes,MAccID) values (3,N'صندوق المطعم',N'POS cash box','0',1,'0',11)")
        End If
        For i = 0 To Items.Length - 1 Step 2
            MakeItem(CStr(Items(i)), CDec(Items(i + 1)), 0)
            Scalar("Update Items set MDCodeGroup=7, MDCodeUnit=1 where ItemID=@p0", Items(i))
        Next
    End Sub

    ''' <summary>While the returned timer runs, Answer is run once on each visible form of type T that opens.</summary>
    Public Function WhenShown(Of T As Form)(Answer As Action(Of T)) As Timer
        Dim Done As New HashSet(Of Form)
        Dim Watch As New Timer With {.Interval = 50}
        AddHandler Watch.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of T)().ToList()
                                       If f.Visible AndAlso Done.Add(f) Then Answer(f)
                                   Next
                               End Sub
        Watch.Start()
        Return Watch
    End Function

    ''' <summary>A sub account under a root, with its balance row in branch 1, year 1.</summary>
    Public Sub EnsureAccount(AccID As String, Name As String, MainNo As String)
        If CInt(Scalar("Select Count(*) from TreeAccount where AccID=@p0", AccID)) = 0 Then
            Scalar("Insert into TreeAccount (AccID,AccName,AccNameEng,MainAccountNo,LevelAccount,MainOrSub,MainFinalAccount) Values (@p0,@p1,@p1,@p2,2,1,2)", AccID, Name, MainNo)
            Scalar("Insert into AccountBalance (AccID,MainAccountNo,BranchID,FinancialID,StartDebit,StartCredit,BalanceDebit,BalanceCredit) Values (@p0,@p1,1,1,0,0,0,0)", AccID, MainNo)
        End If
    End Sub

    ''' <summary>Every grid on the control, wherever it sits (a report viewer's tables, a screen's lists).</summary>
    Public Function GetGrids(Root As Control) As List(Of DataGridView)
        Dim Found As New List(Of DataGridView)
        For Each C As Control In Root.Controls
            If TypeOf C Is DataGridView Then Found.Add(CType(C, DataGridView))
            Found.AddRange(GetGrids(C))
        Next
        Return Found
    End Function

    ''' <summary>Runs the screen's event handler of that name (sender the screen, empty arguments).</summary>
    Public Sub Invoke(Frm As Form, Method As String)
        Frm.GetType().GetMethod(Method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(Frm, New Object() {Frm, EventArgs.Empty})
    End Sub

    ''' <summary>The MainMDI that a test class's screens open in, shown (as after the sign-in) when first asked for;
    ''' FreshDatabase closes it when the class ends.</summary>
    Public Function MainWindow() As Inventory_Account.MainMDI
        If Mdi Is Nothing OrElse Mdi.IsDisposed Then
            Mdi = New Inventory_Account.MainMDI
            AnswerDialogs(Sub() Mdi.Show())
        End If
        Return Mdi
    End Function
    Private Mdi As Inventory_Account.MainMDI

    ''' <summary>Clicks a MainMDI menu item as the user does (runs its handler on MainWindow, the screens opened before
    ''' closed) and returns the screen of type T that it opened as MainMDI's child.</summary>
    Public Function OpenFromMenu(Of T As Form)(ByVal Handler As String) As T
        For Each C In MainWindow().MdiChildren
            C.Close()
        Next
        AnswerDialogs(Sub() Invoke(Mdi, Handler))
        Application.DoEvents()
        Return Mdi.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>Closes MainWindow and its screens, answering their questions.</summary>
    Public Sub CloseMainWindow()
        If Mdi IsNot Nothing AndAlso Not Mdi.IsDisposed Then AnswerDialogs(Sub() Mdi.Close(), DialogResult.Yes)
        Mdi = Nothing
    End Sub

    ''' <summary>The session the screens' tests run in: the seed's user 1 in branch 1, year 1, on the database that
    ''' SQL_PORT (default 1433) and DB_NAME (default InventoryAccount) name, through a SQL login.</summary>
    Public Sub SignIn()
        Classes.DbPath = "127.0.0.1," & If(Environment.GetEnvironmentVariable("SQL_PORT"), "1433")
        Classes.DBName = If(Environment.GetEnvironmentVariable("DB_NAME"), "InventoryAccount")
        Classes.AppTyp = 1
        Classes.UserIdRemote = "sa"
        Classes.UserPasswordRemote = ""
        Classes.SqlConstring = "Data Source=" & Classes.DbPath & ";Initial Catalog=" & Classes.DBName & ";User ID=sa;Password=;"
        Classes.BranchID = "1"
        Classes.FinancialID = "1"
        Classes.UserLoginID = "1"
        Classes.currentLanguage = "ar-Sa"
        ' The point of sale keeps its own copy of the session, which the sign-in hands it (ModMain, FrmSignIn).
        PointOfSales.SqlConstring = Classes.SqlConstring : PointOfSales.currentLanguage = Classes.currentLanguage
        PointOfSales.UserLoginID = "1" : PointOfSales.BranchID = "1" : PointOfSales.FinancialID = "1"
    End Sub

    ''' <summary>An item of unit 1 (piece) in branch 1 selling at Price, 100 in stock in warehouse 2 (the seed's); with
    ''' CashBoxAccount, also the branch's cashier fund (MNotes '2') on that account when the branch has none.</summary>
    Public Sub MakeItem(ItemID As String, Price As Decimal, Optional CashBoxAccount As Integer? = Nothing)
        Scalar("Delete from Items where ItemID=@p0", ItemID)
        Scalar("Delete from UnitsItems where ItemID=@p0", ItemID)
        Scalar("Delete from Quantity where ItemID=@p0", ItemID)
        Scalar("Insert into Items (ItemID,ItemName,ItemNameEng,TypeItems,StatsItems) values (@p0,@p0,@p0,0,0)", ItemID)
        Scalar("Insert into UnitsItems (ItemID,UnitID,Qty,BranchID,UnitDefaut,UnitSalesPrice,UnitPriceAverage,UnitPriceCost) values (@p0,1,1,1,'True',@p1,1,1)", ItemID, Price)
        Scalar("Insert into Quantity (WareHouseID,ItemID,BranchID,QuantityAv,BatchNo) values (2,@p0,1,100,'')", ItemID)
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='1' and MDCode=1")) = 0 Then Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) values (1,N'حبة',N'Piece','1',1)")
        If CashBoxAccount.HasValue AndAlso CInt(Scalar("Select count(*) from MainData where MFrmValue='0' and MNotes='2' and MBranchID=1")) = 0 Then Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,MNotes,MAccID) values (1,N'الصندوق',N'Cash box','0',1,'2',@p0)", CashBoxAccount.Value)
    End Sub

    ''' <summary>The first column of the first row of a query on the program's database; the values are
    ''' its parameters @p0, @p1 …</summary>
    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using con As New SqlClient.SqlConnection(Classes.SqlConstring), cmd As New SqlClient.SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            con.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Sets user 1's permission of that number in branch 1 on (1) or off (0); returns the string before.</summary>
    Public Function SetPermission(No As Integer, Value As Char) As String
        Dim Before = Scalar("Select PermssisonString from UserDataPermission where UserID=1 and BranchID=1").ToString
        Dim Chars = Before.ToCharArray() : Chars(No - 1) = Value
        Scalar("Update UserDataPermission set PermssisonString=@p0 where UserID=1 and BranchID=1", New String(Chars))
        Return Before
    End Function
End Module

''' <summary>A test class that takes this fixture (Implements IClassFixture(Of FreshDatabase)) starts on the database
''' as database/create.sh makes it, whatever the classes run before it left there; when the class ends, the MainMDI its
''' screens opened in closes.</summary>
Public Class FreshDatabase
    Implements IDisposable
    Public Sub New()
        Dim root = New IO.DirectoryInfo(Environment.CurrentDirectory)
        While root IsNot Nothing AndAlso Not IO.File.Exists(IO.Path.Combine(root.FullName, "database", "create.sh"))
            root = root.Parent
        End While
        If root Is Nothing Then Throw New InvalidOperationException("database/create.sh is not above " & Environment.CurrentDirectory)
        Dim start As New ProcessStartInfo("bash", "database/create.sh") With {
            .WorkingDirectory = root.FullName, .UseShellExecute = False,
            .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Process.Start(start)
            Dim output = p.StandardOutput.ReadToEndAsync()
            Dim errors = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("database/create.sh: " & output.Result & errors)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseMainWindow()
    End Sub
End Class
