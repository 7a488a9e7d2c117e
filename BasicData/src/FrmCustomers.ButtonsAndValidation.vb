' Lets the customer form fill its lookup lists for the current language, switch between a browsing
' state and an editing state, prepare a new customer, and validate the entry before it is stored.
' New starts in BTNADDRECORD, which sets the shared flag X to False, clears the fields, unlocks
' editing and proposes the next ID, customer number, account number and barcode. Save goes through
' BTNSAVEANDUPDATERECORD, which runs Validations and then calls SAVERECORD when X is False or
' UPDATERECORD when it is True. BTNENABLEDTRUE returns to browsing and applies permissions last.
' Validations also writes the tree account through Clsmain.SaveAcc or UpdateAcc before returning.
Option Compare Text
Imports System.Data.SqlClient
Partial Public Class FrmCustomers
    Inherits System.Windows.Forms.Form

    Sub FillCity()
        ' Option Compare Text makes these language comparisons case-insensitive. If the language
        ' is neither value, the city list is left unfilled.
        If currentLanguage = "ar-Sa" Then
            ' The cities are filtered through the CountryID column using the country selected now,
            ' so pick the country before calling this.
            Clsmain.FILLCOMBOBOX6("Cities", "CityNameArb", "CityID", "CountryID", CmbCountry.SelectedValue, CmbCity)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX6("Cities", "CityNameEng", "CityID", "CountryID", CmbCountry.SelectedValue, CmbCity)
        End If
    End Sub
    Sub FilltypeDefi()
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("InvoiceIndentifyType", "IndNameArb", "ID", CmbTypeDif)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("InvoiceIndentifyType", "IndNameEng", "ID", CmbTypeDif)
        End If
        ' Zero means no identification type. Validations relies on this, requiring no identity
        ' number while the value stays 0.
        CmbTypeDif.SelectedValue = 0
    End Sub
    Sub FillCombox()
        Dim sele As String = ""
        Dim ds As New DataSet
        ' Only salesmen of the current BranchID are listed.
        sele = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        ' The same DataSet is reused for the salesman list and the group list below.
        Clsmain.filldataset(CmbNameSalesman, ds, sele, "2")
        CmbNameSalesman.SelectedValue = 0
        sele = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=7"
        Clsmain.filldataset(CmbCustomerGroup, ds, sele, "2")
        CmbCustomerGroup.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Mirrors controls horizontally inside each TabPage found one level below the form. The new
    ''' Left is the page width minus the control's right edge: on a 500-wide page, a control at Left
    ''' 20 and 100 wide moves to Left 380. Controls placed directly on the form are not moved.
    ''' </summary>
    Sub flipflop()
        For Each ctrl As Control In Me.Controls

            With ctrl
            End With

            For Each ctrls As Control In ctrl.Controls
                If TypeOf ctrls Is TabPage Then
                    For Each crs As Control In ctrls.Controls
                        With crs
                            .Location = New Point(Val(ctrls.Width - (crs.Left + crs.Width)), crs.Top)

                        End With
                    Next
                End If

            Next
        Next
    End Sub
    ''' <summary>
    ''' Locks editing while FYear is True. BTNENABLEDTRUE re-enables New, Edit and Delete, so this
    ''' must run after it for the lock to hold.
    ''' </summary>
    Sub ArchiveFiles()
        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False

        End If
    End Sub
#Region "sRCH"
    ''' <summary>
    ''' Called last by BTNENABLEDTRUE so that permission checks override the blanket enabling done
    ''' there.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 109)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 110)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 111)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 112)

        ' Adding several accounts is allowed exactly when adding a single customer is allowed.
        BtnAddMultAcc.Enabled = BtnNew.Enabled

        BtnReportStatment.Enabled = ClsPer.HasPermission(PermissionString, 73)
        BtnPurchasesPriceItems.Enabled = ClsPer.HasPermission(PermissionString, 36)
        BtnReportOpeningBalance.Enabled = ClsPer.HasPermission(PermissionString, 74)
        BtnReportPurchasesMovement.Enabled = ClsPer.HasPermission(PermissionString, 68)
        BtnDebitLimieCustomer.Enabled = ClsPer.HasPermission(PermissionString, 42)

    End Sub

    ''' <summary>
    ''' Fills the search list with branch rows whose FrmValueCust is "0", showing the name column
    ''' for the current language.
    ''' </summary>
    Sub FillCom()
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "FrmValueCust", "0", "BranchID", BranchID, LisBSearch)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "FrmValueCust", "0", "BranchID", BranchID, LisBSearch)
        End If
    End Sub
#End Region

#Region "MODE OF WIRHT"

    ''' <summary>
    ''' Clears TextBoxes and ComboBoxes placed directly on the form, and TextBoxes on TabPages one
    ''' level down. ComboBoxes inside tab pages keep their selection, so BTNADDRECORD resets them
    ''' itself.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each frm In Me.Controls

            With frm
                If TypeOf frm Is TextBox Or TypeOf frm Is ComboBox Then
                    frm.Text = ""
                End If
            End With

            For Each ctrls As Control In frm.Controls
                If TypeOf ctrls Is TabPage Then
                    For Each crs As Control In ctrls.Controls
                        If TypeOf crs Is TextBox Then
                            With crs
                                .Text = ""
                            End With
                        End If
                    Next
                End If
            Next
        Next
        ' The balance boxes show zero rather than blank after clearing.
        TxtOpenBal.Text = 0
        TxtDebitBal.Text = 0
        TxtCreditBal.Text = 0
        TxtCurBal.Text = 0
    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        BTNADDRECORD()
    End Sub
    ''' <summary>
    ''' X = False marks new-record mode, which Validations and BTNSAVEANDUPDATERECORD read. Clearing
    ''' must come before the numbers below are filled in, or CLEARDATA would wipe them.
    ''' </summary>
    Sub BTNADDRECORD()
        X = False
        CLEARDATA()
        BtnEnableFalse()
        TxtCustomerID.Text = Clsmain.MaxRecord2("ProviderCustomers", "ProviderCustomerID")
        TxtCustomerNo.Text = Clsmain.MaxRecord6("ProviderCustomers", "ProviderCustomerCode", "FrmValueCust", 0, "BranchID", BranchID)

        ' If the branch's first customer account has no parent account (result 0), TxtAccountNo
        ' stays blank, and Validations then stops the save with the account-number message.
        If Clsmain.MaxAccount("Select MainAccountNo from TreeAccount where AccID=(select TOP 1 AccID  as Max from ProviderCustomers where FrmValueCust =" & 0 & " " & "and BranchID=" & BranchID & ")") = 0 Then

        Else
            ' The next account number is the highest AccID under the same parent account as the
            ' branch's first customer, plus one. For example, a highest AccID of 120105 gives
            ' 120106.
            TxtAccountNo.Text = Clsmain.MaxAccount("Select Max(AccID) As Max  from TreeAccount where MainAccountNo=(Select MainAccountNo from TreeAccount where AccID=(select TOP 1 AccID as Max from ProviderCustomers where FrmValueCust =" & 0 & " " & "and BranchID=" & BranchID & "))") + 1
        End If

        ' The proposed barcode is one above the highest barcode among the branch's customers, so a
        ' highest of 57 gives 58.
        TxtBarcodeNo.Text = Clsmain.MaxAccount("Select Max(BarcodeNo) from ProviderCustomers where FrmValueCust =" & 0 & " " & "and BranchID=" & BranchID & "") + 1

        CmbNameSalesman.SelectedValue = 0
        CmbType.SelectedIndex = 0
        CmbPrice.SelectedIndex = 0
        CmbCustomerGroup.SelectedValue = 0
        CmbSpecialOffers.SelectedIndex = 0
        CmbStats.SelectedIndex = 0

        CmbTypeDif.SelectedValue = 0
        ' New customers start with tax applied.
        ChAddTax.Checked = True

        FillBranchCustomer()

        ' Returns to the first tab and the Arabic name box so entry starts at the top.
        TabControl1.SelectedIndex = 0
        TxtCustomerNameArb.Focus()
    End Sub
    ''' <summary>
    ''' Its only effect is storing the passed ID in the shared CustomerID field.
    ''' </summary>
    Function GetC(ByVal CustIDR As String)
        CustomerID = CustIDR
    End Function
    ''' <summary>
    ''' Depth-first recursion disables every TextBox and ComboBox under root. The lines after the
    ''' loop run at every recursion level, so the search box, search combo and status filter end up
    ''' enabled, and Panel2 ends up disabled.
    ''' </summary>
    Sub EnableFalseTextBox(ByVal root As Control)

        For Each ctrl As Control In root.Controls

            EnableFalseTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then DirectCast(ctrl, TextBox).Enabled = False

            If TypeOf ctrl Is ComboBox Then DirectCast(ctrl, ComboBox).Enabled = False


        Next
        TxtSearch.Enabled = True
        CmbSearch.Enabled = True
        CmbStatsCu.Enabled = True
        Panel2.Enabled = False

    End Sub
    ''' <summary>
    ''' Mirror of EnableFalseTextBox: it enables every nested TextBox and ComboBox and also enables
    ''' Panel2.
    ''' </summary>
    Sub EnableTrueTextBox(ByVal root As Control)

        For Each ctrl As Control In root.Controls

            EnableTrueTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then DirectCast(ctrl, TextBox).Enabled = True

            If TypeOf ctrl Is ComboBox Then DirectCast(ctrl, ComboBox).Enabled = True
        Next
        TxtSearch.Enabled = True
        CmbSearch.Enabled = True
        CmbStatsCu.Enabled = True
        Panel2.Enabled = True

    End Sub
    ''' <summary>
    ''' Browsing state: Save and Undo are off, record actions are on, and the fields are locked.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnArchive.Enabled = True
        BtnBranchCustomer.Enabled = True


        LisBSearch.Enabled = True
        EnableFalseTextBox(Me)
        BtnBrowse.Enabled = False
        BtnAddMultAcc.Enabled = True
        SetThisFormPermissions()

    End Sub
    ''' <summary>
    ''' Editing state: only Save and Undo are available. Exit and the search list are off, so the
    ''' selected record cannot change while editing.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnArchive.Enabled = False
        BtnBranchCustomer.Enabled = False

        LisBSearch.Enabled = False
        EnableTrueTextBox(Me)
        BtnBrowse.Enabled = True
        BtnAddMultAcc.Enabled = False
    End Sub
#End Region
    ''' <summary>
    ''' Nothing is saved when Validations returns False. X chooses between inserting a new row and
    ''' updating the current one.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            If X = False Then
                SAVERECORD()
            ElseIf X = True Then
                UPDATERECORD()
            End If
        End If
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    ''' <summary>
    ''' When the name for the other language is blank, the name just typed is copied into it. Both
    ''' names are therefore filled before the duplicate checks and the account write.
    ''' </summary>
    Sub TestLanguege()
        If currentLanguage = "ar-Sa" And TxtCustomerNameEng.Text.Trim = "" Then
            TxtCustomerNameEng.Text = TxtCustomerNameArb.Text
        ElseIf currentLanguage = "en-Us" And TxtCustomerNameArb.Text.Trim = "" Then
            TxtCustomerNameArb.Text = TxtCustomerNameEng.Text
        End If
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows its message, switches to the tab
    ''' holding the field, focuses it and returns False. Some failures leave through GoTo EndSub and
    ''' others fall through the nested Else chain. Both end at the single return.
    ''' </summary>
    Function Validations() As Boolean
        TestLanguege()
        Dim IsValidate As Boolean = True
        ' An empty customer number returns at once, before any name check.
        If TxtCustomerNo.Text = "" Then
            TabControl1.SelectedIndex = 0
            MessageBox.Show(Clsmain.GetMsg("SelectNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtCustomerNo.Focus()
            Return False
        Else
            If currentLanguage = "ar-Sa" Then
                If TxtCustomerNameArb.Text = "" Then
                    TabControl1.SelectedIndex = 0
                    MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
                    TxtCustomerNameArb.Focus()
                    IsValidate = False
                    GoTo EndSub
                End If
            ElseIf currentLanguage = "en-Us" Then
                If TxtCustomerNameEng.Text = "" Then
                    TabControl1.SelectedIndex = 0
                    MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
                    TxtCustomerNameEng.Focus()
                    IsValidate = False
                    GoTo EndSub
                End If
            End If
            ' A blank account, or "0", means no account number was proposed or entered.
            If TxtAccountNo.Text = "" Or TxtAccountNo.Text = "0" Then
                TabControl1.SelectedIndex = 0
                MessageBox.Show(Clsmain.GetMsg("TxtAccountNoN"), Clsmain.GetMsg("HeaderRepN"))
                TxtAccountNo.Focus()
                IsValidate = False
            Else
                ' The duplicate-number check runs only for new records, because an edited record
                ' already owns its number.
                If X = False Then
                    If Clsmain.GetCount7("ProviderCustomers", "ProviderCustomerCode", TxtCustomerNo.Text, "FrmValueCust", 0, "BranchID", BranchID) = "0" Then
                    Else
                        TabControl1.SelectedIndex = 0
                        MessageBox.Show(Clsmain.GetMsg("NoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                        TxtCustomerNo.Focus()
                        IsValidate = False
                        GoTo EndSub
                    End If
                End If

                If currentLanguage = "ar-Sa" Then
                    ' Any result other than "0" counts as a clash, and the name is rejected.
                    If Clsmain.GetCountNot9("ProviderCustomers", "PCName", TxtCustomerNameArb.Text, "BranchID", BranchID, "FrmValueCust", 0, "ProviderCustomerCode", TxtCustomerNo.Text) = "0" Then

                    Else
                        TabControl1.SelectedIndex = 0
                        MessageBox.Show(Clsmain.GetMsg("NameFoundN"), Clsmain.GetMsg("HeaderRepN"))
                        TxtCustomerNameArb.Focus()
                        IsValidate = False
                        GoTo EndSub
                    End If
                ElseIf currentLanguage = "en-Us" Then
                    If Clsmain.GetCountNot9("ProviderCustomers", "PCNameEng", TxtCustomerNameEng.Text, "BranchID", BranchID, "FrmValueCust", 0, "ProviderCustomerCode", TxtCustomerNo.Text) = "0" Then

                    Else
                        TabControl1.SelectedIndex = 0
                        MessageBox.Show(Clsmain.GetMsg("NameFoundN"), Clsmain.GetMsg("HeaderRepN"))
                        TxtCustomerNameEng.Focus()
                        IsValidate = False
                        GoTo EndSub
                    End If
                End If
                ' TrimEnd makes an address of spaces count as empty.
                If TxtCustomerAddressArb.Text.TrimEnd = "" Then
                    TabControl1.SelectedIndex = 0
                    MessageBox.Show(Clsmain.GetMsg("Address"), Clsmain.GetMsg("HeaderRepN"))
                    TxtCustomerAddressArb.Focus()
                    IsValidate = False
                Else
                    If TxtDist.Text = "" Then
                        MessageBox.Show(Clsmain.GetMsg("District"), Clsmain.GetMsg("HeaderRepN"))
                        TxtDist.Focus()
                        IsValidate = False

                    Else
                        ' The length is checked after trimming, and only the length: "1234" fails,
                        ' while any five characters pass.
                        If Len(TxtZip.Text.Trim) <> 5 Then
                            TabControl1.SelectedIndex = 0
                            MessageBox.Show(Clsmain.GetMsg("PBox"), Clsmain.GetMsg("HeaderRepN"))
                            TxtZip.Focus()
                            IsValidate = False
                        Else
                            ' The building number must be exactly four characters. The next check
                            ' applies the same rule to the sub number.
                            If Len(TxtBulidNo.Text.Trim) <> 4 Then
                                TabControl1.SelectedIndex = 0
                                MessageBox.Show(Clsmain.GetMsg("BulidNo"), Clsmain.GetMsg("HeaderRepN"))
                                TxtBulidNo.Focus()
                                IsValidate = False
                            Else
                                If Len(TxtSubNo.Text.Trim) <> 4 Then
                                    TabControl1.SelectedIndex = 0
                                    MessageBox.Show(Clsmain.GetMsg("SubNo"), Clsmain.GetMsg("HeaderRepN"))
                                    TxtSubNo.Focus()
                                    IsValidate = False
                                Else
                                    ' The tax number is optional. If one is given, it must be 15
                                    ' characters and start and end with 3, so "300000000000003"
                                    ' passes and "310000000000001" fails on its last digit.
                                    If TxtTaxNo.Text.Trim <> "" Then
                                        If Len(TxtTaxNo.Text.Trim) <> 15 Then
                                            TabControl1.SelectedIndex = 1
                                            MessageBox.Show(Clsmain.GetMsg("TaxVat15"), Clsmain.GetMsg("HeaderRepN"))
                                            TxtTaxNo.Focus()
                                            IsValidate = False
                                            GoTo EndSub
                                        End If
                                        Dim first As String = TxtTaxNo.Text.Trim.Substring(0, 1)
                                        Dim lastDigit As String = TxtTaxNo.Text.Trim.Substring(Len(TxtTaxNo.Text.Trim) - 1, 1)
                                        ' Val turns a non-digit character into 0, so a letter at
                                        ' either end fails this test.
                                        If Val(first) <> 3 Or Val(lastDigit) <> 3 Then
                                            TabControl1.SelectedIndex = 1
                                            MessageBox.Show(Clsmain.GetMsg("TaxNoStartEnd"), Clsmain.GetMsg("HeaderRepN"))
                                            TxtTaxNo.Focus()
                                            IsValidate = False
                                            GoTo EndSub
                                        End If
                                    End If
                                    ' Once a type other than 0 is chosen, an identity number is
                                    ' required, and its length rule depends on the type value.
                                    If CmbTypeDif.SelectedValue <> 0 Then
                                        If TxtIdnitityNo.Text.Trim = "" Then
                                            TabControl1.SelectedIndex = 1
                                            MessageBox.Show(Clsmain.GetMsg("DefinNo"), Clsmain.GetMsg("HeaderRepN"))
                                            TxtIdnitityNo.Focus()
                                            IsValidate = False
                                            GoTo EndSub
                                        End If
                                        ' Types 2, 8, 9 and 11 need exactly ten characters.
                                        If (CmbTypeDif.SelectedValue = 2 Or CmbTypeDif.SelectedValue = 11 Or CmbTypeDif.SelectedValue = 8 Or CmbTypeDif.SelectedValue = 9) And Len(TxtIdnitityNo.Text.Trim) <> 10 Then
                                            TabControl1.SelectedIndex = 1
                                            MessageBox.Show(Clsmain.GetMsg("DefinNoLength"), Clsmain.GetMsg("HeaderRepN"))
                                            TxtIdnitityNo.Focus()
                                            IsValidate = False
                                            GoTo EndSub
                                        End If
                                        ' Type 7 needs fifteen characters, and the next check also
                                        ' requires a 3 at both ends, as for the tax number.
                                        If CmbTypeDif.SelectedValue = 7 And Len(TxtIdnitityNo.Text.Trim) <> 15 Then
                                            TabControl1.SelectedIndex = 1
                                            MessageBox.Show(Clsmain.GetMsg("DefinNoLength"), Clsmain.GetMsg("HeaderRepN"))
                                            TxtIdnitityNo.Focus()
                                            IsValidate = False
                                            GoTo EndSub
                                        End If
                                        If CmbTypeDif.SelectedValue = 7 And Len(TxtIdnitityNo.Text.Trim) = 15 Then
                                            Dim first As String = TxtIdnitityNo.Text.Substring(0, 1)
                                            Dim lastDigit As String = TxtIdnitityNo.Text.Substring(Len(TxtIdnitityNo.Text) - 1, 1)
                                            If Val(first) <> 3 Or Val(lastDigit) <> 3 Then
                                                TabControl1.SelectedIndex = 1
                                                MessageBox.Show(Clsmain.GetMsg("TaxNoStartEnd"), Clsmain.GetMsg("HeaderRepN"))
                                                TxtIdnitityNo.Focus()
                                                IsValidate = False
                                                GoTo EndSub
                                            End If

                                        End If

                                    End If
                                    ' The system settings are reloaded before their flags are
                                    ' read, so the two checks below use current values.
                                    ClsSys.GetSettingSystemDiscount()
                                    ' When this setting is on, a mobile number is required.
                                    If ClsSys.CustomerMobileCards Then
                                        If TxtMobile.Text.Trim = "" Then
                                            TabControl1.SelectedIndex = 0
                                            MessageBox.Show(Clsmain.GetMsg("PleaseCustomerMobile"), Clsmain.GetMsg("HeaderRepN"))
                                            TxtMobile.Focus()
                                            IsValidate = False
                                            GoTo EndSub
                                        End If
                                    End If
                                    ' When this setting is on, both a type and a number are
                                    ' required. Focus goes to the type box if no type is chosen,
                                    ' otherwise to the number box.
                                    If ClsSys.EnterIndentifyCustomer Then
                                        If TxtIdnitityNo.Text.Trim = "" Or CmbTypeDif.SelectedValue = 0 Then
                                            TabControl1.SelectedIndex = 1
                                            MessageBox.Show(Clsmain.GetMsg("EnterIndentifyCustomer"), Clsmain.GetMsg("HeaderRepN"))
                                            If CmbTypeDif.SelectedValue = 0 Then
                                                CmbTypeDif.Focus()
                                            Else
                                                TxtIdnitityNo.Focus()
                                            End If
                                            IsValidate = False
                                            GoTo EndSub
                                        End If
                                    End If

                                    If TxtAccountNo.Text <> "" Then
                                        If TxtAccountNo.Text <> "0" Then
                                            ' Rejects an account number already used by another
                                            ' customer of the branch.
                                            If Clsmain.GetCountNot9("ProviderCustomers", "AccID", TxtAccountNo.Text, "BranchID", BranchID, "FrmValueCust", 0, "ProviderCustomerCode", TxtCustomerNo.Text) = "0" Then
                                            Else
                                                TabControl1.SelectedIndex = 0
                                                MessageBox.Show(Clsmain.GetMsg("ReAccNoN"), Clsmain.GetMsg("HeaderRepN"))
                                                TxtCustomerNameArb.Focus()
                                                IsValidate = False
                                                GoTo EndSub
                                            End If
                                            If TxtAccountNo.Text <> "0" Then
                                                If TxtAccountNo.Text.ToString <> "" Then
                                                    ' The tree account is written here, during
                                                    ' validation and before SAVERECORD or UPDATERECORD
                                                    ' runs. A new record creates it under the parent
                                                    ' account of the branch's first customer, and an
                                                    ' edit updates its names and tax number.
                                                    If Clsmain.GetCountNot9("ProviderCustomers", "AccID", TxtAccountNo.Text, "FrmValueCust", 0, "BranchID", BranchID, "ProviderCustomerCode", TxtCustomerNo.Text) = "0" Then
                                                        If X = False Then
                                                            Clsmain.SaveAcc(TxtAccountNo.Text, TxtCustomerNameArb.Text, Clsmain.MaxAccount("Select MainAccountNo from TreeAccount where AccID=(select TOP 1 AccID as Max from ProviderCustomers where FrmValueCust =" & 0 & " " & "and BranchID=" & BranchID & ")"), "True", TxtTaxNo.Text, TxtCustomerNameEng.Text, 0, 0)
                                                        Else
                                                            Clsmain.UpdateAcc(TxtAccountNo.Text, TxtCustomerNameArb.Text, TxtTaxNo.Text, TxtCustomerNameEng.Text)
                                                        End If

                                                    Else
                                                        TabControl1.SelectedIndex = 0
                                                        MessageBox.Show(Clsmain.GetMsg("ReAccNoN"), Clsmain.GetMsg("HeaderRepN"))
                                                        TxtCustomerNameArb.Focus()
                                                        IsValidate = False

                                                    End If

                                                End If

                                            End If

                                        End If
                                    End If

                                End If
                            End If
                        End If
                    End If
                End If

' Every GoTo jump lands here, skipping the remaining checks, and IsValidate has already been set
' to False.
EndSub:
            End If

        End If
        Return IsValidate
    End Function


End Class
