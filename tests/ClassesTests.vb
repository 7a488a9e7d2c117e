Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Classes
Imports Xunit

''' <summary>
''' The shared class library (Classes): the connection settings, the SQL helpers, the audit trail,
''' the settings classes, the licence trial, amounts in words, messages and the e-invoice QR code. The
''' database jobs run against the SQL Server replacement (SQL_PORT, default 1433; DB_NAME) with the
''' seed's branch 1, year 1, user 1.
''' </summary>
Public Class ClassesTests
    Implements IClassFixture(Of FreshDatabase)
    ''' <summary>
    ''' If with two arguments returns the first value unless it is Nothing. So an unset variable
    ''' falls back to the default, while a variable set to an empty string is kept as it is.
    ''' </summary>
    Private Shared ReadOnly Port As String = If(Environment.GetEnvironmentVariable("SQL_PORT"), "1433")
    Private Shared ReadOnly TestDb As String = If(Environment.GetEnvironmentVariable("DB_NAME"), "InventoryAccount")

    ''' <summary>
    ''' A shared constructor runs once, before any test of the class uses shared members. Every test
    ''' therefore sees the same stored connection values and the same branch, year, user and
    ''' language. LoadConnectionSettings comes after the five values are written, because the first
    ''' test expects DbPath, DBName and SqlConstring to reflect exactly these values.
    ''' </summary>
    Shared Sub New()
        ' The connection values as the setup writes them (scripts/start-services.sh), read the program's way.
        ClsClasses.SetCommCurrentUserVar(ApplicationName, "DataPath", "127.0.0.1," & Port)
        ClsClasses.SetCommCurrentUserVar(ApplicationName, "NameDB", TestDb)
        ClsClasses.SetCommCurrentUserVar(ApplicationName, "AppTyp", "1")
        ClsClasses.SetCommCurrentUserVar(ApplicationName, "UserName", "sa")
        ClsClasses.SetCommCurrentUserVar(ApplicationName, "UserPassword", "")
        LoadConnectionSettings()
        BranchID = "1"
        FinancialID = "1"
        UserLoginID = "1"
        currentLanguage = "ar-Sa"
    End Sub

    Private Shared Function Scalar(Sql As String, ParamArray Values() As Object) As Object
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand(Sql, Con)
            For i As Integer = 0 To Values.Length - 1
                Cmd.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            Con.Open()
            Return Cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Checks the derived fields and also that the built string really reaches the database, by
    ''' reading the name of UserID 1 through the program's own helper.
    ''' </summary>
    <Fact>
    Public Sub TheConnectionComesFromTheRegistryValuesOfTheSetup()
        Assert.Equal("127.0.0.1," & Port, DbPath)
        Assert.Equal(TestDb, DBName)
        Assert.Contains("Data Source=127.0.0.1," & Port, SqlConstring)
        Assert.Contains("Initial Catalog=" & TestDb, SqlConstring)
        Assert.Contains("User ID=sa", SqlConstring)
        ' The program's own helper reads the seed's user through that connection.
        Assert.Equal("admin", New ClsClasses().GetEnter4("UsersData", "UserName", "UserID", 1).ToString)
    End Sub

    <Fact>
    Public Sub ValuesCountsAndNextNumbersComeFromTheTable()
        ' The expected counts are read from the table at run time rather than fixed, since other
        ' tests add rows. MaxRecord2 must give the current maximum plus one.
        Dim Cls As New ClsClasses
        Dim Users As Integer = CInt(Scalar("Select Count(*) From UsersData"))
        Dim MaxUser As Integer = CInt(Scalar("Select Max(UserID) From UsersData"))
        Assert.Equal(Users.ToString, Cls.MaxAccount("Select Count(*) From UsersData").ToString)
        Assert.Equal((MaxUser + 1).ToString, Cls.MaxRecord2("UsersData", "UserID").ToString)
        Assert.Equal("1", Cls.GetCount3("UsersData", "UserID", 1).ToString)
        ' A name with a quote is found, not broken into the SQL text.
        Assert.Equal("0", Cls.GetCount3("UsersData", "UserName", "x' or '1'='1").ToString)
        ' An ID with no matching row yields an empty string rather than an error.
        Assert.Equal("", Cls.GetEnter4("UsersData", "UserName", "UserID", -5).ToString)
    End Sub

    <Fact>
    Public Sub TheFirstDocumentOfATypeInABranch_StartsAtItsSavedSequenceNumber()
        Dim Cls As New ClsClasses
        ' Branch 97 with form value 9 has no invoices. With no sequence row the first number is 1,
        ' and with SequenceNumber 5000 saved it is 5000. The row is deleted before the test, to
        ' clear a leftover from a failed run, and again in Finally so the setting does not reach
        ' other tests.
        Scalar("Delete From DocumentSequenceSettings Where BranchID=@p0 And FrmValue=@p1", 97, 9)
        Assert.Equal("1", Cls.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 9, "BranchID", 97, "FinancialID", FinancialID).ToString)
        Scalar("Insert Into DocumentSequenceSettings (BranchID,FrmValue,SequenceNumber) Values (@p0,@p1,@p2)", 97, 9, 5000)
        Try
            Assert.Equal("5000", Cls.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 9, "BranchID", 97, "FinancialID", FinancialID).ToString)
        Finally
            Scalar("Delete From DocumentSequenceSettings Where BranchID=@p0 And FrmValue=@p1", 97, 9)
        End Try
    End Sub

    ''' <summary>An item unit that fails to load (its average price is empty) keeps nothing of the item loaded before it.</summary>
    <Fact>
    Public Sub AnItemUnitThatFailsToLoad_KeepsNoValueOfTheItemBefore()
        Scalar("Insert into Items (ItemID,ItemName,TypeItems,StatsItems) values ('UP-1','UP-1',0,0),('UP-2','UP-2',0,0)")
        ' UP-1 has a sales price of 10 and an average of 8. UP-2 has a NULL UnitPriceAverage,
        ' which is what makes its load fail.
        Scalar("Insert into UnitsItems (ItemID,UnitID,Qty,BranchID,UnitSalesPrice,UnitPriceAverage) values ('UP-1',1,6,1,10,8),('UP-2',1,1,1,20,NULL)")
        Dim Unit As New ClsItemsUnitPrice
        Unit.GetItemsUintPrice("UP-1", "1", "1", 0, 5)
        Assert.Equal("UP-1", Unit.ItemCodeID)
        Unit.GetItemsUintPrice("UP-2", "1", "1", 0, 5)
        ' After the failed load the code is empty and quantity and cost are 0. None of UP-1's
        ' values, such as its quantity of 6 or average of 8, survive into the object.
        Assert.Equal({"", "0", "0"}, {Unit.ItemCodeID, Unit.ItemQtyFill.ToString, Unit.ItemCostPrice.ToString})
    End Sub

    ''' <summary>A customer with no salesman (NULL) loads its own data after another customer, by code and by account;
    ''' one whose lookup fails (its account has two balance rows in the branch) keeps nothing of the customer before.</summary>
    <Fact>
    Public Sub ACustomerWithNoSalesmanLoadsItsOwnData_AndOneThatFailsKeepsNothing()
        ' 9601 has a tax number and salesman 2, 9602 has a NULL salesman, and 9603 has salesman 0
        ' with a normal record.
        Scalar("Insert into ProviderCustomers (ProviderCustomerID,ProviderCustomerCode,BranchID,PCName,AccID,FrmValueCust,TaxNo,SalemanID,PcStatus) values (9601,9601,1,'CD-1','CD-1',0,'300000000000003',2,1),(9602,9602,1,'CD-2','CD-2',0,'',NULL,1),(9603,9603,1,'CD-3','CD-3',0,'',0,1)")
        ' Two balance rows for CD-3 in branch 1, for years 1 and 2, make 9603's lookup fail.
        Scalar("Insert into AccountBalance (AccID,FinancialID,BranchID) values ('CD-3',1,1),('CD-3',2,1)")
        Dim Cust As New ClsCustomerData
        Cust.GetAccountsTree("9601", "0", "1")
        Cust.GetAccountsTree("9602", "0", "1")
        ' Loading 9602 right after 9601 must not carry over 9601's tax number or salesman 2; the
        ' NULL salesman reads as 0.
        Assert.Equal({"9602", "", "0"}, {Cust.CustomerID.ToString, Cust.CustomerTaxNo, Cust.CustomerSalesmanID.ToString})
        Cust.GetAccountsTreeByAccountID("CD-1", "0", "1")
        ' The same check through the account-based lookup, going from CD-1 to CD-2.
        Cust.GetAccountsTreeByAccountID("CD-2", "0", "1")
        Assert.Equal({"9602", "", "0"}, {Cust.CustomerID.ToString, Cust.CustomerTaxNo, Cust.CustomerSalesmanID.ToString})
        Cust.GetAccountsTree("9601", "0", "1")
        Cust.GetAccountsTree("9603", "0", "1")
        ' After the failed load both the ID and the account read "0" and the tax number is empty.
        Assert.Equal({"0", "0", ""}, {Cust.CustomerID.ToString, Cust.CustomerAccID, Cust.CustomerTaxNo})
    End Sub

    <Fact>
    Public Sub ACombo_IsFilledFromTheQueryGiven_WithTheNameOfTheLanguage()
        Dim Cmb As New ComboBox
        Dim Frm As New Form
        Frm.Controls.Add(Cmb)
        ' Reading Handle creates the form's window handle. The combo then sits on a created form
        ' with a binding context when its DataSource is set.
        Dim Unused = Frm.Handle
        ' The last argument "1" selects the mode with a leading blank row. The asserts below
        ' expect the first selected column as ValueMember and the second as DisplayMember.
        ClsClasses.filldataset(Cmb, New DataSet, "Select BWCode,BWBrWaName,BWBrWaNameEng From BranchsAndWarehouse Where BWType=0", "1")
        Dim Dt As DataTable = CType(Cmb.DataSource, DataTable)
        Dim Branches As Integer = CInt(Scalar("Select Count(*) From BranchsAndWarehouse Where BWType=0"))
        ' Mode "1" puts a blank row of value 0 before the rows of the query.
        Assert.Equal(Branches + 1, Dt.Rows.Count)
        Assert.Equal("0", Dt.Rows(0)("BWCode").ToString)
        Assert.Equal("BWBrWaName", Cmb.DisplayMember)
        Assert.Equal("BWCode", Cmb.ValueMember)
        Frm.Dispose()
    End Sub

    <Fact>
    Public Sub SaveAllTransfer_WritesOneLineOfTheUsersAuditTrail()
        ' Ticks has more than ten digits, so Substring(10) keeps only its fast-changing tail. Each
        ' run writes a number it can find alone.
        Dim DocNo As String = "T" & DateTime.Now.Ticks.ToString.Substring(10)
        ' The arguments are the text, form type 9, button 0, the number and branch "1". The count
        ' below expects user 1, which was set as UserLoginID in the shared constructor.
        ClsClasses.SaveAllTransfer("إضافة فاتورة مبيعات", 9, 0, DocNo, "1")
        Assert.Equal(1, CInt(Scalar("Select Count(*) From AllTransUser Where No=@p0 And TypeForm=9 And NameButton=0 And BranchID=1 And UserID=1", DocNo)))
        Assert.Equal("إضافة فاتورة مبيعات", Scalar("Select DisForm From AllTransUser Where No=@p0", DocNo).ToString)
    End Sub

    <Fact>
    Public Sub TheSystemSettingsAreReadFromSettingSystem()
        ' The expected value is read straight from the table, so the test holds whatever the seed
        ' stores.
        Dim Expected As String = Scalar("Select Top 1 PriceDeci From SettingSystem").ToString
        Dim Sett As New ClsSettingSystem
        Sett.GetSettingSystem()
        Assert.Equal(Expected, Sett.PriceDeci)
        ' The amounts on the screens take those decimals and thousands separators, and read back.
        Dim Shown As String = ClsClasses.GetDis(1234.5)
        ' StartsWith allows for extra decimal zeros from PriceDeci. GetDisNo then drops the
        ' separator and gives back 1234.5.
        Assert.StartsWith("1,234.5", Shown)
        Assert.Equal("1234.5", ClsClasses.GetDisNo(Shown))
    End Sub

    <Fact>
    Public Sub AmountsAreSpelledInArabicAndEnglish()
        ' Formatted text with a thousands comma is accepted as well as numbers. 1,235.50 splits
        ' into 1235 of the main unit and 50 of the fraction unit.
        Assert.Equal("فقط ألف ومائتان وخمسة وثلاثون ريال و خمسون هللة لا غير", ClsClasses.tafketArb("1,235.50", "ريال", "هللة"))
        Assert.Equal("فقط ثلاثة آلاف ريال لا غير", ClsClasses.tafketArb(3000, "ريال", "هللة"))
        ' Millions, thousands and units are joined in one phrase, and the zero hundreds between
        ' them add nothing.
        Assert.Equal("فقط مليونان وأحد عشر ألف وواحد ريال لا غير", ClsClasses.tafketArb(2011001, "ريال", "هللة"))
        Assert.Equal("Only One Thousand Two Hundred and Thirty-Five Riyal and Fifty Halala", ClsClasses.tafketEng(1235.5, "Riyal", "Halala"))
        ' Zero is spelled as "Zero", and no fraction part follows.
        Assert.Equal("Only Zero Riyal", ClsClasses.tafketEng(0, "Riyal", "Halala"))
    End Sub

    <Fact>
    Public Sub AKeyGivesItsMessage_AndAnUnknownKeyShowsItself()
        ' (The test classes run side by side, so the language itself is not switched here.)
        Assert.Equal("رسالة", ClsClasses.GetMsg("HeaderRepN"))
        ' Messages come in the ar-Sa language set in the shared constructor.
        Assert.Equal("هل تريد الحذف؟", ClsClasses.GetMsg("DeleteN"))
        ' A key with no message returns the key itself, not an empty string.
        Assert.Equal("NoSuchKey", ClsClasses.GetMsg("NoSuchKey"))
    End Sub

    <Fact>
    Public Sub StoredPasswordsAreUnreadable_AndComeBack_AndEmptyStaysEmpty()
        Dim Stored As String = ClsEncr_Descr.Encrypt("Secret 123")
        ' The stored form differs from the input, and Decrypt restores the input exactly.
        Assert.NotEqual("Secret 123", Stored)
        Assert.Equal("Secret 123", ClsEncr_Descr.Decrypt(Stored))
        ' The seed's administrator has an empty password: it stays empty either way.
        Assert.Equal("", ClsEncr_Descr.Encrypt(""))
        ' Text that is not an encrypted value decrypts to an empty string instead of throwing.
        Assert.Equal("", ClsEncr_Descr.Decrypt("not a stored value"))
    End Sub

    <Fact>
    Public Sub TheTrialCountsUses_AndWithoutTheActivationServiceNothingIsRegistered()
        ' The machine's trial state and the service address are put back afterwards: runs stay inside the trial.
        Dim SavedCount As String = ClsClasses.GetRegValueDemo("INNorVD", "INNorVD").ToString
        Dim SavedApi As String = ClsClasses.GetRegValue(ApplicationName, "ActivationApiUrl").ToString
        Try
            ' An empty ActivationApiUrl leaves no service to reach, so registration must fail with
            ' the no-internet path.
            ClsClasses.SetCommCurrentUserVar(ApplicationName, "ActivationApiUrl", "")
            Dim Reg As New ClsRegisteration
            Reg.SetInformationDemo()
            Dim Before As Integer = CInt(ClsEncr_Descr.Decrypt(ClsClasses.GetRegValueDemo("INNorVD", "INNorVD")))
            Reg.SetInformationDemo()
            Dim After As Integer = CInt(ClsEncr_Descr.Decrypt(ClsClasses.GetRegValueDemo("INNorVD", "INNorVD")))
            ' Each SetInformationDemo raises the decrypted use count by exactly one, so two calls
            ' differ by 1.
            Assert.Equal(Before + 1, After)
            Reg.GetInformationSystem()
            Assert.False(Reg.Tocken)
            Assert.NotEqual(1, Reg.Demo)
            ' Without registration the token is False, Demo is not 1, and no key number is held.
            Assert.Equal("", Reg.InKeyNo)
            Dim Result As Object = Nothing
            ' AnswerDialogs runs the call while answering its message boxes and returns their
            ' texts. Exactly one message is expected, the no-internet one, along with the result
            ' "NoInt".
            Dim Msgs = TestSupport.AnswerDialogs(Sub() Result = Reg.PostRegisteration("KEY-1", "1", "2026/01/01", "1", "Test"))
            Assert.Equal("NoInt", Result)
            Assert.Equal(ClsClasses.GetMsg("InterntNotfoundN"), Msgs.Single())
            ' The failed registration stores no key.
            Assert.Equal("", ClsClasses.GetRegValueDemo("INNorVD", "KeyInNor").ToString)
        Finally
            ' The restore happens in Finally so a failing assert still leaves the machine's trial
            ' state as it was.
            ClsClasses.SetCommCurrentUserVarDemo("INNorVD", "INNorVD", SavedCount)
            ClsClasses.SetCommCurrentUserVar(ApplicationName, "ActivationApiUrl", SavedApi)
        End Try
    End Sub

    <Fact>
    Public Sub TheInvoiceQrCodeHoldsTheFiveTags_AndItsImageReadsBack()
        Dim Tlv As New ClsTLV
        Dim Text As String = Tlv.ToBase64QrString("شركة", "300000000000003", "2026-01-01T10:00:00Z", "115.00", "15.00")
        Dim Bytes() As Byte = Convert.FromBase64String(Text)
        Dim Values As New List(Of String)
        Dim i As Integer = 0
        ' The bytes are read as tag-length-value records. Byte i is the tag, which must run 1, 2,
        ' 3 in order, and byte i+1 is the value's length in bytes. The next record starts 2 plus
        ' length further on. For example, the four-letter Arabic name is 8 UTF-8 bytes, so tag 1
        ' has length 8 and the second tag is read at i = 10.
        While i < Bytes.Length
            Assert.Equal(Values.Count + 1, CInt(Bytes(i)))
            Values.Add(Utf8Text(Bytes, i + 2, Bytes(i + 1)))
            i += 2 + Bytes(i + 1)
        End While
        Assert.Equal({"شركة", "300000000000003", "2026-01-01T10:00:00Z", "115.00", "15.00"}, Values.ToArray)
        ' The image drawn from the text must read back as the same text, and its byte form must
        ' not be empty.
        Using Img As Bitmap = Tlv.Base64TLV_ToQrImage(Text)
            Assert.Equal(Text, Tlv.ImageToQrText(Img))
            Assert.True(Tlv.ImageToBytes(Img).Length > 0)
        End Using
    End Sub

    <Fact>
    Public Sub PostingAJournalEntry_AddsItToTheBalances_AndMarksItDone()
        ' One past the current maximum MoveID, so the new entry cannot clash. IsNull gives 1 on an
        ' empty table.
        Dim MoveID As Integer = CInt(Scalar("Select IsNull(Max(MoveID),0)+1 From MoveGaid"))
        Dim TodayText As String = Format(Now, "yyyy/MM/dd")
        ' One batch writes a header with 100 debit and 100 credit and two detail lines of type 16.
        ' Account 1 is debited 100 and account 4 is credited 100.
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand(
            "Insert Into MoveGaid (MoveCode,BranchID,MoveID,DateGr,DebitGaid,FinancialID,Done,CreditGaid,TimeGa,MoveGaidType,DateHi,UserID) Values (@p0,1,@p0,@p1,100,1,0,100,'10:00',2,'',1);" &
            "Insert Into MoveGaidDetails (MovementID,AccID,DocNo,DateGr,Details,DebitLocal,CreditLocal,GaneralType,DateHi,CostCenterID) Values (@p0,N'1',@p0,@p1,N'',100,0,16,'',0),(@p0,N'4',@p0,@p1,N'',0,100,16,'',0)", Con)
            Cmd.Parameters.AddWithValue("@p0", MoveID)
            Cmd.Parameters.AddWithValue("@p1", TodayText)
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
        Dim Debit1 As Decimal = CDec(Scalar("Select BalanceDebit From AccountBalance Where AccID=N'1' And BranchID=1 And FinancialID=1"))
        Dim Credit4 As Decimal = CDec(Scalar("Select BalanceCredit From AccountBalance Where AccID=N'4' And BranchID=1 And FinancialID=1"))

        Dim Posted As Boolean = False
        ' The call posts type "16" for this MoveID with amount "100" in branch "1". No dialog may
        ' appear.
        Dim Msgs = TestSupport.AnswerDialogs(Sub() Posted = New ClsPostingAcc().ValdationPostDoc("16", MoveID.ToString, "100", "1"))
        Assert.Empty(Msgs)
        Assert.True(Posted)

        Assert.Equal(Debit1 + 100D, CDec(Scalar("Select BalanceDebit From AccountBalance Where AccID=N'1' And BranchID=1 And FinancialID=1")))
        Assert.Equal(Credit4 + 100D, CDec(Scalar("Select BalanceCredit From AccountBalance Where AccID=N'4' And BranchID=1 And FinancialID=1")))
        ' Each side grows by exactly 100, and Done marks the entry as posted.
        Assert.True(CBool(Scalar("Select Done From MoveGaid Where MoveID=@p0", MoveID)))
        ' A posted entry is not posted twice.
        Assert.True(New ClsPostingAcc().ValdationPostDoc("16", MoveID.ToString, "100", "1"))
        ' The second call still returns True, but since Done is set the balance stays where the
        ' first posting left it.
        Assert.Equal(Debit1 + 100D, CDec(Scalar("Select BalanceDebit From AccountBalance Where AccID=N'1' And BranchID=1 And FinancialID=1")))
    End Sub

    <Fact>
    Public Sub TheDateAndTimeBoxesOfTheDesigners_TakeTheirSettings_AndReadTheirValue()
        Dim DateBox As New NullableDateTimePicker1
        DateBox.BackColor = Color.Transparent
        DateBox.BorderStyle = BorderStyle.FixedSingle
        DateBox.Value = New Date(2026, 2, 28)
        ' The date text takes the year/month/day form with slashes.
        Assert.Equal("2026/02/28", DateBox.Text)
        Assert.Equal(New Date(2026, 2, 28), DateBox.Value.Value)
        DateBox.Value = Nothing
        ' Setting Value to Nothing clears the date rather than keeping the last one.
        Assert.False(DateBox.HasDate)
        Dim TimeBox As New NullableDateTimePicker5
        TimeBox.ReadOnly = True
        TimeBox.Text = "14:05"
        Assert.Equal("14:05", TimeBox.Text)
        ' A time typed as text becomes today's date plus that time, even while the box is
        ' ReadOnly.
        Assert.Equal(Today.AddHours(14).AddMinutes(5), TimeBox.Value.Value)
        ' The account box starts collapsed to its text boxes, the list of matches hidden below.
        Dim Frm As New Form
        Dim Account As New UserControl3 With {.Width = 300}
        Frm.Controls.Add(Account)
        Frm.Show()
        ' Once shown, the account box is 28 high, with its list of matches kept hidden below.
        Assert.Equal(28, Account.Height)
        Frm.Close()
    End Sub

    ''' <summary>
    ''' Decodes Len bytes starting at Start as UTF-8 text.
    ''' </summary>
    Private Shared Function Utf8Text(B() As Byte, Start As Integer, Len As Integer) As String
        Return System.Text.Encoding.UTF8.GetString(B, Start, Len)
    End Function

    <Fact>
    Public Sub UnderACultureWithDotDates_ATypedDateStaysOnLeave_AndAClearedOneGoes()
        Dim Was = Threading.Thread.CurrentThread.CurrentCulture
        ' The culture is switched to one whose dates use dots, and it is restored in Finally along
        ' with closing the form.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim Frm As New Form
        Try
            Dim DateBox As New NullableDateTimePicker1
            Frm.Controls.Add(DateBox)
            Frm.Show()
            ' Find with True searches nested controls, so the inner masked box is reached by its
            ' name.
            Dim Box = CType(DateBox.Controls.Find("MaskedTextBox1", True)(0), MaskedTextBox)
            ' OnLeave is protected, so it is called through reflection to act as if the user left
            ' the box.
            Dim Leave = GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            ' The user types the digits of 2026/02/28; the mask shows the culture's dots.
            Box.Text = "20260228"
            Leave.Invoke(Box, New Object() {EventArgs.Empty})
            ' The digits typed into the mask must give the same date on leave under this culture.
            Assert.Equal(New Date(2026, 2, 28), DateBox.Value.GetValueOrDefault)
            ' Then empties the box: the date is blank, not the old one back.
            Box.Text = ""
            Leave.Invoke(Box, New Object() {EventArgs.Empty})
            ' Emptying the box and leaving it clears the date instead of restoring the previous
            ' one.
            Assert.False(DateBox.HasDate)
        Finally
            Frm.Close()
            Threading.Thread.CurrentThread.CurrentCulture = Was
        End Try
    End Sub

End Class
