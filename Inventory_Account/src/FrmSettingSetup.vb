' Loads the active financial year, the branch with BWType 0, the first administrator user
' (TypeUser 0) and the company record into four tab pages, then writes edits back in a fixed
' order. On Load the country, city and identifier-type combos are filled in the current language
' before the records are read, so the stored IDs can be selected. Saving runs Validations, then
' the year, user, ShowSetup flag, company procedure and branch update, and closes the form only
' when every write that returns a result succeeds. OpenFileDialog1.FileName is shared state
' between the logo buttons and the company save: "" means no file chosen, "-1" means the logo was
' cleared, and anything else is read as a file path.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO

Public Class FrmSettingSetup
    ''' <summary>
    ''' Helper used throughout for combo filling, message text by key, single-value lookups and
    ''' calendar conversion.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses
    Dim BasicData As New BasicData.ClsBasicData
    ''' <summary>
    ''' The order matters: FillCountry and FilltypeDefi must run before ShowComponyData so its
    ''' SelectedValue assignments find items. ShowYear must also run after the date pickers are
    ''' ready. An exception in any step skips all later steps without a message.
    ''' </summary>
    Private Sub FrmSettingSetup_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' "ar-Sa" keeps the designed layout, and "en-Us" mirrors it. Any other value neither
            ' mirrors the layout nor fills the country, city or identifier combos.
            If currentLanguage = "ar-Sa" Then
            ElseIf currentLanguage = "en-Us" Then
                flipflop()
            End If
            FillCountry()
            FillCity()
            FilltypeDefi()
            ShowYear()
            ShowComponyData()
            ShowBranches()
            ShowGroupUsers()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the layout left to right, but only for controls placed directly on a TabPage that is
    ''' a child of a top-level form control. Controls nested deeper inside those pages, and controls
    ''' outside tab pages, keep their positions.
    ''' </summary>
    Sub flipflop()
        For Each myControl As Windows.Forms.Control In Me.Controls
            Dim q As Windows.Forms.Control = myControl
            q = Nothing

            For Each c As Windows.Forms.Control In myControl.Controls
                If TypeOf c Is TabPage Then
                    For Each newCC As Windows.Forms.Control In c.Controls
                        With newCC
                            ' New Left = page width − (old Left + width), so the right edge gap
                            ' becomes the left edge gap. Example: on a 600-wide page, a control at
                            ' Left 50 with width 100 moves to Left 450.
                            .Location = New System.Drawing.Point(Val(c.Width - (newCC.Left + newCC.Width)), newCC.Top)
                        End With
                    Next
                End If
            Next

        Next
    End Sub
    ''' <summary>
    ''' Only the display column changes with the language. The value column is always CountryID,
    ''' which the company save reads back through SelectedValue.
    ''' </summary>
    Sub FillCountry()
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("Country", "CConNameArb", "CountryID", CmbCountry)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("Country", "CConNameEng", "CountryID", CmbCountry)
        End If
    End Sub
    ''' <summary>
    ''' The city list is filtered by whatever CmbCountry currently holds, so this must be called
    ''' again after every country change. Load, the country commit event, ShowComponyData and
    ''' BtnCountry all do so.
    ''' </summary>
    Sub FillCity()
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX6("Cities", "CityNameArb", "CityID", "CountryID", CmbCountry.SelectedValue, CmbCity)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX6("Cities", "CityNameEng", "CityID", "CountryID", CmbCountry.SelectedValue, CmbCity)
        End If
    End Sub
    ''' <summary>
    ''' Lists identifier types with IndType "0", showing the Arabic or English name and keeping ID
    ''' as the value.
    ''' </summary>
    Sub FilltypeDefi()
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX6("InvoiceIndentifyType", "IndNameArb", "ID", "IndType", "0", CmbTypeDif)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX6("InvoiceIndentifyType", "IndNameEng", "ID", "IndType", "0", CmbTypeDif)
        End If
        ' Value 0 is the "no identifier type" state. Validations skips the identifier checks for
        ' it, and CmbTypeDif_SelectionChangeCommitted disables and clears TxtDefinNo for it.
        CmbTypeDif.SelectedValue = 0
    End Sub
    Private Sub CmbTypeDif_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeDif.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Returns True only after ExecuteNonQuery completes. On any exception the message is shown and
    ''' the function result stays False, which makes BTNSAVEANDUPDATERECORD stop. The password is
    ''' stored through ClsEncr_Descr.Encrypt, and ShowGroupUsers reads it back with Decrypt, so the
    ''' two calls must stay paired.
    ''' </summary>
    Function UPDATERECORDUser() As Boolean
        Try
            Using SqlConn As New SqlConnection(SqlConstring)
                Dim SqlCommand As New SqlCommand
                SqlCommand.Connection = SqlConn
                SqlCommand.CommandType = CommandType.Text
                SqlConn.Open()
                SqlCommand.CommandText = "Update UsersData set UserName=@UserName , UserPassword=@UserPassword where UserID=@UserID"
                ' Parameters are later filled by position: 0 is UserID, 1 is the name and 2 is the
                ' password. Reordering or inserting an Add call shifts every index below it.
                SqlCommand.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@UserName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                ' CInt throws when no administrator row was loaded and TxtUserNo is empty; the
                ' Catch then shows the error and skips the update.
                SqlCommand.Parameters(0).Value = CInt(TxtUserNo.Text)
                SqlCommand.Parameters(1).Value = TxtUserArb.Text
                ' The plain text from TxtPassword is encrypted here. When the password boxes are
                ' disabled, they still hold the decrypted stored value, so the same password is
                ' written back.
                SqlCommand.Parameters(2).Value = Classes.ClsEncr_Descr.Encrypt(TxtPassword.Text)

                SqlCommand.ExecuteNonQuery()
                ' Assigning to the function name sets the return value. The disposal that follows
                ' does not change it.
                UPDATERECORDUser = True
                SqlCommand.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Sets ShowSetup to 1 on every row of SettingSystem. It returns nothing, so a failure here
    ''' only shows a message and the save goes on.
    ''' </summary>
    Sub UPDATERECORDOp()
        Try
            Using SqlConn As New SqlConnection(SqlConstring)
                Dim SqlCommand As New SqlCommand
                SqlCommand.Connection = SqlConn
                SqlCommand.CommandType = CommandType.Text
                SqlConn.Open()
                SqlCommand.CommandText = "Update SettingSystem set ShowSetup=@ShowSetup"
                SqlCommand.Parameters.Add("@ShowSetup", SqlDbType.Int).Direction = ParameterDirection.Input

                SqlCommand.Parameters(0).Value = 1

                SqlCommand.ExecuteNonQuery()
                SqlCommand.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Only the first row the reader returns for BWType 0 is shown. TxtBID receives BWCode, which
    ''' later serves as the key of UPDATERECORDBranch and as the BranchID for the ProdOnboardToken
    ''' lookup. With no As clause the function returns Object, and errors are swallowed.
    ''' </summary>
    Function ShowBranches()
        Try
            Using SqlConn As New SqlConnection(SqlConstring)
                Dim Sqlcmd As New SqlCommand
                Sqlcmd.Connection = SqlConn
                SqlConn.Open()
                Sqlcmd.CommandText = "Select * from BranchsAndWarehouse where  BWType=0"
                Dim SqlDR = Sqlcmd.ExecuteReader()
                ' When no row matches, every branch box stays empty. TxtBID is then empty, and the
                ' later branch update fails in its Catch.
                If SqlDR.Read Then
                    TxtBID.Text = SqlDR("BWCode").ToString
                    TxtBranchNo.Text = SqlDR("BwCodeID").ToString
                    TxtBranchNameArb.Text = SqlDR("BWBrWaName").ToString
                    TxtBranchNameEng.Text = SqlDR("BWBrWaNameEng").ToString
                    TxtBranchContactArb.Text = SqlDR("BWPerson").ToString
                    TxtBranchAddressArb.Text = SqlDR("BWAddress").ToString
                    TxtBranchAddressEng.Text = SqlDR("BWAddressEng").ToString
                    TxtBranchFax.Text = SqlDR("BWFax").ToString
                    TxtBranchPhone.Text = SqlDR("BWPhone").ToString
                    TxtBranchMobile.Text = SqlDR("BWMobile").ToString
                    TxtBranchTax.Text = SqlDR("BWVatNo").ToString
                    TxtBranchIdnitityNo.Text = SqlDR("BWIdnitityNo").ToString
                    TxtBranchBulidNo.Text = SqlDR("BWBulidNo").ToString
                    TxtBranchSubNo.Text = SqlDR("BWExtraNo").ToString
                    TxtBranchDist.Text = SqlDR("BWIDistrict").ToString
                    TxtBranchZip.Text = SqlDR("BWZip").ToString
                    TxtBranchEmail.Text = SqlDR("BWEmail").ToString
                End If
                SqlDR.Close()
                Sqlcmd.Dispose()
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Reads the year row whose Status is 'True'. TxtID keeps FinancialID as the key for
    ''' UPDATERECORDFinancialYear, and errors are ignored.
    ''' </summary>
    Function ShowYear()
        Try
            Using Sqlconn As New SqlClient.SqlConnection(SqlConstring)
                Dim SqlCmd As New SqlClient.SqlCommand

                SqlCmd.Connection = Sqlconn
                Sqlconn.Open()
                SqlCmd.CommandText = " Select * from FinancialYear where Status='True'"
                Dim SqlDR = SqlCmd.ExecuteReader()
                If SqlDR.Read Then
                    TxtID.Text = SqlDR("FinancialID").ToString
                    TxtFinicialName.Text = SqlDR("FinancialName").ToString
                    ' Assigning DTFrom raises DTFrom_ValueChanged, which recalculates DTTo. DTTo
                    ' is assigned on the next line so the stored end date replaces the computed
                    ' one. Swapping these two lines would lose it.
                    DTFrom.Text = SqlDR("BeginingFYGr").ToString
                    DTTo.Text = SqlDR("EndingFYGr").ToString
                    TxtNote.Text = SqlDR("Notes").ToString
                End If
                SqlDR.Close()
                SqlCmd.Dispose()
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' F8, F5 and Escape end here once acted on; Enter and any other key go on to the base handler
    ''' and normal processing. Enter becomes Tab, F8 clears the logo like BtnClear, F5 saves and
    ''' Escape closes; F5 and Escape act only when their button is enabled.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Enter is turned into Tab, but nothing returns here, so the base handler still receives
        ' Enter. The two name boxes suppress that Enter in their KeyDown handlers.
        If keyData = Windows.Forms.Keys.Enter Then
            Windows.Forms.SendKeys.Send("{TAB}")
        End If
        If keyData = Windows.Forms.Keys.F8 Then
            ' Same marker as BtnClear. The company save then sends a NULL image with NotIm 0,
            ' unlike an empty FileName, which sends NULL with NotIm 1.
            OpenFileDialog1.FileName = "-1"
            PCBLog.Image = Nothing
            Return True
        End If
        'Save
        If keyData = Windows.Forms.Keys.F5 Then
            ' A disabled button lets F5 fall through to the base handler, as if the key were not
            ' mapped.
            If BtnSave.Enabled = True Then
                BTNSAVEANDUPDATERECORD()
                Return True
            Else
            End If
        End If
        'Exit
        If keyData = Windows.Forms.Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
                Return True
            Else
            End If
        End If
        ' Enter, a disabled F5 or Escape, and every other key reach the normal processing here.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub BTNSAVEANDUPDATERECORD()
        ' Each write shows its own error; a failing year, administrator, company or branch write
        ' stops the save here and keeps the form open.
        If Validations() = True Then

            ' The year and then the user must succeed before anything else is written.
            ' UPDATERECORDOp has no result, so its failure does not stop the sequence.
            If Not UPDATERECORDFinancialYear() Then Exit Sub
            If Not UPDATERECORDUser() Then Exit Sub
            UPDATERECORDOp()
            ' Looks up ProdOnboardToken in SettingZacat for the loaded branch code. A non-empty
            ' value triggers a Yes/No confirmation before the company and branch records are
            ' touched.
            Dim ResVa As String = Clsmain.GetEnter4("SettingZacat", "ProdOnboardToken", "BranchID", TxtBID.Text)
            If ResVa <> "" Then
                Dim ResultEdit As DialogResult = MessageBox.Show(Clsmain.GetMsg("EditBranchesAfterZacat") & ControlChars.Lf & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                ' Answering No closes the form with the year, user and ShowSetup changes already
                ' saved, but the company and branch records unchanged.
                If ResultEdit = DialogResult.No Then
                    Me.Close()
                    Exit Sub
                End If
            End If
            If Not SAVERECORDCompanyInformation() Then Exit Sub
            If Not UPDATERECORDBranch() Then Exit Sub

            ' Reached only when both the company and branch writes returned True.
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' The Gregorian columns take the picker texts as they are. The Hijri columns are computed from
    ''' the same texts by one of two Clsmain converters, chosen by SettingSystem.TypeCalendarNo: 0
    ''' picks ConvertDateCalendarH, and any other value picks ConvertDateCalendarG. Returns True
    ''' only when the update runs.
    ''' </summary>
    Function UPDATERECORDFinancialYear() As Boolean
        Try
            Using SqlConn As New SqlConnection(SqlConstring)
                Dim SqlCommand As New SqlCommand
                SqlCommand.Connection = SqlConn
                SqlCommand.CommandType = CommandType.Text
                SqlConn.Open()
                SqlCommand.Parameters.Clear()
                SqlCommand.CommandText = "Update FinancialYear set BeginingFYGr=@BeginingFYGr,EndingFYGr=@EndingFYGr,BeginingFYHi=@BeginingFYHi,EndingFYHi=@EndingFYHi,FinancialName=@FinancialName,Notes=@Notes where FinancialID=@FinancialID"

                SqlCommand.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BeginingFYGr", SqlDbType.NVarChar, 30).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@EndingFYGr", SqlDbType.NVarChar, 30).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BeginingFYHi", SqlDbType.NVarChar, 30).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@EndingFYHi", SqlDbType.NVarChar, 30).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@FinancialName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@Notes", SqlDbType.NText).Direction = ParameterDirection.Input
                ' TxtID text goes into an Int parameter. If no active year was loaded it is empty,
                ' the conversion fails at ExecuteNonQuery, and the function returns False.
                SqlCommand.Parameters(0).Value = TxtID.Text
                SqlCommand.Parameters(1).Value = DTFrom.Text
                SqlCommand.Parameters(2).Value = DTTo.Text
                ' The setting is read again for the end date, so both Hijri values follow the same
                ' branch only if the setting does not change between the two reads.
                If Val(Clsmain.GetEnter2("SettingSystem", "TypeCalendarNo")) = 0 Then
                    SqlCommand.Parameters(3).Value = Clsmain.ConvertDateCalendarH(DTFrom.Text)
                Else
                    SqlCommand.Parameters(3).Value = Clsmain.ConvertDateCalendarG(DTFrom.Text)
                End If
                If Val(Clsmain.GetEnter2("SettingSystem", "TypeCalendarNo")) = 0 Then
                    SqlCommand.Parameters(4).Value = Clsmain.ConvertDateCalendarH(DTTo.Text)
                Else
                    SqlCommand.Parameters(4).Value = Clsmain.ConvertDateCalendarG(DTTo.Text)
                End If
                SqlCommand.Parameters(5).Value = TxtFinicialName.Text
                SqlCommand.Parameters(6).Value = TxtNote.Text

                SqlCommand.ExecuteNonQuery()
                UPDATERECORDFinancialYear = True
                SqlCommand.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))

        End Try
    End Function
    ''' <summary>
    ''' Calls Insert_CompanyInformation with twenty positional parameters, indexes 0 to 19.
    ''' CompanyCode is fixed at 1, the same code SHOWPHOTO reads back. The inner Catch reports
    ''' errors while filling or running the command, and the outer one reports connection failures.
    ''' Either way the result stays False.
    ''' </summary>
    Private Function SAVERECORDCompanyInformation() As Boolean
        Try
            Using SqlConn As New SqlConnection(SqlConstring)
                Dim SqlCommand As New SqlCommand
                SqlCommand.Connection = SqlConn
                SqlCommand.CommandType = CommandType.StoredProcedure
                SqlConn.Open()
                ' Errors after opening are reported here so the command is still disposed below.
                Try

                    SqlCommand.Parameters.Clear()
                    SqlCommand.CommandText = "Insert_CompanyInformation"
                    SqlCommand.Parameters.Add("@CompanyCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@CINameArb", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@CIAddressArb", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@Phone", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@Fax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@Emails", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@PBox", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@CIImage", SqlDbType.Image).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@CINameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@CIAddressEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@NotIm", SqlDbType.Int).Direction = ParameterDirection.Input

                    SqlCommand.Parameters.Add("@CIVATNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@CIBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@TypeDefiID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@TypeDefiNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@CIExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@CIGroupVATNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@CIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    ' Always company 1, so every save targets the same record key.
                    SqlCommand.Parameters(0).Value = 1
                    SqlCommand.Parameters(1).Value = TxtNameArb.Text
                    ' An empty combo text sends NULL instead of SelectedValue, which may still
                    ' hold a stale value or Nothing.
                    If CmbCountry.Text = "" Then
                        SqlCommand.Parameters(2).Value = DBNull.Value
                    Else
                        SqlCommand.Parameters(2).Value = CmbCountry.SelectedValue
                    End If

                    If CmbCity.Text = "" Then
                        SqlCommand.Parameters(3).Value = DBNull.Value
                    Else
                        SqlCommand.Parameters(3).Value = CmbCity.SelectedValue
                    End If
                    SqlCommand.Parameters(4).Value = TxtAddressArb.Text
                    SqlCommand.Parameters(5).Value = TxtPhone.Text
                    SqlCommand.Parameters(6).Value = TxtFax.Text
                    SqlCommand.Parameters(7).Value = TxtEmail.Text
                    SqlCommand.Parameters(8).Value = TxtPBox.Text
                    ' Three cases for the logo. A real path reads the file bytes, "-1" (cleared)
                    ' sends NULL, and "" (never chosen, or rejected as too large by BtnAddIm) also
                    ' sends NULL.
                    If OpenFileDialog1.FileName <> "" Then
                        If Not OpenFileDialog1.FileName = "-1" Then
                            Using FStream As New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                                Using BReader As New System.IO.BinaryReader(FStream)
                                    ' VB array bounds are inclusive, so Length − 1 gives exactly
                                    ' Length elements. Example: a 1000-byte file gives New
                                    ' Byte(999), which holds 1000 bytes.
                                    Dim Img() As Byte = New Byte(CInt(FStream.Length - 1)) {}
                                    BReader.Read(Img, 0, FStream.Length)
                                    SqlCommand.Parameters(9).Value = Img
                                End Using
                            End Using

                        Else
                            SqlCommand.Parameters(9).Value = DBNull.Value
                        End If
                    Else
                        SqlCommand.Parameters(9).Value = DBNull.Value
                    End If

                    SqlCommand.Parameters(10).Value = TxtNameEng.Text
                    SqlCommand.Parameters(11).Value = TxtAddressEng.Text
                    ' NotIm is 1 only when FileName is "". A chosen path and the "-1" marker both
                    ' give 0.
                    If OpenFileDialog1.FileName <> "" Then
                        SqlCommand.Parameters(12).Value = 0
                    Else
                        SqlCommand.Parameters(12).Value = 1
                    End If

                    SqlCommand.Parameters(13).Value = TxtVatNo.Text
                    SqlCommand.Parameters(14).Value = TxtBulidNo.Text
                    ' Sent as the combo holds it, 0 when no identifier type is chosen, with
                    ' TxtDefinNo then cleared by the commit handler.
                    SqlCommand.Parameters(15).Value = CmbTypeDif.SelectedValue
                    SqlCommand.Parameters(16).Value = TxtDefinNo.Text
                    SqlCommand.Parameters(17).Value = TxtSubNo.Text
                    SqlCommand.Parameters(18).Value = TxtGroupVatNo.Text
                    SqlCommand.Parameters(19).Value = TxtDist.Text

                    SqlCommand.ExecuteNonQuery()
                    SAVERECORDCompanyInformation = True

                Catch ex As Exception
                    MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                End Try

                SqlCommand.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user choice, not when code sets SelectedValue. Code
    ''' that changes the country must call FillCity itself.
    ''' </summary>
    Private Sub CmbCountry_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbCountry.SelectionChangeCommitted
        FillCity()
    End Sub
    ''' <summary>
    ''' Depth first: children are visited before their own type is checked, so every TextBox,
    ''' ComboBox and Panel at any depth under root is disabled.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then CType(ctrl, TextBox).Enabled = False
            If TypeOf ctrl Is ComboBox Then CType(ctrl, ComboBox).Enabled = False
            If TypeOf ctrl Is Panel Then CType(ctrl, Panel).Enabled = False
        Next
    End Sub
    ''' <summary>
    ''' Exact mirror of EnableFalseTextBox, re-enabling the same three control types at every depth.
    ''' </summary>
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then CType(ctrl, TextBox).Enabled = True
            If TypeOf ctrl Is ComboBox Then CType(ctrl, ComboBox).Enabled = True
            If TypeOf ctrl Is Panel Then CType(ctrl, Panel).Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Reads the logo of company 1. No row gives Nothing and leaves the picture as it is. A NULL
    ''' column fails the cast to Byte(), and the Catch also leaves the picture unchanged.
    ''' </summary>
    Private Sub SHOWPHOTO()
        Try
            Using SqlConn As New SqlConnection(SqlConstring)
                Dim SqlQry As String = "SELECT CIImage FROM CompanyInformation WHERE CompanyCode = @CompanyCode"
                SqlConn.Open()
                Dim SqlCmd As New SqlCommand(SqlQry, SqlConn)
                SqlCmd.Parameters.AddWithValue("@CompanyCode", 1)
                Dim bytBLOBData() As Byte = SqlCmd.ExecuteScalar()
                SqlCmd.Dispose()
                If Not bytBLOBData Is Nothing Then
                    If bytBLOBData.Length > 0 Then
                        ' The stream is built over the array itself. The Write copies the same
                        ' bytes onto themselves and leaves the position at the end.
                        Dim stmBLOBData As New MemoryStream(bytBLOBData, True)
                        stmBLOBData.Write(bytBLOBData, 0, bytBLOBData.Length)
                        PCBLog.Image = New Bitmap(stmBLOBData)
                        stmBLOBData.Close()
                    Else
                        ' An empty, non-NULL image column clears the picture box.
                        PCBLog.Image = Nothing
                    End If
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure. Each failure switches to the tab
    ''' holding the field (0 year, 1 branch, 2 user, 3 company), shows a message, focuses the field
    ''' and returns False. The result is True only if every check passes.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        If TxtNameArb.Text = "" Then
            tabControl1.SelectedIndex = 3
            MessageBox.Show(Clsmain.GetMsg("CompanyNameN"), Clsmain.GetMsg("HeaderRepN"))
            TxtNameArb.Focus()
            Return False
        End If
        If TxtFinicialName.Text = "" Then
            tabControl1.SelectedIndex = 0
            MessageBox.Show(Clsmain.GetMsg("EnterYearN"), Clsmain.GetMsg("HeaderRepN"))
            TxtFinicialName.Focus()
            Return False
        End If
        If TxtBranchNameArb.Text = "" Then
            tabControl1.SelectedIndex = 1
            MessageBox.Show(Clsmain.GetMsg("SelectNameBraN"), Clsmain.GetMsg("HeaderRepN"))
            TxtBranchNameArb.Focus()
            Return False
        End If

        ' The mismatch is tested before the empty check. So a blank password with a non-blank
        ' confirmation reports the mismatch first.
        If TxtConfirmPassword.Text <> TxtPassword.Text Then
            tabControl1.SelectedIndex = 2
            MessageBox.Show(Clsmain.GetMsg("ConfirnPasswordN"), Clsmain.GetMsg("HeaderRepN"))
            TxtConfirmPassword.Focus()
            Return False
        End If
        If TxtPassword.Text.Trim = "" Then
            tabControl1.SelectedIndex = 2
            MessageBox.Show(Clsmain.GetMsg("EnterPasword"), Clsmain.GetMsg("HeaderRepN"))
            TxtPassword.Focus()
            Return False
        End If

        If TxtUserArb.Text = "" Then
            tabControl1.SelectedIndex = 2
            MessageBox.Show(Clsmain.GetMsg("TxtUserNameN"), Clsmain.GetMsg("HeaderRepN"))
            TxtUserArb.Focus()
            Return False
        End If

        ' The branch address rules apply only when a branch tax number is entered. In that case
        ' the address, district, 5-character zip, 4-character building number, 4-character extra
        ' number and 15-character tax number are required.
        If TxtBranchTax.Text.Trim <> "" Then
            If TxtBranchAddressArb.Text.TrimEnd = "" Then
                tabControl1.SelectedIndex = 1
                MessageBox.Show(Clsmain.GetMsg("Address"), Clsmain.GetMsg("HeaderRepN"))
                TxtBranchAddressArb.Focus()
                Return False
            End If
            If TxtBranchDist.Text = "" Then
                tabControl1.SelectedIndex = 1
                MessageBox.Show(Clsmain.GetMsg("District"), Clsmain.GetMsg("HeaderRepN"))
                TxtBranchDist.Focus()
                Return False
            End If
            If Not Len(TxtBranchZip.Text.Trim) = 5 Then
                tabControl1.SelectedIndex = 1
                MessageBox.Show(Clsmain.GetMsg("PBox"), Clsmain.GetMsg("HeaderRepN"))
                TxtBranchZip.Focus()
                Return False
            End If
            If Not Len(TxtBranchBulidNo.Text.Trim) = 4 Then
                tabControl1.SelectedIndex = 1
                MessageBox.Show(Clsmain.GetMsg("BulidNo"), Clsmain.GetMsg("HeaderRepN"))
                TxtBranchBulidNo.Focus()
                Return False
            End If
            If Not Len(TxtBranchSubNo.Text.Trim) = 4 Then
                tabControl1.SelectedIndex = 1
                MessageBox.Show(Clsmain.GetMsg("SubNo"), Clsmain.GetMsg("HeaderRepN"))
                TxtBranchSubNo.Focus()
                Return False
            End If
            If Not Len(TxtBranchTax.Text.Trim) = 15 Then
                tabControl1.SelectedIndex = 1
                MessageBox.Show(Clsmain.GetMsg("TaxVat15"), Clsmain.GetMsg("HeaderRepN"))
                TxtBranchTax.Focus()
                Return False
            End If
            ' Substring is safe here because the length was just checked to be 15. Val of a
            ' non-digit gives 0, so a letter at either end fails. Example: "300000000000003"
            ' passes, and "310000000000002" fails on its last character.
            Dim FirstCharecter As String = TxtBranchTax.Text.Trim.Substring(0, 1)
            Dim LastCharecter As String = TxtBranchTax.Text.Trim.Substring(Len(TxtBranchTax.Text.Trim) - 1, 1)
            If Val(FirstCharecter) <> 3 Or Val(LastCharecter) <> 3 Then
                tabControl1.SelectedIndex = 1
                MessageBox.Show(Clsmain.GetMsg("TaxNoStartEnd"), Clsmain.GetMsg("HeaderRepN"))
                TxtBranchTax.Focus()
                Return False
            End If
        End If
        ' The identity number is optional, but once entered it must be exactly 10 characters after
        ' trimming.
        If Not TxtBranchIdnitityNo.Text.Trim = "" Then
            If Not Len(TxtBranchIdnitityNo.Text.Trim) = 10 Then
                tabControl1.SelectedIndex = 1
                MessageBox.Show(Clsmain.GetMsg("IdCRN10"), Clsmain.GetMsg("HeaderRepN"))
                TxtBranchIdnitityNo.Focus()
                Return False
            End If
        End If
        ' The same rules as the branch tax block, applied to the company page whenever a company
        ' VAT number is entered. TxtPBox plays the zip role.
        If TxtVatNo.Text.Trim <> "" Then
            If TxtAddressArb.Text.TrimEnd = "" Then
                tabControl1.SelectedIndex = 3
                MessageBox.Show(Clsmain.GetMsg("Address"), Clsmain.GetMsg("HeaderRepN"))
                TxtAddressArb.Focus()
                Return False
            End If
            If TxtDist.Text = "" Then
                tabControl1.SelectedIndex = 3
                MessageBox.Show(Clsmain.GetMsg("District"), Clsmain.GetMsg("HeaderRepN"))
                TxtDist.Focus()
                Return False
            End If
            If Not Len(TxtPBox.Text.Trim) = 5 Then
                tabControl1.SelectedIndex = 3
                MessageBox.Show(Clsmain.GetMsg("PBox"), Clsmain.GetMsg("HeaderRepN"))
                TxtPBox.Focus()
                Return False
            End If
            If Not Len(TxtBulidNo.Text.Trim) = 4 Then
                tabControl1.SelectedIndex = 3
                MessageBox.Show(Clsmain.GetMsg("BulidNo"), Clsmain.GetMsg("HeaderRepN"))
                TxtBulidNo.Focus()
                Return False
            End If
            If Not Len(TxtSubNo.Text.Trim) = 4 Then
                tabControl1.SelectedIndex = 3
                MessageBox.Show(Clsmain.GetMsg("SubNo"), Clsmain.GetMsg("HeaderRepN"))
                TxtSubNo.Focus()
                Return False
            End If

            If Not Len(TxtVatNo.Text.Trim) = 15 Then
                tabControl1.SelectedIndex = 3
                MessageBox.Show(Clsmain.GetMsg("TaxVat15"), Clsmain.GetMsg("HeaderRepN"))
                TxtVatNo.Focus()
                Return False
            End If
            Dim FirstCharecter As String = TxtVatNo.Text.Trim.Substring(0, 1)
            Dim LastCharecter As String = TxtVatNo.Text.Trim.Substring(Len(TxtVatNo.Text.Trim) - 1, 1)
            If Val(FirstCharecter) <> 3 Or Val(LastCharecter) <> 3 Then
                tabControl1.SelectedIndex = 3
                MessageBox.Show(Clsmain.GetMsg("TaxNoStartEnd"), Clsmain.GetMsg("HeaderRepN"))
                TxtVatNo.Focus()
                Return False
            End If
        End If
        ' The identifier number is required for any type other than 0. Types 2, 8, 9 and 11 need
        ' exactly 10 characters. Type 7 needs 15 characters that start and end with 3. Any other
        ' type needs only a non-empty value.
        If CmbTypeDif.SelectedValue <> 0 Then
            If TxtDefinNo.Text.Trim = "" Then
                tabControl1.SelectedIndex = 3
                MessageBox.Show(Clsmain.GetMsg("DefinNo"), Clsmain.GetMsg("HeaderRepN"))
                TxtDefinNo.Focus()
                Return False
            End If

            ' The parentheses group the four type tests before the And. Without them, And would
            ' bind tighter than Or and the length test would apply only to type 9.
            If (CmbTypeDif.SelectedValue = 2 Or CmbTypeDif.SelectedValue = 11 Or CmbTypeDif.SelectedValue = 8 Or CmbTypeDif.SelectedValue = 9) And Not Len(TxtDefinNo.Text.Trim) = 10 Then
                tabControl1.SelectedIndex = 3
                MessageBox.Show(Clsmain.GetMsg("DefinNoLength"), Clsmain.GetMsg("HeaderRepN"))
                TxtDefinNo.Focus()
                Return False
            ElseIf CmbTypeDif.SelectedValue = 7 And Not Len(TxtDefinNo.Text.Trim) = 15 Then
                tabControl1.SelectedIndex = 3
                MessageBox.Show(Clsmain.GetMsg("DefinNoLength"), Clsmain.GetMsg("HeaderRepN"))
                TxtDefinNo.Focus()
                Return False
            ElseIf CmbTypeDif.SelectedValue = 7 And Len(TxtDefinNo.Text.Trim) = 15 Then
                Dim FirstCharecter As String = TxtDefinNo.Text.Substring(0, 1)
                Dim LastCharecter As String = TxtDefinNo.Text.Substring(Len(TxtDefinNo.Text) - 1, 1)
                If Val(FirstCharecter) <> 3 Or Val(LastCharecter) <> 3 Then
                    tabControl1.SelectedIndex = 3
                    MessageBox.Show(Clsmain.GetMsg("TaxNoStartEnd"), Clsmain.GetMsg("HeaderRepN"))
                    TxtDefinNo.Focus()
                    Return False
                Else
                End If
            Else
            End If
        End If
    End Function
    ''' <summary>
    ''' Updates the branch row keyed by TxtBID, the BWCode loaded in ShowBranches. Returns True only
    ''' after the update runs.
    ''' </summary>
    Function UPDATERECORDBranch() As Boolean
        Try
            Using SqlConn As New SqlConnection(SqlConstring)
                Dim SqlCommand As New SqlCommand
                SqlCommand.Connection = SqlConn
                SqlCommand.CommandType = CommandType.Text
                SqlConn.Open()
                SqlCommand.CommandText = "Update BranchsAndWarehouse set BWBrWaName=@BWBrWaName,BWPerson=@BWPerson,BWPhone=@BWPhone,BWFax=@BWFax,BWAddress=@BWAddress,BWType=@BWType,BWMobile=@BWMobile,BWBrWaNameEng=@BWBrWaNameEng,BWVatNo=@BWVatNo,BWIdnitityNo=@BWIdnitityNo,BWAddressEng=@BWAddressEng,BWZip=@BWZip,BWIDistrict=@BWIDistrict,BWBulidNo=@BWBulidNo,BWExtraNo=@BWExtraNo,BWEmail=@BWEmail where BWCode=@BWCode"

                ' Seventeen positional parameters, indexes 0 to 16, filled in the same order
                ' below.
                SqlCommand.Parameters.Add("@BWCode", SqlDbType.Int).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWBrWaName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWPerson", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWPhone", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWFax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWAddress", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWType", SqlDbType.Int).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWMobile", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWBrWaNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWVatNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWIdnitityNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWAddressEng", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWZip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                SqlCommand.Parameters.Add("@BWEmail", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                ' An empty TxtBID cannot convert to Int. The update then fails, shows the message
                ' and returns False.
                SqlCommand.Parameters(0).Value = TxtBID.Text
                SqlCommand.Parameters(1).Value = TxtBranchNameArb.Text
                SqlCommand.Parameters(2).Value = TxtBranchContactArb.Text
                SqlCommand.Parameters(3).Value = TxtBranchPhone.Text
                SqlCommand.Parameters(4).Value = TxtBranchFax.Text
                SqlCommand.Parameters(5).Value = TxtBranchAddressArb.Text
                ' BWType is written as 0, so the row stays the one ShowBranches selects next time.
                SqlCommand.Parameters(6).Value = 0
                SqlCommand.Parameters(7).Value = TxtBranchMobile.Text
                SqlCommand.Parameters(8).Value = TxtBranchNameEng.Text
                SqlCommand.Parameters(9).Value = TxtBranchTax.Text
                SqlCommand.Parameters(10).Value = TxtBranchIdnitityNo.Text
                SqlCommand.Parameters(11).Value = TxtBranchAddressEng.Text
                SqlCommand.Parameters(12).Value = TxtBranchZip.Text
                SqlCommand.Parameters(13).Value = TxtBranchDist.Text
                SqlCommand.Parameters(14).Value = TxtBranchBulidNo.Text
                SqlCommand.Parameters(15).Value = TxtBranchSubNo.Text
                SqlCommand.Parameters(16).Value = TxtBranchEmail.Text
                SqlCommand.ExecuteNonQuery()
                UPDATERECORDBranch = True
                SqlCommand.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' The same save path as F5, except this runs even if ProcessCmdKey's enabled check would not
    ''' matter.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the first CompanyInformation row, then loads the logo. SHOWPHOTO runs after this
    ''' connection is closed and still runs when no row exists.
    ''' </summary>
    Function ShowComponyData()
        Try
            Using Sqlconn As New SqlClient.SqlConnection(SqlConstring)
                Dim SqlCmd As New SqlClient.SqlCommand

                SqlCmd.Connection = Sqlconn
                Sqlconn.Open()
                SqlCmd.CommandText = "select * from CompanyInformation"
                Dim SqlDR = SqlCmd.ExecuteReader()
                If SqlDR.Read Then
                    TxtNameArb.Text = SqlDR("CINameArb").ToString
                    TxtAddressArb.Text = SqlDR("CIAddressArb").ToString
                    TxtEmail.Text = SqlDR("Emails").ToString
                    TxtPhone.Text = SqlDR("Phone").ToString
                    TxtFax.Text = SqlDR("Fax").ToString
                    TxtPBox.Text = SqlDR("PBox").ToString
                    TxtNameEng.Text = SqlDR("CINameEng").ToString
                    TxtAddressEng.Text = SqlDR("CIAddressEng").ToString
                    ' The country must be set before FillCity. Otherwise the city list stays
                    ' filtered by the previous country and the stored CityID is not found.
                    CmbCountry.SelectedValue = SqlDR("CountryID").ToString
                    FillCity()
                    CmbCity.SelectedValue = SqlDR("CityID").ToString
                    TxtVatNo.Text = SqlDR("CIVATNo").ToString
                    TxtBulidNo.Text = SqlDR("CIBulidNo").ToString
                    ' Replaces the 0 that FilltypeDefi set. TxtDefinNo's enabled state is changed
                    ' only by the commit handler, not here.
                    CmbTypeDif.SelectedValue = SqlDR("TypeDefiID").ToString
                    TxtDefinNo.Text = SqlDR("TypeDefiNo").ToString
                    TxtSubNo.Text = SqlDR("CIExtraNo").ToString
                    TxtDist.Text = SqlDR("CIDistrict").ToString
                    TxtGroupVatNo.Text = SqlDR("CIGroupVATNo").ToString
                End If
                SqlDR.Close()
                SqlCmd.Dispose()
            End Using
            SHOWPHOTO() 'Call Function  SHOWPHOTO
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Shared by five numeric boxes. Only codes 48 to 57 (digits), 46 ('.') and 8 (Backspace) get
    ''' through. Example: typing 'a' (97) sets Handled, so the character is dropped.
    ''' </summary>
    Private Sub TxtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPhone.KeyPress, TxtFax.KeyPress, TxtVatNo.KeyPress, TxtDefinNo.KeyPress, TxtGroupVatNo.KeyPress
        If (Asc(e.KeyChar) >= 48) And (Asc(e.KeyChar) <= 57) Then
        ElseIf (Asc(e.KeyChar) = 46) Or (Asc(e.KeyChar) = 8) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub PCBLog_Click(sender As Object, e As EventArgs) Handles PCBLog.Click

    End Sub
    ''' <summary>
    ''' Maps a culture name to an installed input language. An unknown culture name throws from the
    ''' CultureInfo constructor. The GotFocus handlers below call Clsmain's own SetKeyboardLanguage,
    ''' not this one.
    ''' </summary>
    Public Sub SetKeyboardLanguage(ByVal culName As String)
        Dim inputLang As CultureInfo = New CultureInfo(culName)
        Dim KeyBLan As InputLanguage = InputLanguage.FromCulture(inputLang)
        InputLanguage.CurrentInputLanguage = KeyBLan
    End Sub
    ''' <summary>
    ''' Switches input to Arabic for the Arabic name and address boxes. Errors are ignored, so focus
    ''' works even without that layout.
    ''' </summary>
    Private Sub TxtNameArb_GotFocus(sender As Object, e As EventArgs) Handles TxtNameArb.GotFocus, TxtAddressArb.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("AR")

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same as the Arabic handler, switching to English for the English boxes.
    ''' </summary>
    Private Sub TxtNameEng_GotFocus(sender As Object, e As EventArgs) Handles TxtAddressEng.GotFocus, TxtNameEng.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Suppressing the key keeps Enter from reaching the box. Focus still moves, because
    ''' ProcessCmdKey has already sent Tab.
    ''' </summary>
    Private Sub TxtNameArb_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtNameArb.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TxtNameArb_TextChanged(sender As Object, e As EventArgs) Handles TxtNameArb.TextChanged

    End Sub
    Private Sub TxtNameEng_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtNameEng.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Loads the first user with TypeUser 0. The decrypted password goes into both boxes, so
    ''' Validations' match check passes unless the user edits one of them. Errors are swallowed and
    ''' the boxes stay empty.
    ''' </summary>
    Function ShowGroupUsers()
        Try

            Using SqlConn As New SqlConnection(SqlConstring)
                Dim Sqlcmd As New SqlCommand
                Sqlcmd.Connection = SqlConn
                SqlConn.Open()
                Sqlcmd.CommandText = "select * from UsersData where  TypeUser=0"
                Dim SqlDR = Sqlcmd.ExecuteReader()
                If SqlDR.Read Then

                    TxtUserNo.Text = SqlDR("UserID").ToString
                    TxtUserArb.Text = SqlDR("UserName").ToString
                    TxtPassword.Text = Classes.ClsEncr_Descr.Decrypt(SqlDR("UserPassword").ToString)
                    TxtConfirmPassword.Text = Classes.ClsEncr_Descr.Decrypt(SqlDR("UserPassword").ToString)

                    ' Compared as text with the logged-in user's ID. Only that user may edit the
                    ' password, but the disabled boxes are still saved back by UPDATERECORDUser.
                    If TxtUserNo.Text = UserLoginID Then
                        TxtPassword.Enabled = True
                        TxtConfirmPassword.Enabled = True
                    Else
                        TxtPassword.Enabled = False
                        TxtConfirmPassword.Enabled = False
                    End If

                End If
                SqlDR.Close()
                Sqlcmd.Dispose()
            End Using

        Catch ex As Exception

        End Try


    End Function
    ''' <summary>
    ''' Clears the preview and sets the "-1" marker, so the next save stores a NULL logo with NotIm
    ''' 0.
    ''' </summary>
    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        OpenFileDialog1.FileName = "-1"
        PCBLog.Image = Nothing
    End Sub
    ''' <summary>
    ''' Writes the stored CIImage of the first CompanyInformation row to Logo.Png in a fixed folder,
    ''' creating the folder if needed. A missing row, an empty image or any error leaves the file as
    ''' it was.
    ''' </summary>
    Sub UpdateLogo()
        Try

            Using sqlconn As New SqlClient.SqlConnection((SqlConstring))
                Dim sqlstr As String = "SELECT CIImage FROM CompanyInformation"
                sqlconn.Open()
                Dim sqlcmd As New SqlClient.SqlCommand(sqlstr, sqlconn)
                Dim bytbls() As Byte = sqlcmd.ExecuteScalar()
                sqlcmd.Dispose()
                If Not bytbls Is Nothing Then
                    If bytbls.Length > 0 Then
                        Dim folderPath As String = "D:\LanmeBexAPI7\Content\ImagesItemsCompany"
                        If Not Directory.Exists(folderPath) Then
                            Directory.CreateDirectory(folderPath)
                        End If
                        Dim stmblobdata As New System.IO.MemoryStream(bytbls, True)
                        stmblobdata.Write(bytbls, 0, bytbls.Length)
                        ' Image.FromStream decodes the bytes, and Save re-encodes them as PNG
                        ' whatever the stored format was.
                        Dim img As Image = Image.FromStream(stmblobdata, True)
                        img.Save(folderPath & "\" & "Logo.Png", System.Drawing.Imaging.ImageFormat.Png)
                        stmblobdata.Close()
                    End If

                End If
            End Using

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' After the modal country form closes, the list is refilled first so a newly added country can
    ''' be selected. The returned COID is applied only if non-empty, and the city list is then
    ''' rebuilt for the resulting country.
    ''' </summary>
    Private Sub BtnCountry_Click(sender As Object, e As EventArgs) Handles BtnCountry.Click
        Dim FrmDef As New BasicData.FrmCountries
        FrmDef.ShowDialog()
        FillCountry()
        If FrmDef.COID <> "" Then
            CmbCountry.SelectedValue = FrmDef.COID
        End If
        FillCity()
    End Sub

    ''' <summary>
    ''' Refills before selecting, so a city just added in the dialog is in the list when CIID is
    ''' applied.
    ''' </summary>
    Private Sub BtnCity_Click(sender As Object, e As EventArgs) Handles BtnCity.Click
        Dim FrmDef As New BasicData.FrmCitys
        FrmDef.ShowDialog()
        FillCity()
        If FrmDef.CIID <> "" Then
            CmbCity.SelectedValue = FrmDef.CIID
        End If
    End Sub

    ''' <summary>
    ''' End = start + 12 months − 1 day. Example: a start on day 1 of a month gives an end on the
    ''' last day of the previous month one year later. Text that cannot be parsed leaves DTTo
    ''' unchanged.
    ''' </summary>
    Private Sub DTFrom_ValueChanged(sender As Object, e As EventArgs) Handles DTFrom.ValueChanged
        Try
            DTTo.Text = DateAdd("m", 12, DTFrom.Text)
            DTTo.Text = DateAdd("D", -1, DTTo.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Previews the chosen file, copies it into an Images folder under the startup path
    ''' (overwriting), reloads the preview from that copy, then enforces the size limit. TxtImageLog
    ''' ends with the relative path "\Images\name". The dialog result is not checked, so Cancel
    ''' reuses the previous FileName, and any failure ends the handler quietly in the Catch.
    ''' </summary>
    Private Sub BtnAddIm_Click(sender As Object, e As EventArgs) Handles BtnAddIm.Click
        Try
            Dim formation As String = ""
            ' Two filter entries, JPEG and all files. FilterIndex 1 opens on the JPEG one.
            OpenFileDialog1.Filter = "JPEGFILES(*.jpg)|*.jpg |ALLFILES(*.*)|*.*"
            With OpenFileDialog1
                .FilterIndex = 1
                .Title = Clsmain.GetMsg("SelectImageN")
                .ShowDialog()
                If Len(.FileName) > 0 Then
                    ' LoadImageCopy releases the file at once, so the copy below and the later
                    ' byte read in the save can open it.
                    SetLogoImage(LoadImageCopy(OpenFileDialog1.FileName))
                    TxtImageLog.Text = OpenFileDialog1.FileName

                End If

                ' Creates the Images folder on first use so the copy target exists.
                If (System.IO.Directory.Exists(Application.StartupPath & "\Images")) Then
                Else
                    System.IO.Directory.CreateDirectory(Application.StartupPath & "\Images")
                End If

                Dim folpath As String = Application.StartupPath & "\Images\"
                Dim fs As Scripting.FileSystemObject
                fs = New Scripting.FileSystemObject
                ' With a destination ending in a backslash, CopyFile copies into that folder under
                ' the same file name. The True flag overwrites a file of the same name.
                fs.CopyFile(TxtImageLog.Text, folpath, True)
                fs = Nothing
                Dim arr As Array
                arr = TxtImageLog.Text.Split("\")
                Dim x As Integer
                Dim FN As String = ""
                ' Keeps only the last segment after splitting on "\". Example: "X\Y\logo.jpg"
                ' gives "logo.jpg".
                For x = 0 To arr.Length - 1
                    FN = arr(x)
                Next

                TxtImageLog.Text = FN
                ' The relative path is assigned to TxtImageLog only at the end, after the
                ' file-name form is used for the existence check.
                formation = "\Images" & "\" & FN
                If System.IO.File.Exists(Application.StartupPath & "\Images\" & TxtImageLog.Text) Then

                    SetLogoImage(LoadImageCopy(folpath & TxtImageLog.Text))
                End If
                Dim file As New System.IO.FileInfo(.FileName)
                ' 153600 bytes is 150 × 1024. Over that size the preview is blanked, a message
                ' shown and OpenFileDialog1.FileName emptied so the save does not read the file;
                ' the copy into Images is already made.
                If (file.Length > 153600) Then
                    SetLogoImage(Nothing)
                    OpenFileDialog1.FileName = ""
                    MessageBox.Show(Clsmain.GetMsg("SelectImageSize"), Clsmain.GetMsg("HeaderRep"))
                End If
                FN = folpath & "" & FN
                TxtImageLog.Text = formation
            End With

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The new image is assigned before the old one is disposed, so the picture box never paints a
    ''' disposed image. Passing Nothing clears the box and frees the old image.
    ''' </summary>
    Private Sub SetLogoImage(ByVal newImage As Image)
        Dim oldImage As Image = PCBLog.Image
        PCBLog.Image = newImage
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub
    ''' <summary>
    ''' Image.FromFile keeps the file locked until disposed. Copying into a new Bitmap and disposing
    ''' the source returns an image that holds no file handle.
    ''' </summary>
    Private Function LoadImageCopy(ByVal path As String) As Image
        Using src As Image = Image.FromFile(path)
            Return New Bitmap(src)
        End Using
    End Function
    ''' <summary>
    ''' Runs once the form is visible, when a Focus call takes effect, placing the cursor on the
    ''' first tab's year name.
    ''' </summary>
    Private Sub FrmSettingSetup_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtFinicialName.Focus()
    End Sub

    ''' <summary>
    ''' Fires only on a user choice. Type 0 disables and empties TxtDefinNo so no stale number is
    ''' saved, and any other type enables it and moves focus there.
    ''' </summary>
    Private Sub CmbTypeDif_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbTypeDif.SelectionChangeCommitted
        If CmbTypeDif.SelectedValue = 0 Then
            TxtDefinNo.Enabled = False
            TxtDefinNo.Text = ""
        Else
            TxtDefinNo.Enabled = True
            TxtDefinNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Steps back one tab and stops at the first tab.
    ''' </summary>
    Private Sub BtnP_Click(sender As Object, e As EventArgs) Handles BtnP.Click
        If tabControl1.SelectedIndex > 0 Then
            tabControl1.SelectedIndex = tabControl1.SelectedIndex - 1
        End If
    End Sub

    ''' <summary>
    ''' Steps forward one tab with no check against the last index.
    ''' </summary>
    Private Sub BtnN_Click(sender As Object, e As EventArgs) Handles BtnN.Click
        tabControl1.SelectedIndex = tabControl1.SelectedIndex + 1
    End Sub
End Class
