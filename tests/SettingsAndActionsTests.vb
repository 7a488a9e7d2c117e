Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' MainMDI's actions (close the screens, English, the colours, the calculator, remote support), its screens of the
''' calendar, the icons and the SMS, and SettingSystem's settings screens, each started from its menu item; the
''' settings are read back where the cashier, printing, scale, SMS and e-mail code reads them. The registry values a
''' test saves are put back after it.
''' </summary>
Public Class SettingsAndActionsTests
    Implements IClassFixture(Of FreshDatabase)

    Shared Sub New()
        SignIn()
    End Sub

    Private Shared Function Reg(ByVal Key As String) As String
        Return CStr(Classes.ClsClasses.GetRegValue(Classes.ClsClasses.GetApplicationName(), Key))
    End Function

    ''' <summary>Fills a settings screen's fields (key, value: a check box's True/False, a list's item number, a
    ''' field's text), saves it and returns the registry values of those keys; the old values are put back.</summary>
    Private Shared Function SaveSettings(ByVal Handler As String, ByVal ParamArray Values() As String) As List(Of String)
        Dim Old = Enumerable.Range(0, Values.Length \ 2).Select(Function(i) Reg(Values(2 * i))).ToList
        Try
            Dim Frm = OpenFromMenu(Of SettingSystem.FrmSettingsBase)(Handler)
            For i = 0 To Values.Length - 1 Step 2
                Frm.SetField(Values(i), Values(i + 1))
            Next
            Dim Seen = AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
            Assert.Equal({Classes.ClsClasses.GetMsg("SaveSettingN")}, Seen)
            Frm.Close()
            Return Enumerable.Range(0, Values.Length \ 2).Select(Function(i) Reg(Values(2 * i))).ToList
        Finally
            For i = 0 To Old.Count - 1
                Classes.ClsClasses.SetCommCurrentUserVar(Classes.ClsClasses.GetApplicationName(), Values(2 * i), Old(i))
            Next
        End Try
    End Function

    ''' <summary>The mono processes running that program (by its command line), to find and end the one a menu item started.</summary>
    Private Shared Function Running(ByVal Program As String) As List(Of Integer)
        Return IO.Directory.GetDirectories("/proc").Select(Function(d) IO.Path.GetFileName(d)).Where(Function(n) n.All(AddressOf Char.IsDigit)).
            Where(Function(n)
                      Try
                          Return IO.File.ReadAllText("/proc/" & n & "/cmdline").Contains(Program)
                      Catch ex As Exception
                          Return False
                      End Try
                  End Function).Select(Function(n) CInt(n)).ToList
    End Function

    ''' <summary>Starts the program through the menu item and returns whether it ran; ends it.</summary>
    Private Shared Function Starts(ByVal Handler As String, ByVal Program As String) As Boolean
        Dim Before = Running(Program)
        Invoke(MainWindow(), Handler)
        Dim Started As New List(Of Integer)
        For n = 1 To 50
            Started = Running(Program).Except(Before).ToList
            If Started.Count > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        For Each Id In Started
            Process.GetProcessById(Id).Kill()
        Next
        Return Started.Count > 0
    End Function

    ''' <summary>An event without a title is refused; one with its title and date is saved for the branch and listed.</summary>
    <Fact>
    Public Sub CalendarEventIsSavedAndListed()
        Dim Frm = OpenFromMenu(Of Inventory_Account.FrmCalnderEvenvt)("FrmCalnderEvenvt_Click")
        Assert.Equal({Classes.ClsClasses.GetMsg("SelectNameN")}, AnswerDialogs(Sub() Frm.BtnSave.PerformClick()))
        Frm.TxtTitle.Text = "Stock count"
        Frm.DTDate.Value = New Date(2026, 3, 15)
        AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
        Assert.Equal("2026/03/15", Scalar("Select EventDate from EventsCalander where EventTitel='Stock count' and BranchID=1"))
        Assert.Equal("Stock count", Frm.DGV.Rows.Cast(Of DataGridViewRow).Single().Cells("EventTitel").Value)
        Frm.Close()
    End Sub

    ''' <summary>Close Form closes the open screens.</summary>
    <Fact>
    Public Sub CloseFormClosesTheOpenScreens()
        OpenFromMenu(Of Inventory_Account.FrmCalnderEvenvt)("FrmCalnderEvenvt_Click")
        Invoke(MainWindow(), "FrmCloseForm_Click")
        Application.DoEvents()
        Assert.Empty(MainWindow().MdiChildren)
    End Sub

    ''' <summary>The colour chosen becomes the main window's background.</summary>
    <Fact>
    Public Sub ColourChosenIsTheMainWindowsBackground()
        Dim Pick As New Timer With {.Interval = 100}
        AddHandler Pick.Tick, Sub()
                                  For Each F As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                      Dim Owner = F.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                      If F.Visible AndAlso Owner IsNot Nothing AndAlso TypeOf Owner.GetValue(F) Is ColorDialog Then
                                          CType(Owner.GetValue(F), ColorDialog).Color = Color.Teal
                                          F.DialogResult = DialogResult.OK
                                      End If
                                  Next
                              End Sub
        Pick.Start()
        Try
            Invoke(MainWindow(), "FrmColorForm_Click")
        Finally
            Pick.Dispose()
        End Try
        Assert.Equal(Color.Teal.ToArgb, MainWindow().Controls.OfType(Of MdiClient)().Single().BackColor.ToArgb)
    End Sub

    ''' <summary>Eng Lang switches the session and the language the program starts in to English.</summary>
    <Fact>
    Public Sub EngLangSwitchesToEnglish()
        Dim Old = Reg("Lang")
        Try
            Invoke(MainWindow(), "FrmEngLang_Click")
            Assert.Equal("en-Us", Reg("Lang"))
            Assert.Equal("en-Us", Classes.currentLanguage)
            Assert.Equal("en-Us", PointOfSales.currentLanguage)
        Finally
            Classes.ClsClasses.SetCommCurrentUserVar(Classes.ClsClasses.GetApplicationName(), "Lang", Old)
            Classes.currentLanguage = "ar-Sa"
            PointOfSales.currentLanguage = "ar-Sa"
        End Try
    End Sub

    ''' <summary>The calculator and the remote-support program start.</summary>
    <Fact>
    Public Sub CalculatorAndRemoteSupportStart()
        Assert.True(Starts("FrnCal_Click", "calc.exe"), "calc.exe did not start")
        Assert.True(Starts("Sup_Tm_Click", "RemoteSupport.exe"), "RemoteSupport.exe did not start")
    End Sub

    ''' <summary>The icons screen has a button for each menu item, and a button opens its screen.</summary>
    <Fact>
    Public Sub IconOpensItsScreen()
        Dim Frm = OpenFromMenu(Of Inventory_Account.FrmIconsForm)("FrmIconsForm_Click")
        Find(Of Button)(Frm, "BtnFrmCalnderEvenvt").PerformClick()
        Application.DoEvents()
        Assert.Contains(MainWindow().MdiChildren, Function(f) TypeOf f Is Inventory_Account.FrmCalnderEvenvt)
    End Sub

    ''' <summary>The SMS account is refused without its user, then saved as the one row SendMobile reads.</summary>
    <Fact>
    Public Sub SmsAccountIsSaved()
        Dim Frm = OpenFromMenu(Of Inventory_Account.FrmSettingSMS)("FrmSettingSMS_Click")
        Assert.Equal({Classes.ClsClasses.GetMsg("SelectNameN")}, AnswerDialogs(Sub() Frm.BtnSave.PerformClick()))
        Frm.SetField("SenderName", "Shop") : Frm.SetField("UserName", "shop1") : Frm.SetField("Password", "pw") : Frm.SetField("TypeID", "2")
        AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
        Assert.Equal(1, CInt(Scalar("Select count(*) from SMSSettings")))
        Assert.Equal("shop1|2", Scalar("Select UserName + '|' + Cast(TypeID as nvarchar(5)) from SMSSettings"))
        Assert.True(Classes.ClsClasses.IsSmsSenderEnabled())
        Frm.Close()
    End Sub

    ''' <summary>The message goes to the branch's customer with a mobile through the SMS gateway, which takes it.</summary>
    <Fact>
    Public Sub SmsIsSentToTheChosenCustomers()
        Scalar("Delete from SMSSettings")
        Scalar("Insert into SMSSettings (SenderName,UserName,Password,TypeID) values ('Shop','shop1','pw',0)")
        Scalar("Insert into CustomersBranch (CustomerID,BranchID,PCName,Mobile) values (901,1,'Sms customer','0551234567')")
        Dim Frm = OpenFromMenu(Of Inventory_Account.FrmSendSMS)("FrmSendSMS_Click")
        Assert.Equal({Classes.ClsClasses.GetMsg("NoDoneSendSMS")}, AnswerDialogs(Sub() Frm.BtnSend.PerformClick()))
        Frm.TxtMessage.Text = "Our offers start today"
        Dim Seen = AnswerDialogs(Sub() Frm.BtnSend.PerformClick())
        Assert.Equal(Classes.ClsClasses.GetMsg("DoneSendSMS") & " = 1" & vbCr & Classes.ClsClasses.GetMsg("NoDoneSendSMS") & " = 0", Seen.Single())
        Frm.Close()
    End Sub

    ''' <summary>The customer display: a type without its port is refused; the values are saved where the cashier reads them.</summary>
    <Fact>
    Public Sub CustomerDisplaySettingsAreSaved()
        Dim Frm = OpenFromMenu(Of SettingSystem.FrmDisCustomer)("FrmDisCustomer_Click")
        Frm.SetField("ZTypeLED", "1") : Frm.SetField("ZPortNo", "")
        Assert.Equal({Classes.ClsClasses.GetMsg("SelectNoN")}, AnswerDialogs(Sub() Frm.BtnSave.PerformClick()))
        Frm.Close()
        Assert.Equal({"1", "COM3", "9600", "2", "Hello"}, SaveSettings("FrmDisCustomer_Click", "ZTypeLED", "1", "ZPortNo", "COM3", "ZSpeed", "9600", "ZParityNo", "2", "ZMSGWelcome", "Hello"))
    End Sub

    <Fact>
    Public Sub CashierDisplaySettingsAreSaved()
        Assert.Equal({"600", "800", "30", "/tmp/bg.png", "True"}, SaveSettings("FrmDisplayCashier_Click", "DSH", "600", "DSW", "800", "DSS", "30", "BGDisplay", "/tmp/bg.png", "DisplayType", "True"))
    End Sub

    <Fact>
    Public Sub ScaleSettingsAreSaved()
        Assert.Equal({"7", "12", "0", "13", "True"}, SaveSettings("FrmElectronicscales_Click", "PosCode", "7", "Price", "12", "Weight", "0", "CheckDigit", "13", "ChTax", "True"))
    End Sub

    <Fact>
    Public Sub PosPrinterSettingsAreSaved()
        Assert.Equal({"Receipts", "1", "False", SettingSystem.FrmPrinterPOS.NoPrinter, "True", "3"}, SaveSettings("FrmPrinterPOS_Click", "printcashier", "Receipts", "Copy", "1", "ChprintCashier", "False", "printcashier1", SettingSystem.FrmPrinterPOS.NoPrinter, "CUPE1", "True", "TypePrint", "3"))
    End Sub


    <Fact>
    Public Sub PrintSettingsAreSaved()
        Assert.Equal({"Office", "2", "True", "Labels", "True"}, SaveSettings("FrmPrintSett_Click", "printinvoice", "Office", "sizeprintinvoice", "2", "Chprintinvoice", "True", "printbarcode", "Labels", "ChprintBarcode", "True"))
    End Sub

    ''' <summary>The cards' discount and points are saved in the settings row, as ClsSettingSystem reads them.</summary>
    <Fact>
    Public Sub DiscountCardSettingsAreReadBack()
        Dim Frm = OpenFromMenu(Of SettingSystem.FrmDiscountCards)("FrmDiscountCards_Click")
        Frm.SetField("TypePayPoint", "2") : Frm.SetField("PassWordUser", "")
        Assert.Equal({Classes.ClsClasses.GetMsg("EnterPasword")}, AnswerDialogs(Sub() Frm.BtnSave.PerformClick()))
        Frm.SetField("DisPercent", "5") : Frm.SetField("MinAmount", "100") : Frm.SetField("DisPoint", "2") : Frm.SetField("PassWordUser", "77")
        AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
        Frm.Close()
        Dim Settings As New Classes.ClsSettingSystem
        Settings.GetSettingSystemDiscount()
        Assert.Equal({5D, 100D, 2D}, {Settings.DisPercent, Settings.MinAmount, Settings.DisPoint})
        Assert.Equal("2|77", Scalar("Select Cast(TypePayPoint as nvarchar(5)) + '|' + PassWordUser from SettingSystem"))
    End Sub

    ''' <summary>A document type's SMS on adding is saved as the invoices read it.</summary>
    <Fact>
    Public Sub DocumentNoticesAreSaved()
        Dim Frm = OpenFromMenu(Of SettingSystem.FrmDocSystem)("FrmDocSystem_Click")
        Frm.DGV.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("MDDCode").Value) = 9).Cells("AddSMSAuto").Value = True
        AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
        Frm.Close()
        Assert.Equal("1", Classes.ClsClasses.GetCount5("MainDataDefault", "AddSMSAuto", "True", "MDDCode", "9").ToString)
        Assert.Equal("False", Scalar("Select AddSMSAuto from MainDataDefault where MDDCode=12"))
    End Sub

    ''' <summary>The e-mail account: an address is needed; the account is saved where SendGoogleEmail reads it.</summary>
    <Fact>
    Public Sub EmailAccountIsSaved()
        Dim Frm = OpenFromMenu(Of SettingSystem.FrmSettingEmailInvoice)("FrmSettingEmailInvoice_Click")
        Assert.Equal({Classes.ClsClasses.GetMsg("EnterEmail")}, AnswerDialogs(Sub() Frm.BtnSave.PerformClick()))
        Frm.SetField("SenderName", "Shop") : Frm.SetField("UserName", "shop@example.com") : Frm.SetField("Password", "pw")
        AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
        Frm.Close()
        Assert.Equal("shop@example.com", Scalar("Select Top 1 UserName From EmailSettings"))
        Assert.True(Classes.ClsClasses.IsEmailSenderEnabled())
    End Sub
End Class
