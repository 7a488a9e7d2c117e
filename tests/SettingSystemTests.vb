Imports SettingSystem
Imports Xunit

Public Class SettingSystemTests
    Implements IClassFixture(Of FreshDatabase)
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
    ''' <summary>An option saved on the system options screen is what ClsSettingSystem reads back, and what the screen
    ''' shows when it opens again.</summary>
    <Fact>
    Public Sub SystemOptionIsSavedAndReadBackByClsSettingSystem()
        Dim frm As New FrmOptionsSystem
        frm.Show()
        Dim wanted As Boolean = Not frm.ChDataBarnches.Checked
        frm.ChDataBarnches.Checked = wanted
        AnswerDialogs(Sub() frm.BtnSave.PerformClick())
        frm.Close()
        Dim settings As New Classes.ClsSettingSystem
        settings.GetSettingSystem()
        Assert.Equal(wanted, settings.ShowBranchData)
        Dim again As New FrmOptionsSystem
        again.Show()
        Assert.Equal(wanted, again.ChDataBarnches.Checked)
        again.Close()
    End Sub

    ''' <summary>A document type that posts as it is saved shows checked in the Posting page's "Post Auto" column; turned
    ''' off and saved, it shows unchecked when the screen opens again, and its documents are no longer posted at Save.</summary>
    <Fact>
    Public Sub PostAutoTurnedOffOnThePostingPageStaysOff()
        Scalar("Update MainDataDefault set PostAuto='True' where MDDFrmValue=4 and MDDCode=12")
        Dim PostAuto = Function(frm As FrmOptionsSystem) frm.DGVPOST.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("MDDCode").Value) = 12).Cells("PostAuto")
        Dim first = OpenFromMenu(Of FrmOptionsSystem)("FrmSytemArams_Click")
        Assert.Equal(Of Object)(True, PostAuto(first).FormattedValue)
        PostAuto(first).Value = False
        AnswerDialogs(Sub() first.BtnSave.PerformClick())
        Assert.Equal(Of Object)(False, PostAuto(OpenFromMenu(Of FrmOptionsSystem)("FrmSytemArams_Click")).FormattedValue)
        Assert.False(Classes.ClsClasses.GetPostDoc(12))
    End Sub

    ''' <summary>The WhatsApp account settings are saved as the one row of WhatsAppBusiness, and the screen closes.</summary>
    <Fact>
    Public Sub WhatsAppSettingsAreSaved()
        Dim frm As New FrmWhatsAppSetting
        frm.Show()
        frm.TxtAccessToken.Text = "token-1"
        frm.TxtBusinessPhoneNumberID.Text = "phone-1"
        AnswerDialogs(Sub() frm.BtnSave.PerformClick())
        Assert.True(frm.IsDisposed)
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM WhatsAppBusiness")))
        Assert.Equal("phone-1", CStr(Scalar("SELECT WhatsAppBusinessPhoneNumberId FROM WhatsAppBusiness WHERE WhatsBusinessAccessToken=@p0", "token-1")))
    End Sub
    ''' <summary>The first branch's order settings, given to every branch by its apply button, are saved for each branch and
    ''' shown again when the screen opens.</summary>
    <Fact>
    Public Sub BranchOrderSettingsAppliedToAllAreSavedAndReadBack()
        If CInt(Scalar("Select Count(*) from BranchsAndWarehouse where BWCode=3")) = 0 Then
            Scalar("Insert into BranchsAndWarehouse (BWCode,BwCodeID,BWBrWaName,BWBrWaNameEng,BWType) Values (3,3,N'فرع الطلبات','Orders branch',0)")
        End If
        Dim frm As New FrmSettingBranchOrders
        frm.Show()
        Dim first = frm.DGV.Rows(0)
        first.Cells("ColReceiveOrders").Value = True
        first.Cells("ColCheckPeriod").Value = 15
        first.Cells("ColPaymentType").Value = frm.ColPaymentType.Items(2)
        first.Cells("ColCostType").Value = frm.ColCostType.Items(1)
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm.DGV, {New DataGridViewCellEventArgs(frm.ColApply.Index, 0)})
        Dim seen = AnswerDialogs(Sub() frm.BtnSave.PerformClick())
        Assert.True(frm.IsDisposed)
        Assert.Single(seen)
        For Each branch In {1, 3}
            Assert.Equal(15, CInt(Scalar("Select CheckPeriod from SettingBranchOrders where BranchID=@p0", branch)))
            Assert.Equal(2, CInt(Scalar("Select PaymentType from SettingBranchOrders where BranchID=@p0", branch)))
            Assert.Equal(1, CInt(Scalar("Select CostType from SettingBranchOrders where BranchID=@p0", branch)))
        Next
        Assert.True(Classes.ClsClasses.ReceiveElectronicOrders)
        Using again As New FrmSettingBranchOrders
            again.Show()
            Dim last = again.DGV.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ColBranchID").Value) = 3)
            Assert.True(CBool(last.Cells("ColReceiveOrders").Value))
            Assert.Equal(15, CInt(last.Cells("ColCheckPeriod").Value))
            Assert.Equal(again.ColPaymentType.Items(2), last.Cells("ColPaymentType").Value)
        End Using
    End Sub

    ''' <summary>A leave day ticked from the keyboard on the HR page (no mouse click first) is saved for that day.</summary>
    <Fact>
    Public Sub LeaveDayTickedFromTheKeyboardIsSaved()
        If CInt(Scalar("Select Count(*) from LeaveDays")) = 0 Then
            For Day = 1 To 7
                Scalar("Insert into LeaveDays (DayID,NameDayArb,NameDayEng,Status) Values (@p0,@p1,@p1,0)", Day, "Day " & Day)
            Next
        End If
        Scalar("Update LeaveDays set Status=0")
        Dim frm = OpenFromMenu(Of FrmOptionsSystem)("FrmSytemArams_Click")
        frm.ListBoxLeave.SelectedIndex = 2
        AnswerDialogs(Sub() frm.ListBoxLeave.SetItemChecked(2, True))
        Assert.True(CBool(Scalar("Select Status from LeaveDays where DayID=3")))
        Assert.Equal(1, CInt(Scalar("Select Count(*) from LeaveDays where Status=1")))
    End Sub

End Class
