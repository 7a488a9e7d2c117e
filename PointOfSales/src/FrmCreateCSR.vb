' Collects company and branch details for a certificate signing request, validates them, generates
' the request and its private key, and stores both against a branch. On load, the form fills its
' fields from the first company record and the branch name passed in by the caller. Pressing F5 or
' the generate button runs Validations and then BTNCREATECSR, which builds the generator's input
' from the form and hands the result to BTNSAVEANDORUPDATERECORD. That method updates the branch's
' settings row or, if none matches, inserts one.
Imports System.Data.SqlClient
Imports System.Linq
Imports EInvoiceKSADemo.Helpers.Zatca.Helpers
Imports EInvoiceKSADemo.Helpers.Zatca.Models

Public Class FrmCreateCSR
    ''' <summary>
    ''' Holds one combo-box entry: Text is the localized label shown to the user, Value is the
    ''' invoice-type code passed to the generator.
    ''' </summary>
    Public Class InvoiceTypeItem
        Public Property Text As String
        Public Property Value As String
    End Class
    ''' <summary>
    ''' Branch key written to BranchID when the request is saved; it must be set before generation
    ''' runs.
    ''' </summary>
    Public CsrBrID As String
    ''' <summary>
    ''' Shown in the branch name box on load, so the caller must set it before the form is shown.
    ''' </summary>
    Public BranchNameCSR As String
    Private Clsmain As New Classes.ClsClasses
    Private Sub FrmCreateCSR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CmbInvoiceTypes.DataSource = InvoiceTypes
        CmbInvoiceTypes.DisplayMember = "Text"
        CmbInvoiceTypes.ValueMember = "Value"
        ' SelectedIndex 2 picks the third InvoiceTypes entry, the one paired with the
        ' StandardAndSimplified label and value 1100.
        CmbCsrType.SelectedIndex = 0
        CmbInvoiceTypes.SelectedIndex = 2
        ShowComponyData()
    End Sub
    ''' <summary>
    ''' Fills the VAT number, email and, depending on the current language, the name and address
    ''' from the first CompanyInformation row. If no row exists, the fields stay as they are. Any
    ''' error is swallowed, so the form still opens with whatever was filled.
    ''' </summary>
    Function ShowComponyData()
        Try
            TxtBranchName.Text = BranchNameCSR
            Dim Mysqlconnect As New SqlConnection
            Mysqlconnect.ConnectionString = SqlConstring
            Dim Command As New SqlCommand
            Command.Connection = Mysqlconnect
            If Mysqlconnect.State = ConnectionState.Closed Then
                Mysqlconnect.Open()
            End If
            Command.CommandText = "select * from CompanyInformation"
            Dim SQLReader As SqlDataReader
            SQLReader = Command.ExecuteReader
            If SQLReader.Read Then
                TxtVatNo.Text = SQLReader.Item("CIVATNo").ToString.Trim
                TxtCompanyEmail.Text = SQLReader.Item("Emails").ToString.Trim
                ' Only the exact strings ar-Sa and en-Us are matched; any other language leaves
                ' the name and address boxes empty for the user to type.
                If currentLanguage = "ar-Sa" Then
                    TxtCompanyName.Text = SQLReader.Item("CINameArb").ToString.Trim
                    TxtCompanyAddress.Text = SQLReader.Item("CIAddressArb").ToString.Trim
                ElseIf currentLanguage = "en-Us" Then
                    TxtCompanyName.Text = SQLReader.Item("CINameEng").ToString.Trim
                    TxtCompanyAddress.Text = SQLReader.Item("CIAddressEng").ToString.Trim
                End If
            End If
            SQLReader.Close()
            Command.Dispose()
            Mysqlconnect.Close()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' A new list is built on each read, so labels follow the message texts that GetMsg returns at
    ''' that moment.
    ''' </summary>
    Private ReadOnly Property InvoiceTypes As List(Of InvoiceTypeItem)
        Get
            Return New List(Of InvoiceTypeItem) From {
                New InvoiceTypeItem With {.Text = Clsmain.GetMsg("StandardOnly"), .Value = "1000"},
                New InvoiceTypeItem With {.Text = Clsmain.GetMsg("SimplifiedOnly"), .Value = "0100"},
                New InvoiceTypeItem With {.Text = Clsmain.GetMsg("StandardAndSimplified"), .Value = "1100"}
                }
        End Get
    End Property
    ''' <summary>
    ''' Returning False lets the normal key handling go on after these shortcuts.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' Enter is turned into Tab so that it moves focus from field to field.
        If keyData = Keys.Enter Then SendKeys.Send("{TAB}")
        ' F5 starts generation only after Validations() passes.
        If keyData = Keys.F5 Then If BtnGenerateCsr.Enabled = True AndAlso Validations() = True Then BTNCREATECSR()
        If keyData = Keys.Escape Then Me.Close()
        Return False
    End Function
    Private Sub BtnGenerateCsr_Click(sender As Object, e As EventArgs) Handles BtnGenerateCsr.Click
        If Validations() = True Then BTNCREATECSR()
    End Sub
    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure. It shows its message,
    ''' focuses that field and returns False. It returns True only when every check passes.
    ''' </summary>
    Function Validations() As Boolean
        Dim ReturnValue As Boolean = True
        ' Length is counted after trimming, so surrounding spaces do not count toward the 15
        ' characters.
        If Len(TxtVatNo.Text.Trim) <> 15 Then
            MessageBox.Show(Clsmain.GetMsg("TaxVat15"), Clsmain.GetMsg("HeaderRepN"))
            TxtVatNo.Focus() : ReturnValue = False
            Return ReturnValue
        End If
        ' Both the first and last characters must give 3 under Val. For example, 300000000000003
        ' passes. A non-digit at either end gives 0 and fails.
        Dim StartVat As String = TxtVatNo.Text.Trim.Substring(0, 1)
        Dim EndVat As String = TxtVatNo.Text.Trim.Substring(Len(TxtVatNo.Text.Trim) - 1, 1)
        If Val(StartVat) <> 3 Or Val(EndVat) <> 3 Then
            MessageBox.Show(Clsmain.GetMsg("TaxNoStartEnd"), Clsmain.GetMsg("HeaderRepN"))
            TxtVatNo.Focus() : ReturnValue = False
            Return ReturnValue
        End If
        If TxtCompanyName.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CompanyNameN"), Clsmain.GetMsg("HeaderRepN"))
            TxtCompanyName.Focus() : ReturnValue = False
            Return ReturnValue
        ElseIf Len(TxtCompanyName.Text.Trim()) > 64 Then
            MessageBox.Show(Clsmain.GetMsg("LengthCompanyName"), Clsmain.GetMsg("HeaderRepN"))
            TxtCompanyName.Focus() : ReturnValue = False
            Return ReturnValue
        End If
        If TxtCompanyAddress.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("Address"), Clsmain.GetMsg("HeaderRepN"))
            TxtCompanyAddress.Focus() : ReturnValue = False
            Return ReturnValue
        ElseIf Len(TxtCompanyAddress.Text.Trim()) > 64 Then
            MessageBox.Show(Clsmain.GetMsg("LengthAddressName"), Clsmain.GetMsg("HeaderRepN"))
            TxtCompanyAddress.Focus() : ReturnValue = False
            Return ReturnValue
        End If
        If TxtCompanyCategory.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CompanyCategory"), Clsmain.GetMsg("HeaderRepN"))
            TxtCompanyCategory.Focus() : ReturnValue = False
            Return ReturnValue
        ElseIf Len(TxtCompanyCategory.Text.Trim()) > 64 Then
            MessageBox.Show(Clsmain.GetMsg("LengthCompanyCategory"), Clsmain.GetMsg("HeaderRepN"))
            TxtCompanyCategory.Focus() : ReturnValue = False
            Return ReturnValue
        End If
        If TxtCompanyEmail.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("EnterEmail"), Clsmain.GetMsg("HeaderRepN"))
            TxtCompanyEmail.Focus() : ReturnValue = False
            Return ReturnValue
        End If
        If TxtBranchName.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNameBraN"), Clsmain.GetMsg("HeaderRepN"))
            TxtBranchName.Focus() : ReturnValue = False
            Return ReturnValue
        ElseIf Len(TxtBranchName.Text.Trim()) > 64 Then
            MessageBox.Show(Clsmain.GetMsg("LengthCompanyBranch"), Clsmain.GetMsg("HeaderRepN"))
            TxtBranchName.Focus() : ReturnValue = False
            Return ReturnValue
        End If
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Builds the generator input from the trimmed form values and generates the request and key.
    ''' On a non-Nothing result, it saves them, confirms and closes the form. Errors from generation
    ''' or from the save, which rethrows, are shown as a message box, and the form stays open.
    ''' </summary>
    Sub BTNCREATECSR()
        Try
            Dim genertaer As New ZatcaCsrGenerator()
            Dim result As ZatcaCsrResult
            Dim getCsr As New InputZatcaCsr

            ' Unlike the other fields, the VAT number is passed untrimmed.
            getCsr.VATNumber = TxtVatNo.Text
            getCsr.OrganizationName = TxtCompanyName.Text.Trim
            getCsr.BranchName = TxtBranchName.Text.Trim
            getCsr.BusinessCategory = TxtCompanyCategory.Text.Trim
            getCsr.CountryName = "SA"
            getCsr.Email = TxtCompanyEmail.Text.Trim
            getCsr.InvoiceType = CmbInvoiceTypes.SelectedValue.ToString
            ' The comparison is with the exact item text Production; any other selection counts as
            ' non-production.
            getCsr.IsProduction = CmbCsrType.SelectedItem.ToString = "Production"
            getCsr.LocationAddress = TxtCompanyAddress.Text.Trim
            ' The serial number is three pipe-separated parts, each prefixed with its position:
            ' 1-, 2- and 3-.
            getCsr.SerialNumber = $"1-{"LanmeBexERP"}|2-{"V7.1"}|3-{"6460676A-0950-4E7F-BCBD-4C4AC5C75DA7"}"
            ' The machine name serves as the common name and is also stored as DeviceName when
            ' saving.
            getCsr.CommonName = My.Computer.Name
            result = genertaer.GenerateCsr(getCsr)
            If result IsNot Nothing Then
                ' VB strings have no escapes, so these calls remove the literal two-character
                ' sequences backslash-n and backslash-r, not real line breaks.
                BTNSAVEANDORUPDATERECORD(result.Csr, result.PrivateKey.Replace("\n", "").Replace("\r", ""))
                MessageBox.Show(Clsmain.GetMsg("CreateCSR"), Clsmain.GetMsg("HeaderRepN"))
                Me.Close()
            End If
        Catch ex As Exception
            ex.ToString()
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Works as an upsert keyed on BranchID. It first tries an UPDATE. When that touches zero rows,
    ''' it runs an INSERT in which the token, secret and date fields are empty strings. On error, it
    ''' closes the connection and rethrows so the caller can report it.
    ''' </summary>
    Private Sub BTNSAVEANDORUPDATERECORD(Csr As String, PrivateKey As String)
        Dim Mysqlconnect As New SqlClient.SqlConnection
        Mysqlconnect.ConnectionString = SqlConstring
        If Mysqlconnect.State = ConnectionState.Closed Then
            Mysqlconnect.Open()
        End If
        Dim Command As New SqlCommand
        Command.Connection = Mysqlconnect
        Dim Rows As Integer
        Try
            Command.Parameters.Clear()
            Command.CommandText = "UPDATE [dbo].[SettingZacat] Set CsrCertificate=@CsrCertificate, PrivateKey=@PrivateKey,ZacatType=@ZacatType,DeviceName=@DeviceName Where BranchID=@BranchID"
            Command.Parameters.Add("@PrivateKey", SqlDbType.NText).Direction = ParameterDirection.Input
            Command.Parameters.Add("@CsrCertificate", SqlDbType.NText).Direction = ParameterDirection.Input
            Command.Parameters.Add("@ZacatType", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Command.Parameters.Add("@DeviceName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            Command.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Values are assigned by index, so indices 0 to 4 must stay in the same order as the
            ' Add calls above.
            Command.Parameters(0).Value = PrivateKey
            Command.Parameters(1).Value = Csr
            ' Stores lowercase production or simulation, derived by the same item-text comparison
            ' used for IsProduction.
            Command.Parameters(2).Value = If(CmbCsrType.SelectedItem.ToString = "Production", "production", "simulation")
            Command.Parameters(3).Value = My.Computer.Name
            Command.Parameters(4).Value = CsrBrID
            Rows = Command.ExecuteNonQuery
            ' Parameters are cleared because the INSERT uses a different set and order. For
            ' example, BranchID moves from index 4 to index 0.
            If Rows = 0 Then
                Command.Parameters.Clear()
                Command.CommandText = "INSERT INTO [SettingZacat] (BranchID,DeviceSerailNo,CsrCertificate,ComplianceToken,ComplianceSecret,ProdOnboardToken,ProdOnboardSecret,CertificateStartedDate,CertificateExpiredDate,PrivateKey,ZacatType,DeviceName) VALUES(@BranchID,@DeviceSerailNo,@CsrCertificate,@ComplianceToken,@ComplianceSecret,@ProdOnboardToken,@ProdOnboardSecret,@CertificateStartedDate,@CertificateExpiredDate,@PrivateKey,@ZacatType,@DeviceName)"
                Command.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                Command.Parameters.Add("@DeviceSerailNo", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                Command.Parameters.Add("@CsrCertificate", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters.Add("@ComplianceToken", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters.Add("@ComplianceSecret", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters.Add("@ProdOnboardToken", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters.Add("@ProdOnboardSecret", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters.Add("@CertificateStartedDate", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters.Add("@CertificateExpiredDate", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters.Add("@PrivateKey", SqlDbType.NText).Direction = ParameterDirection.Input
                Command.Parameters.Add("@ZacatType", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Command.Parameters.Add("@DeviceName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                Command.Parameters(0).Value = CsrBrID
                Command.Parameters(1).Value = "LanmeBex ERP|Version 7.1|6460676A-0950-4E7F-BCBD-4C4AC5C75DA7"
                Command.Parameters(2).Value = Csr
                Command.Parameters(3).Value = ""
                Command.Parameters(4).Value = ""
                Command.Parameters(5).Value = ""
                Command.Parameters(6).Value = ""
                Command.Parameters(7).Value = ""
                Command.Parameters(8).Value = ""
                Command.Parameters(9).Value = PrivateKey
                ' The type and device name are set the same way as in the UPDATE, so both paths
                ' leave matching values.
                Command.Parameters(10).Value = If(CmbCsrType.SelectedItem.ToString = "Production", "production", "simulation")
                Command.Parameters(11).Value = My.Computer.Name
                Rows = Command.ExecuteNonQuery
            End If
        Catch ex As Exception
            Command.Dispose() : Mysqlconnect.Close()
            Throw
        End Try
        Command.Dispose() : Mysqlconnect.Close()
    End Sub
    ''' <summary>
    ''' Accepts only digits (codes 48 to 57), the period (46) and backspace (8). Setting Handled
    ''' discards every other key, so the VAT box takes no letters or spaces from typing.
    ''' </summary>
    Private Sub TxtVatNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtVatNo.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
        ElseIf (Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8) Then
        Else
            e.Handled = True
        End If
    End Sub
End Class
