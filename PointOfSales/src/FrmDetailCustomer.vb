' Collects a customer's contact, address, tax and identity details for a booking. It can fill them
' from an existing CustomersPoints row found by mobile or card number, and on save it inserts a
' new customer row when none exists for the mobile. A caller sets TSave and calls LoadFromParent
' before showing the form. Load binds the combos and Shown then applies the pending country, city
' and identity-type selection, because the combos need their items first. Saving runs SAVERECORD,
' which calls Validations, then SAVECUSTOMERRECORD, then stores the booking date and time and
' closes; SaveToParent reads the edited values back out through ByRef arguments.
Imports System.Data.SqlClient
Public Class FrmDetailCustomer
    Dim ClsPer As New Classes.ClsPermissions
    ''' <summary>
    ''' Shared helper used here for combo binding, messages, counters, logging and SMS sending.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Load calls GetSettingSystemDiscount on this instance; DisPercent, DisPercentCashBack,
    ''' SendSMSCusto and LetterPoint are read from it later.
    ''' </summary>
    Dim ClsSys As New Classes.ClsSettingSystem
    ''' <summary>
    ''' When the caller sets this to True before Load, the form opens with its inputs and Save
    ''' disabled, F5 does nothing, and no initial focus is applied.
    ''' </summary>
    Public TSave As Boolean = False

    ''' <summary>
    ''' These three hold the IDs passed to LoadFromParent until the Shown event applies them;
    ''' PendingCountryCity marks that they are waiting.
    ''' </summary>
    Private ParentCountryId As Integer = 0
    Private ParentCityId As Integer = 0
    Private ParentTypeIdentityNo As Integer = 0
    Private PendingCountryCity As Boolean = False
    ''' <summary>
    ''' SAVERECORD resets this before each insert attempt, and only the Catch in SAVECUSTOMERRECORD
    ''' sets it; while it is True the form stays open.
    ''' </summary>
    Private CustomerSaveFailed As Boolean = False
    ''' <summary>
    ''' Escape always closes the form. F5 saves only while BtnSave is enabled, but it returns True
    ''' either way, so the key never reaches the focused control.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
            Return True
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then SAVERECORD()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub FrmDetailCustomer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' FillCitys runs after FillCountrys because it reads the country combo's selected value to
        ' decide which cities to load.
        FillCars()
        FillCountrys()
        FillCitys()
        FillTypeDif()
        ClsSys.GetSettingSystemDiscount()
        SetFormEditMode(Not TSave)

    End Sub
    ''' <summary>
    ''' Toggles the text boxes, combos and date pickers as a group. Buttons are not touched by the
    ''' recursive helpers, so BtnSave is set explicitly. In edit mode the car combo stays locked
    ''' when BookNo is "4", and Undo is enabled in both modes.
    ''' </summary>
    Private Sub SetFormEditMode(editable As Boolean)
        If editable Then
            EnableTrueTextBox(Me)
            BtnSave.Enabled = True
            If BookNo = "4" Then
                CmbCarName.Enabled = False
            End If
        Else
            EnableFalseTextBox(Me)

            BtnSave.Enabled = False
        End If
        BtnUndo.Enabled = True
    End Sub
    ''' <summary>
    ''' Recurses into children before testing the skip list, so skipping a container does not
    ''' protect the controls inside it; the skip applies only to the exact control. Only TextBox and
    ''' ComboBox text is blanked, and DateTimePickers are left alone.
    ''' </summary>
    Public Sub ClearControls(ByVal root As Control, ByVal ParamArray skipControls() As Control)
        For Each ctl As Control In root.Controls
            ClearControls(ctl, skipControls)
            If IsSkippedControl(ctl, skipControls) Then Continue For
            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).Text = ""

            ElseIf TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).Text = ""
            End If

        Next
    End Sub

    ''' <summary>
    ''' Compares by reference. A call with no skip arguments passes an empty array, so the loop
    ''' simply finds nothing and returns False.
    ''' </summary>
    Private Function IsSkippedControl(ctrl As Control, skipControls() As Control) As Boolean
        If skipControls Is Nothing Then Return False
        For Each skip As Control In skipControls
            If ctrl Is skip Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Disables every TextBox, ComboBox and DateTimePicker at any depth under root. Containers,
    ''' labels and buttons keep their state.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctl As Control In root.Controls
            EnableFalseTextBox(ctl)

            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).Enabled = False

            End If
            If TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).Enabled = False

            End If
            If TypeOf ctl Is DateTimePicker Then
                DirectCast(ctl, DateTimePicker).Enabled = False

            End If
        Next

    End Sub
    ''' <summary>
    ''' Mirror of EnableFalseTextBox that re-enables the same three control types at every depth.
    ''' </summary>
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctl As Control In root.Controls
            EnableTrueTextBox(ctl)

            If TypeOf ctl Is TextBox Then
                DirectCast(ctl, TextBox).Enabled = True

            End If
            If TypeOf ctl Is ComboBox Then
                DirectCast(ctl, ComboBox).Enabled = True

            End If

            If TypeOf ctl Is DateTimePicker Then
                DirectCast(ctl, DateTimePicker).Enabled = True

            End If

        Next

    End Sub

    Private Sub FrmDetailCustomer_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' LoadFromParent runs before the combos are bound in Load, so selecting its IDs is
        ' deferred to here, where SelectedValue has items to match.
        If PendingCountryCity Then
            SetCountryCityType(ParentCountryId, ParentCityId, ParentTypeIdentityNo)
            PendingCountryCity = False
        End If
        ApplyInitialFocus()
    End Sub
    ''' <summary>
    ''' Skipped in read-only mode. If any of mobile, name or card already has text, focus goes to
    ''' the name (its text selected when non-empty); otherwise it goes to mobile. For example, a
    ''' caller that passed only a card number gets focus on an empty name box.
    ''' </summary>
    Private Sub ApplyInitialFocus()
        If TSave Then Return
        If TxtMobileNo.Text.Trim <> "" Or TxtCustomerName.Text.Trim <> "" Or TxtCardNo.Text.Trim <> "" Then
            TxtCustomerName.Focus()
            If TxtCustomerName.Text.Trim <> "" Then
                TxtCustomerName.SelectAll()
            End If
        Else
            TxtMobileNo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Text fields are written at once, but the three IDs are only stored and flagged, and Shown
    ''' applies them. A Nothing waybill leaves TxtWaybillNo unchanged, so callers without a waybill
    ''' do not blank it.
    ''' </summary>
    Public Sub LoadFromParent(customerName As String,
                          cardNo As String,
                          mobileNo As String,
                          taxNo As String,
                          address As String,
                          email As String,
                          identNo As String,
                          dist As String,
                          bulidNo As String,
                          subNo As String,
                          zip As String,
                          countryId As Integer,
                          cityId As Integer,
                          typeIdentityNo As Integer,
                          Optional waybillNo As String = Nothing)
        TxtCustomerName.Text = customerName
        TxtCardNo.Text = cardNo
        TxtMobileNo.Text = mobileNo
        TxtTaxNo.Text = taxNo
        TxtAddressCus.Text = address
        TxtEmialCustomer.Text = email
        TxtIdNo.Text = identNo
        TxtDist.Text = dist
        TxtBulidNo.Text = bulidNo
        TxtSubNo.Text = subNo
        TxtZip.Text = zip
        If waybillNo IsNot Nothing Then TxtWaybillNo.Text = waybillNo
        ParentCountryId = countryId
        ParentCityId = cityId
        ParentTypeIdentityNo = typeIdentityNo
        PendingCountryCity = True
    End Sub

    ''' <summary>
    ''' Country and city come back as "0" when they are unselected or Val gives 0. The identity type
    ''' is "0" only when it is Nothing; otherwise it is its value as text. Any exception while
    ''' reading the combos sets all three to "0". The waybill is written only when the caller passed
    ''' a non-Nothing value, because the test is on the incoming argument.
    ''' </summary>
    Public Sub SaveToParent(ByRef customerName As String,
                              ByRef cardNo As String,
                              ByRef mobileNo As String,
                              ByRef taxNo As String,
                              ByRef address As String,
                              ByRef email As String,
                              ByRef identNo As String,
                              ByRef dist As String,
                              ByRef bulidNo As String,
                              ByRef subNo As String,
                              ByRef zip As String,
                              ByRef countryId As String,
                              ByRef cityId As String,
                              ByRef typeIdentityNo As String,
                              Optional ByRef waybillNo As String = Nothing)
        customerName = TxtCustomerName.Text
        cardNo = TxtCardNo.Text
        mobileNo = TxtMobileNo.Text
        taxNo = TxtTaxNo.Text
        address = TxtAddressCus.Text
        email = TxtEmialCustomer.Text
        identNo = TxtIdNo.Text
        dist = TxtDist.Text
        bulidNo = TxtBulidNo.Text
        subNo = TxtSubNo.Text
        zip = TxtZip.Text
        Try
            countryId = If(CmbCountry.SelectedValue Is Nothing OrElse Val(CmbCountry.SelectedValue.ToString) = 0, "0", CmbCountry.SelectedValue.ToString)
            cityId = If(CmbCity.SelectedValue Is Nothing OrElse Val(CmbCity.SelectedValue.ToString) = 0, "0", CmbCity.SelectedValue.ToString)
            typeIdentityNo = If(CmbTypeDif.SelectedValue Is Nothing, "0", CmbTypeDif.SelectedValue.ToString)
        Catch ex As Exception
            countryId = "0"
            cityId = "0"
            typeIdentityNo = "0"
        End Try
        If waybillNo IsNot Nothing Then waybillNo = TxtWaybillNo.Text
    End Sub
    Public Sub FillCountrys()
        Dim DsCountrys As New DataSet
        Clsmain.filldataset(CmbCountry, DsCountrys, "SELECT CountryID,CConNameArb,CConNameEng FROM Country", "2")
    End Sub
    Public Sub FillCitys()
        ' Val turns an unselected (Nothing) or non-numeric value into 0.
        Dim CountryID As Integer = Val(CmbCountry.SelectedValue)
        Dim DsCitys As New DataSet
        Dim Mysql As String = ""
        If CountryID = 0 Then
            ' The always-false filter gives the combo its columns but no rows, so no country means
            ' an empty city list rather than every city.
            Mysql = "SELECT CityID,CityNameArb,CityNameEng FROM Cities WHERE 1=0"
        Else
            Mysql = "SELECT CityID,CityNameArb,CityNameEng FROM Cities WHERE CountryID=" & CountryID
        End If
        Clsmain.filldataset(CmbCity, DsCitys, Mysql, "2")
    End Sub
    Public Sub FillCars()

        Dim DsCars As New DataSet
        Dim Mysql As String
        ' The same "TypeCar | PlantNo" text is returned under both MA and ME, so the display is
        ' the same whichever of the two the binding uses.
        Mysql = "SELECT NoID,TypeCar + ' | ' + PlantNo as MA,TypeCar + ' | ' + PlantNo as ME FROM CarsData"
        Clsmain.filldataset(CmbCarName, DsCars, Mysql, "2")
        CmbCarName.SelectedValue = 0
    End Sub
    Public Sub FillTypeDif()
        ' Only "ar-Sa" selects the Arabic name column; every other language gets the English one.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("InvoiceIndentifyType", "IndNameArb", "ID", CmbTypeDif)
        Else
            Clsmain.FILLCOMBOBOX4("InvoiceIndentifyType", "IndNameEng", "ID", CmbTypeDif)
        End If
        CmbTypeDif.SelectedValue = CInt(0)
    End Sub
    ''' <summary>
    ''' Order matters: the country is set first, FillCitys reloads cities for it, and only then is
    ''' the city selected. Selecting the city before the reload would miss. For example (5, 12, 2)
    ''' selects country "5", loads its cities, selects city "12" and type 2. Any exception is
    ''' swallowed, so steps after a failure are silently not applied.
    ''' </summary>
    Friend Sub SetCountryCityType(ByVal countryId As Integer, ByVal cityId As Integer, ByVal typeIdentityNo As Integer)
        Try
            If countryId = 0 Then
                CmbCountry.SelectedValue = 0
            Else
                ' Non-zero IDs are matched as strings, and zero is assigned as an integer.
                CmbCountry.SelectedValue = countryId.ToString
            End If
            FillCitys()
            If cityId = 0 Then
                CmbCity.SelectedValue = 0
            Else
                CmbCity.SelectedValue = cityId.ToString
            End If

            CmbTypeDif.SelectedValue = typeIdentityNo
        Catch ex As Exception
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Shared by the name, district and address boxes. The keyboard switches only for "ar-Sa" or
    ''' "en-Us"; any other language leaves it as it is.
    ''' </summary>
    Private Sub TxtCustomerName_GotFocus(sender As Object, e As EventArgs) Handles TxtCustomerName.GotFocus, TxtDist.GotFocus, TxtAddressCus.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus through a fixed chain across the KeyUp handlers: mobile, then card (or
    ''' name if card is disabled), name, email, district, address, building no., sub no., country,
    ''' city, zip, tax no., identity type, ID no., car, waybill, and Save, where Enter saves. The
    ''' date picker goes to the time picker, which goes to Save.
    ''' </summary>
    Private Sub TxtCustomerName_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCustomerName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtEmialCustomer.Focus()
        End Select
    End Sub
    Private Sub TxtMobileNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtMobileNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                ' Enter accepts an empty mobile or one of exactly 10 or 12 characters after
                ' trimming. For example, 11 characters shows the message and keeps focus here.
                If Len(TxtMobileNo.Text.Trim()) = 0 Or Len(TxtMobileNo.Text.Trim()) = 10 Or Len(TxtMobileNo.Text.Trim()) = 12 Then

                    If TxtCardNo.Enabled = True Then
                        TxtCardNo.Focus()
                    Else
                        TxtCustomerName.Focus()
                    End If

                Else
                    MessageBox.Show(Clsmain.GetMsg("MobileNoPoint"), Clsmain.GetMsg("HeaderRepN"))
                    TxtMobileNo.Focus()
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Mobile, date, time, car and the three ID combos are excluded from text clearing. The combos
    ''' are reset through SetCountryCityType(0, 0, 0) instead, which also empties the city list. The
    ''' card box is re-enabled so a new card number can be typed.
    ''' </summary>
    Public Sub ClearCustomerFields()
        ClearControls(Me, TxtMobileNo, DTDateInc, TMInc, CmbCarName, CmbCountry, CmbCity, CmbTypeDif)
        SetCountryCityType(0, 0, 0)

        TxtCardNo.Enabled = True
    End Sub
    ''' <summary>
    ''' Does nothing for a blank mobile; otherwise looks up by mobile.
    ''' </summary>
    Public Sub DisplayCustomerByMobile()
        If TxtMobileNo.Text.Trim = "" Then Exit Sub
        DisplayMobileDiscount("m")
    End Sub
    ''' <summary>
    ''' "m" looks up by mobile and "c" by card number; any other value returns before a query is
    ''' run. Only the first matching row is read. A row with PoCustomerType 0 fills the form, a row
    ''' with any other type is reported and cleared, and no row clears the form while keeping the
    ''' trimmed mobile. Every exception is swallowed silently.
    ''' </summary>
    Public Sub DisplayMobileDiscount(ByVal M As String)
        Try
            Using ConN As New SqlConnection(SqlConstring)
                Using Com As New SqlCommand

                    Com.Connection = ConN
                    If M = "m" Then
                        Com.CommandText = "SELECT * FROM CustomersPoints WHERE PoCustomerMobile=@Mobile"
                        Com.Parameters.Add("@Mobile", SqlDbType.NVarChar, 50).Value = TxtMobileNo.Text.Trim()
                    ElseIf M = "c" Then
                        Com.CommandText = "SELECT * FROM CustomersPoints WHERE PoCustomerCardNo=@CardNo"
                        Com.Parameters.Add("@CardNo", SqlDbType.NVarChar, 50).Value = TxtCardNo.Text.Trim()
                    Else
                        Exit Sub
                    End If
                    ConN.Open()
                    Using MyRed As SqlDataReader = Com.ExecuteReader
                        If MyRed.Read Then
                            ' A type of 0 marks a usable customer, and SAVECUSTOMERRECORD inserts
                            ' new customers with type 0.
                            If Val(MyRed!PoCustomerType) = 0 Then
                                TxtCustomerName.Text = MyRed!PoCustomerName.ToString
                                TxtMobileNo.Text = MyRed!PoCustomerMobile.ToString
                                TxtAddressCus.Text = MyRed!PoCustomerAddress.ToString
                                TxtCardNo.Text = MyRed!PoCustomerCardNo.ToString
                                TxtTaxNo.Text = MyRed!TaxNo.ToString
                                TxtIdNo.Text = MyRed!NationalIDNo.ToString
                                TxtEmialCustomer.Text = MyRed!PoCustomerEmail.ToString
                                TxtDist.Text = MyRed!PCIDistrict.ToString
                                TxtBulidNo.Text = MyRed!PCBulidNo.ToString
                                TxtSubNo.Text = MyRed!PCExtraNo.ToString
                                TxtZip.Text = MyRed!Zip.ToString
                                Dim CID As Integer = 0
                                Dim CTID As Integer = 0
                                ' A NULL or zero country or city maps to 0, which
                                ' SetCountryCityType treats as no selection.
                                If Not (IsDBNull(MyRed!CountryID)) AndAlso (Val(MyRed!CountryID.ToString) <> 0) Then
                                    CID = Val(MyRed!CountryID.ToString)
                                End If

                                If Not (IsDBNull(MyRed!CityID)) AndAlso (Val(MyRed!CityID.ToString) <> 0) Then
                                    CTID = Val(MyRed!CityID.ToString)
                                End If
                                SetCountryCityType(CID, CTID, Val(MyRed!TypeIdnitityNo.ToString))
                                ' An existing card number locks the card box, so it cannot be
                                ' edited and its Leave lookup is skipped.
                                If TxtCardNo.Text <> "" Then
                                    TxtCardNo.Enabled = False
                                Else
                                    TxtCardNo.Enabled = True
                                End If
                            Else
                                MessageBox.Show(Clsmain.GetMsg("NoActiveCardNo"), Clsmain.GetMsg("HeaderRepN"))
                                ClearCustomerFields()
                                TxtCustomerName.Focus()
                            End If
                        Else
                            ClearCustomerFields()
                            TxtMobileNo.Text = TxtMobileNo.Text.Trim()
                            ' Permission 415 is the same check that lets SAVECUSTOMERRECORD
                            ' insert. Only mobile lookups get a proposed card number, which is the
                            ' numeric maximum plus one; for example a maximum of 1500 gives
                            ' "1501".
                            If ClsPer.HasPermission(PermissionString, 415) = True Then
                                If M = "m" Then
                                    TxtCardNo.Text = Clsmain.MaxAccount("Select max(CAST(PoCustomerCardNo AS  Int)) as D from CustomersPoints") + 1

                                    ' When MaxAccount returns 0, the sum is 1 and the card box is
                                    ' left empty instead.
                                    If TxtCardNo.Text = "0" Or TxtCardNo.Text = "1" Then
                                        TxtCardNo.Text = ""
                                    End If

                                End If

                            End If
                        End If
                    End Using
                End Using
            End Using
            Exit Sub
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' An empty mobile is ignored. Nine or fewer characters shows a message and keeps focus, with
    ''' no lookup. Longer text is looked up first; then, only when SMS sending is enabled, lengths
    ''' other than 10 or 12 are rejected. Without SMS, 11 characters passes here, but Validations
    ''' rejects it on save.
    ''' </summary>
    Private Sub TxtMobileNo_Leave(sender As Object, e As EventArgs) Handles TxtMobileNo.Leave
        Dim Txt As String = TxtMobileNo.Text.Trim()
        If Txt = "" Then Exit Sub
        If Len(Txt) <= 9 Then
            MessageBox.Show(Clsmain.GetMsg("MobileNoPoint"), Clsmain.GetMsg("HeaderRepN"))
            TxtMobileNo.Focus()
        Else
            DisplayCustomerByMobile()
            If ClsSys.SendSMSCusto = True Then
                If Not Len(Txt) = 10 And Not Len(Txt) = 12 Then

                    MessageBox.Show(Clsmain.GetMsg("MobileNoPoint"), Clsmain.GetMsg("HeaderRepN"))
                    TxtMobileNo.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub TxtCardNo_Leave(sender As Object, e As EventArgs) Handles TxtCardNo.Leave
        ' A locked card box belongs to a customer already loaded, so no second lookup runs.
        If TxtCardNo.Enabled = False Then Exit Sub
        Dim Txt As String = TxtCardNo.Text.Trim()
        If Txt = "" Then Exit Sub
        DisplayMobileDiscount("c")
    End Sub

    Private Sub TxtCardNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCardNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtCustomerName.Focus()
        End Select
    End Sub

    Private Sub TxtAddressCus_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtAddressCus.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13

                TxtBulidNo.Focus()

        End Select
    End Sub
    Private Sub TxtBulidNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtBulidNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13

                TxtSubNo.Focus()

        End Select
    End Sub

    Private Sub TxtSubNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSubNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13

                CmbCountry.Focus()

        End Select
    End Sub
    Private Sub TxtDist_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDist.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13

                TxtAddressCus.Focus()

        End Select
    End Sub
    Private Sub TxtZip_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtZip.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13

                TxtTaxNo.Focus()

        End Select
    End Sub
    Private Sub CmbCountry_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCountry.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13

                CmbCity.Focus()

        End Select
    End Sub
    Private Sub CmbCity_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCity.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13

                TxtZip.Focus()

        End Select
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only for user changes, not for code that sets SelectedValue,
    ''' which is why SetCountryCityType reloads the cities itself. After a country change the city
    ''' is reset.
    ''' </summary>
    Private Sub CmbCountry_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbCountry.SelectionChangeCommitted
        FillCitys()
        CmbCity.SelectedValue = CInt(0)
    End Sub

    ''' <summary>
    ''' Inserts only. It returns silently, without setting CustomerSaveFailed, when permission 415
    ''' is missing, the mobile is blank, or the mobile already exists (GetCount3 does not give "0").
    ''' In those cases SAVERECORD still closes the form, and field edits to an existing customer are
    ''' not written anywhere by this method.
    ''' </summary>
    Public Sub SAVECUSTOMERRECORD()
        If ClsPer.HasPermission(PermissionString, 415) = False Then Exit Sub

        If TxtMobileNo.Text.Trim() = "" Then Exit Sub

        If Clsmain.GetCount3("CustomersPoints", "PoCustomerMobile", TxtMobileNo.Text.Trim()) <> "0" Then
            Exit Sub
        End If

        ' The new customer number is taken before the connection opens, and it is used both for
        ' the insert and for the log entry below.
        Dim tmpMaxNoID As String = Clsmain.MaxRecord2("CustomersPoints", "PoCustomerNo")
        Try
            Using Conn As New SqlConnection(SqlConstring)
                Using Com As New SqlCommand

                    Com.Connection = Conn
                    Com.CommandType = CommandType.Text
                    Conn.Open()

                    Com.CommandText = "INSERT INTO [dbo].[CustomersPoints]([PoCustomerNo],[PoCustomerName],[PoCustomerAddress],[PoCustomerEmail],[PoCustomerType],[PoCustomerCardNo],[PoCustomerMobile],[PoCustomerNotes],[PoDateCreate],[PoBranchNo],[TaxNo],[NationalIDNo],[PoDateBirth],[PoRateCash],[PoRateCashBack],[GroupNo],[PCIDistrict],[PCBulidNo],[PCExtraNo],[Zip],[TypeIdnitityNo],[CountryID],[CityID]) Values (@PoCustomerNo,@PoCustomerName,@PoCustomerAddress,@PoCustomerEmail,@PoCustomerType,@PoCustomerCardNo,@PoCustomerMobile,@PoCustomerNotes,@PoDateCreate,@PoBranchNo,@TaxNo,@NationalIDNo,@PoDateBirth,@PoRateCash,@PoRateCashBack,@GroupNo,@PCIDistrict,@PCBulidNo,@PCExtraNo,@Zip,@TypeIdnitityNo,@CountryID,@CityID)"
                    ' Values are assigned below by index, so they follow this Add order, not the
                    ' column order in the INSERT text. Reordering these lines without renumbering
                    ' the assignments would put values in the wrong columns.
                    Com.Parameters.Add("@PoCustomerNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PoBranchNo", SqlDbType.Int).Direction = ParameterDirection.Input

                    Com.Parameters.Add("@PoCustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PoCustomerNotes", SqlDbType.NText).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PoCustomerCardNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PoDateCreate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PoCustomerMobile", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PoCustomerAddress", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PoCustomerEmail", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PoCustomerType", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@TaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                    Com.Parameters.Add("@NationalIDNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PoDateBirth", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PoRateCash", SqlDbType.Float).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PoRateCashBack", SqlDbType.Float).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@GroupNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input


                    ' Indexes 0 to 22 follow the Add order: number, branch, name, notes, card,
                    ' created date, mobile, address, email, type, tax, national ID, birth date,
                    ' cash rate, cashback rate, group, district, building, extra no., zip,
                    ' identity type, country, city.
                    Com.Parameters(0).Value = tmpMaxNoID
                    Com.Parameters(1).Value = BranchID

                    Com.Parameters(2).Value = TxtCustomerName.Text
                    Com.Parameters(3).Value = ""
                    Com.Parameters(4).Value = TxtCardNo.Text
                    ' The created date is stored as text in year/month/day order, not as a date
                    ' type.
                    Com.Parameters(5).Value = Format(Now, "yyyy/MM/dd")
                    Com.Parameters(6).Value = TxtMobileNo.Text
                    Com.Parameters(7).Value = TxtAddressCus.Text
                    Com.Parameters(8).Value = TxtEmialCustomer.Text
                    ' New customers get type 0, the value DisplayMobileDiscount treats as usable.
                    Com.Parameters(9).Value = 0
                    Com.Parameters(10).Value = TxtTaxNo.Text
                    Com.Parameters(11).Value = TxtIdNo.Text
                    Com.Parameters(12).Value = ""
                    ' Val turns an empty or non-numeric setting into 0, so the rates fall back to
                    ' 0.
                    Com.Parameters(13).Value = Val(ClsSys.DisPercent)
                    Com.Parameters(14).Value = Val(ClsSys.DisPercentCashBack)
                    Com.Parameters(15).Value = 0
                    Com.Parameters(16).Value = TxtDist.Text
                    Com.Parameters(17).Value = TxtBulidNo.Text
                    Com.Parameters(18).Value = TxtSubNo.Text
                    Com.Parameters(19).Value = TxtZip.Text
                    Com.Parameters(20).Value = CmbTypeDif.SelectedValue
                    ' A zero country or city is stored as NULL. DisplayMobileDiscount maps NULL
                    ' back to 0 when reading.
                    If Val(CmbCountry.SelectedValue) = 0 Then
                        Com.Parameters(21).Value = DBNull.Value
                    Else
                        Com.Parameters(21).Value = CmbCountry.SelectedValue
                    End If
                    If Val(CmbCity.SelectedValue) = 0 Then
                        Com.Parameters(22).Value = DBNull.Value
                    Else
                        Com.Parameters(22).Value = CmbCity.SelectedValue
                    End If
                    Dim S As Integer = Com.ExecuteNonQuery()
                    ' The log entry and SMS run only when a row was actually inserted.
                    If S > 0 Then
                        Clsmain.SaveAllTransfer("إضافة عميل قطافي", CInt(96), 0, CStr(tmpMaxNoID), BranchID)
                        ' The SMS goes out only when SMS is enabled, the internet check passes and
                        ' the message text is non-empty; the mobile passes through
                        ' CheckMobileCustomer first.
                        If ClsSys.SendSMSCusto = True Then
                            If Clsmain.ConnectToInternet() = True Then
                                If ClsSys.LetterPoint <> "" Then
                                    Clsmain.SendMobileAsync(Clsmain.CheckMobileCustomer(TxtMobileNo.Text), ClsSys.LetterPoint, "C")
                                End If


                            End If
                        End If
                    End If
                End Using
            End Using
        Catch ex As Exception
            ' Only a thrown exception sets the failure flag, so SAVERECORD keeps the form open
            ' after showing the error.
            CustomerSaveFailed = True
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' Closes without validating or saving, and without setting BooKDate or BookTime.
    ''' </summary>
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        Me.Close()
    End Sub

    Private Sub CmbCarName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCarName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtWaybillNo.Focus()
        End Select
    End Sub
    Private Sub CmbTypeDif_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeDif.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtIdNo.Focus()

        End Select
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SAVERECORD()
    End Sub
    ''' <summary>
    ''' After validation passes, the form stores the booking date/time and closes even if
    ''' SAVECUSTOMERRECORD skipped the insert. If the insert failed, the form stays open.
    ''' </summary>
    Public Sub SAVERECORD()
        If Validations() = True Then
            ' Reset on every attempt so a failure from an earlier click does not block this one.
            CustomerSaveFailed = False
            SAVECUSTOMERRECORD()
            If CustomerSaveFailed Then Exit Sub
            ' Both values are the pickers' displayed Text, so their format follows each picker's
            ' display format.
            BooKDate = DTDateInc.Text
            BookTime = TMInc.Text
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows a message, focuses
    ''' the field and returns False. Name and mobile are required, and mobile must be 10 or 12
    ''' characters. Next come zip (5 characters), building (4) and sub no. (4); each applies only
    ''' when non-empty, and they form an ElseIf chain, so only the first bad one is reported. Tax
    ''' and identity checks run only when those three pass.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        If TxtCustomerName.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
            TxtCustomerName.Focus()
            Validations = False
        ElseIf TxtMobileNo.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("PleaseCustomerMobile"), Clsmain.GetMsg("HeaderRepN"))
            TxtMobileNo.Focus()
            Validations = False

        Else
            If Len(TxtMobileNo.Text.Trim()) = 10 Or Len(TxtMobileNo.Text.Trim()) = 12 Then
            Else
                MessageBox.Show(Clsmain.GetMsg("MobileNoPoint"), Clsmain.GetMsg("HeaderRepN"))
                TxtMobileNo.Focus()
                Validations = False
                Exit Function
            End If
            If TxtZip.Text.Trim <> "" And Len(TxtZip.Text.Trim) <> 5 Then
                MessageBox.Show(Clsmain.GetMsg("PBox"), Clsmain.GetMsg("HeaderRepN"))
                TxtZip.Focus()
                Validations = False
            ElseIf TxtBulidNo.Text.Trim <> "" And Len(TxtBulidNo.Text.Trim) <> 4 Then
                MessageBox.Show(Clsmain.GetMsg("BulidNo"), Clsmain.GetMsg("HeaderRepN"))
                TxtBulidNo.Focus()
                Validations = False
            ElseIf TxtSubNo.Text.Trim <> "" And Len(TxtSubNo.Text.Trim) <> 4 Then
                MessageBox.Show(Clsmain.GetMsg("SubNo"), Clsmain.GetMsg("HeaderRepN"))
                TxtSubNo.Focus()
                Validations = False
            Else
                ' A tax number is optional, but when given it must be 15 characters that start and
                ' end with 3, and it then also requires a country and a city. For example
                ' "300000000000003" passes, while "310000000000002" fails on the last digit.
                If TxtTaxNo.Text.Trim <> "" Then
                    If Len(TxtTaxNo.Text.Trim) <> 15 Then
                        MessageBox.Show(Clsmain.GetMsg("TaxVat15"), Clsmain.GetMsg("HeaderRepN"))
                        TxtTaxNo.Focus()
                        Validations = False
                        Exit Function
                    End If

                    ' The first and last characters are read after trimming. Val of a single digit
                    ' character gives that digit, and a non-digit gives 0.
                    Dim T As String = TxtTaxNo.Text.Trim.Substring(0, 1)
                    Dim T2 As String = TxtTaxNo.Text.Trim.Substring(Len(TxtTaxNo.Text.Trim) - 1, 1)

                    If Val(T) <> 3 Or Val(T2) <> 3 Then
                        MessageBox.Show(Clsmain.GetMsg("TaxNoStartEnd"), Clsmain.GetMsg("HeaderRepN"))
                        TxtTaxNo.Focus()
                        Validations = False
                        Exit Function
                    End If

                    If Val(CmbCountry.SelectedValue) = 0 Then
                        MessageBox.Show(Clsmain.GetMsg("PleaseSelectCountry"), Clsmain.GetMsg("HeaderRepN"))
                        CmbCountry.Focus()
                        Validations = False
                        Exit Function
                    End If
                    If Val(CmbCity.SelectedValue) = 0 Then
                        MessageBox.Show(Clsmain.GetMsg("PleaseSelectCity"), Clsmain.GetMsg("HeaderRepN"))
                        CmbCity.Focus()
                        Validations = False
                        Exit Function
                    End If

                End If
                ' Any non-zero identity type requires an ID number. Types 2, 8, 9 and 11 need
                ' exactly 10 characters, and type 7 needs 15 that start and end with 3. Other
                ' non-zero types accept any non-empty length.
                If CmbTypeDif.SelectedValue <> 0 Then
                    If TxtIdNo.Text.Trim = "" Then
                        MessageBox.Show(Clsmain.GetMsg("DefinNo"), Clsmain.GetMsg("HeaderRepN"))
                        TxtIdNo.Focus()
                        Validations = False
                        Exit Function
                    ElseIf (CmbTypeDif.SelectedValue = 2 Or CmbTypeDif.SelectedValue = 11 Or CmbTypeDif.SelectedValue = 8 Or CmbTypeDif.SelectedValue = 9) And Len(TxtIdNo.Text.Trim()) <> 10 Then
                        MessageBox.Show(Clsmain.GetMsg("DefinNoLength"), Clsmain.GetMsg("HeaderRepN"))
                        TxtIdNo.Focus()
                        Validations = False
                        Exit Function
                    ElseIf CmbTypeDif.SelectedValue = 7 And Len(TxtIdNo.Text.Trim()) <> 15 Then
                        MessageBox.Show(Clsmain.GetMsg("DefinNoLength"), Clsmain.GetMsg("HeaderRepN"))
                        TxtIdNo.Focus()
                        Validations = False
                        Exit Function
                    ElseIf CmbTypeDif.SelectedValue = 7 And Len(TxtIdNo.Text.Trim()) = 15 Then
                        Dim T1 As String = TxtIdNo.Text.Trim.Substring(0, 1)
                        Dim T3 As String = TxtIdNo.Text.Trim.Substring(Len(TxtIdNo.Text.Trim) - 1, 1)
                        If Val(T1) <> 3 Or Val(T3) <> 3 Then
                            MessageBox.Show(Clsmain.GetMsg("TaxNoStartEnd"), Clsmain.GetMsg("HeaderRepN"))
                            TxtIdNo.Focus()
                            Validations = False
                            Exit Function
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Enter on the focused Save button saves directly, even though BtnSave_Click also saves.
    ''' </summary>
    Private Sub BtnSave_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnSave.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                SAVERECORD()

        End Select
    End Sub

    Private Sub DTDateInc_KeyUp(sender As Object, e As KeyEventArgs) Handles DTDateInc.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TMInc.Focus()
        End Select
    End Sub

    Private Sub TMInc_KeyUp(sender As Object, e As KeyEventArgs) Handles TMInc.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                BtnSave.Focus()

        End Select
    End Sub

    Private Sub TxtTaxNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTaxNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                CmbTypeDif.Focus()

        End Select
    End Sub

    Private Sub TxtWaybillNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtWaybillNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                BtnSave.Focus()
        End Select
    End Sub

    Private Sub TxtEmialCustomer_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtEmialCustomer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtDist.Focus()
        End Select
    End Sub

    Private Sub TxtIdNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtIdNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                CmbCarName.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Shared by the mobile, sub no., building no., zip, tax and ID boxes. It lets through Enter
    ''' (13), NUL (0), Backspace (8) and characters IsNumeric accepts, and swallows any other key
    ''' such as a letter.
    ''' </summary>
    Private Sub TxtMobileNo_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TxtMobileNo.KeyPress, TxtSubNo.KeyPress, TxtBulidNo.KeyPress, TxtZip.KeyPress, TxtTaxNo.KeyPress, TxtIdNo.KeyPress
        If (Asc(e.KeyChar) <> 13) AndAlso (Asc(e.KeyChar) <> 0) AndAlso (Asc(e.KeyChar) <> 8) AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Non-empty tax text of any length other than 15 pulls focus back without a message. This
    ''' check uses the untrimmed length, while Validations trims first.
    ''' </summary>
    Private Sub TxtTaxNo_Leave(sender As Object, e As EventArgs) Handles TxtTaxNo.Leave
        If TxtTaxNo.Text.Trim <> "" Then
            If Len(TxtTaxNo.Text) = 15 Then
            Else
                TxtTaxNo.Focus()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Non-empty text of any length other than 10 (or 15 for identity type 7) pulls focus back,
    ''' without a message.
    ''' </summary>
    Private Sub TxtIdNo_Leave(sender As Object, e As EventArgs) Handles TxtIdNo.Leave
        If TxtIdNo.Text.Trim <> "" Then
            ' The length here is untrimmed. For type 7 a 10-character value is also accepted here,
            ' but Validations rejects it later because type 7 needs 15.
            If Len(TxtIdNo.Text) = 10 Or (Val(CmbTypeDif.SelectedValue) = 7 And Len(TxtIdNo.Text) = 15) Then
            Else
                TxtIdNo.Focus()

            End If
        End If
    End Sub

End Class
