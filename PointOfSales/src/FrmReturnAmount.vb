' Refunds a cash return by validating a typed return number, loading the matching open
' replaced-goods return into the form, and closing it on save. TxtReturnNo_Leave rejects numbers
' already used on a change receipt or already settled, then calls LoadRepelcedInvoice, which fills
' TxtID, TxtAccID and TxtNetInvoice and enables BtnSave only when a row is found.
' ClosePaymentInvoice reads those fields, and BTNPRINTED reads TxtID again to build the receipt.
' PrintAuto and NameComPrint are set once in the Load handler and used only after a save.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports Classes
''' <summary>
''' Refunds cash for a replaced-goods return. The return number entered on this form is checked, its
''' amount is loaded, and saving closes the return, posts it, logs it and, with auto-print on, prints a receipt.
''' </summary>
Public Class FrmReturnAmount
    Dim Clsmain As New ClsClasses
    Dim ClsPoAcc As New ClsPostingAcc
    Dim ClsCom As New ClsCompanyInfo
    ''' <summary>
    ''' Holds the ChSelectPrint setting as text (Val's result converted to a string), later compared
    ''' with True to decide on auto-printing.
    ''' </summary>
    Dim PrintAuto As String = ""
    Dim NameComPrint As String = ""
    Dim Report As New ReportDocument
    ''' <summary>
    ''' Has no Return, so it yields the default False and every key, Escape included, still goes on
    ''' to normal processing after this check.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    Private Sub TxtMobileNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtReturnNo.KeyPress
        ' Lets through Enter (13), NUL (0), Backspace (8) and digits, and drops every other
        ' character.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub TxtReturnNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtReturnNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            ' Enter on an empty box keeps focus there, while a filled box moves focus to TxtID,
            ' which raises Leave and so starts the lookup.
            Case Keys.Enter
                If TxtReturnNo.Text = "" Then
                    TxtReturnNo.Focus()
                Else
                    TxtID.Focus()
                End If
        End Select
    End Sub
    Private Sub TxtReturnNo_Leave(sender As Object, e As EventArgs) Handles TxtReturnNo.Leave
        Dim ReturnNo As Long
        ' Only a parsable, nonzero number goes on; text such as "abc" or "0" just clears the form.
        If Long.TryParse(TxtReturnNo.Text.Trim, ReturnNo) AndAlso ReturnNo <> 0 Then
            ' Re-rendering the parsed value gives the digit-only text spliced into the two queries
            ' below.
            Dim ReturnNoText As String = ReturnNo.ToString(System.Globalization.CultureInfo.InvariantCulture)
            ' A change-payment receipt (FrmValue=1) whose RetunChangeID equals this number means
            ' the return was already used; the message shows that receipt's InvoiceID.
            Dim ChangeInvoiceRecipet As String = Clsmain.MaxAccount("Select InvoiceID from AllInvoicesDetailsPayment where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=1 and RetunChangeID=" & ReturnNoText & "" & "")
            ' A cash return with TypeReturn=0 is already settled, which is the state
            ' ClosePaymentInvoice leaves behind, so a refunded return is caught here.
            Dim ReturnSalesInvoice As String = Clsmain.MaxAccount("Select InvoiceID from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and PayType=0 and FrmValue=10 and InvoiceID=" & ReturnNoText & " and TypeReturn=0")
            ' Val of an empty or non-numeric lookup result is 0, so a missing row falls through to
            ' the next check.
            If Val(ChangeInvoiceRecipet) > 0 Then
                MessageBox.Show(Clsmain.GetMsg("ChangeInvoice") & ChangeInvoiceRecipet, Clsmain.GetMsg("HeaderRepN"))
                ClearData()
            ElseIf Val(ReturnSalesInvoice) > 0 Then
                MessageBox.Show(Clsmain.GetMsg("ReturnSalesFoundN") & ReturnSalesInvoice, Clsmain.GetMsg("HeaderRepN"))
                ClearData()
            Else
                LoadRepelcedInvoice()
            End If
        Else
            ClearData()
        End If
    End Sub

    Private Sub LoadRepelcedInvoice()
        Try
            Using mconnection As New SqlConnection()
            mconnection.ConnectionString = SqlConstring

            Dim mcommand As New SqlCommand()
            mcommand.Connection = mconnection
            mconnection.Open()
            ' Only open replaced-goods returns (TypeReturn=1) match; AccID is the lowest MDCode in
            ' MainData for this branch with MFrmValue=0 and MNotes='0', used as the refund's cash
            ' account.
            mcommand.CommandText = "Select DateGr,NetInv,TimeIN,InvoiceCode,(Select min(MDCode) from MainData where  MBranchID=@BranchID and MFrmValue=0 and MNotes='0') as AccID  from ViewAllInvoice where BranchID=@BranchID and FinancialID=@FinancialID and PayType=0 and FrmValue=10 and InvoiceID=@InvoiceID and TypeReturn=1"
            mcommand.Parameters.AddWithValue("@BranchID", BranchID)
            mcommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            mcommand.Parameters.AddWithValue("@InvoiceID", TxtReturnNo.Text)
            Using mreader As SqlDataReader = mcommand.ExecuteReader()
            If mreader.Read Then
                ' Rounds the net amount to two places, e.g. 12.3456 becomes 12.35.
                TxtNetInvoice.Text = Math.Round(Val(CStr(mreader("NetInv").ToString())), 2)
                TxtDate.Text = CStr(mreader("DateGr").ToString()) + " " + CStr(mreader("TimeIN").ToString())
                ' InvoiceCode, not the typed InvoiceID, is the key used by the save update and by
                ' the receipt query.
                TxtID.Text = CStr(mreader("InvoiceCode").ToString())
                TxtAccID.Text = CStr(mreader("AccID").ToString())
                BtnSave.Enabled = True
                BtnSave.Focus()
            Else
                ' With no open return found, saving is blocked and the fields are reset.
                BtnSave.Enabled = False
                ClearData()
            End If
            mreader.Close()
            End Using
            mconnection.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Also empties the return number and puts focus back on it, so the user re-enters from the
    ''' start.
    ''' </summary>
    Sub ClearData()
        TxtNetInvoice.Text = ""
        TxtDate.Text = ""
        TxtID.Text = ""
        TxtAccID.Text = ""
        TxtReturnNo.Text = ""
        TxtReturnNo.Focus()
    End Sub
    Private Sub FrmReturnAmount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsCom.GetCompanyInfo(BranchID)
        ' Builds the receipt header from company and branch data; a language other than these two
        ' leaves NameComPrint empty.
        If currentLanguage = "ar-Sa" Then
            NameComPrint = ClsCom.CompNameArb + vbCrLf + ClsCom.ComBranchNameArb + vbCrLf + ClsCom.ComBranchAddress + vbCrLf + "رقم السجل الضريبي : " + ClsCom.CompVatNo + vbCrLf + "رقم السجل التجاري : " + ClsCom.CompCRNNo
        ElseIf currentLanguage = "en-Us" Then
            NameComPrint = ClsCom.CompNameEng + vbCrLf + ClsCom.ComBranchNameEng + vbCrLf + ClsCom.ComBranchAddress + vbCrLf + "VAT No : " + ClsCom.CompVatNo + vbCrLf + "CRN No : " + ClsCom.CompCRNNo
        End If
        GetSetting()
    End Sub
    ''' <summary>
    ''' Reads only the first SettingSystem row; when the table is empty, CalnderID is untouched and
    ''' PrintAuto stays empty.
    ''' </summary>
    Sub GetSetting()
        Dim mconnection As New SqlConnection()
        mconnection.ConnectionString = SqlConstring
        Dim mcommand As New SqlCommand()
        mcommand.Connection = mconnection
        mconnection.Open()
        mcommand.CommandText = "SELECT * FROM  SettingSystem"
        Dim mreader As SqlDataReader = mcommand.ExecuteReader()
        If mreader.Read Then
            CalnderID = Val(mreader("TypeCalendarNo"))
            PrintAuto = Val(mreader("ChSelectPrint"))
        End If
        mcommand.Dispose()
        mreader.Close()
        mconnection.Close()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ClosePaymentInvoice()
    End Sub

    Sub ClosePaymentInvoice()
        Try
            ' A "0" result from the account check rejects the loaded cash account, and nothing is
            ' written.
            If Clsmain.GetEnter8("MainData", "MAccID", "MDCode", TxtAccID.Text, "MFrmValue", 0, "MBranchID", BranchID) = "0" Then
                MessageBox.Show(Clsmain.GetMsg("AccCashSalesN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            Else
                Using mconnection As New SqlConnection()
                mconnection.ConnectionString = SqlConstring
                mconnection.Open()
                Using mcommand As New SqlCommand()
                mcommand.Connection = mconnection
                mcommand.CommandType = CommandType.Text
                ' Setting TypeReturn to 0 closes the return, so the load query no longer finds it
                ' and the Leave check reports it as settled.
                mcommand.CommandText = "Update AllInvoices set TypeReturn=0,CashierID=@CashierID,UserID=@UserID,SalesManCode=@SalesManCode where FrmValue=10 and InvoiceCode=@InvoiceCode"
                mcommand.Parameters.AddWithValue("@CashierID", TxtAccID.Text)
                mcommand.Parameters.AddWithValue("@UserID", UserLoginID)
                mcommand.Parameters.AddWithValue("@SalesManCode", SalesmanPosID)
                mcommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                Dim Rowaffected As Integer = mcommand.ExecuteNonQuery()
                ' Posting, logging, printing and closing happen only when the update changed at
                ' least one row; otherwise the form stays open.
                If Rowaffected > 0 Then
                    ' Posts document type 10 with the net amount only when GetPostDoc enables
                    ' posting for that type.
                    If Clsmain.GetPostDoc("10") Then
                        ClsPoAcc.ValdationPostDoc(10, TxtID.Text, TxtNetInvoice.Text, BranchID)
                    End If
                    ' Logs operation type 17 under the typed return number for this branch.
                    Clsmain.SaveAllTransfer("إرجاع مبلغ للعميل إستبدال", 17, 0, TxtReturnNo.Text, BranchID)
                    ' Printing runs before Close because BTNPRINTED still reads TxtID.
                    If PrintAuto = True Then BTNPRINTED()
                    Me.Close()
                End If
                mcommand.Dispose()
                End Using
                mconnection.Close()
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Fills two tables of DSReport, loads the language's report file, sets its three parameters
    ''' and sends one copy to the cashier printer named in the registry.
    ''' </summary>
    Public Function BTNPRINTED()
        Try
            Dim DSR As New Reports.DSReport
            Dim mSQL As String = ""
            Dim mconnection As New SqlConnection()
            mconnection.ConnectionString = SqlConstring
            ' Keeps rows where ProductItem is '0' or the price is nonzero, so zero-priced product
            ' lines are left off the receipt.
            mSQL = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=@BranchID and (ProductItem='0' Or Price<>0)"
            Dim da As SqlDataAdapter = New SqlDataAdapter(mSQL, mconnection)
            da.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            da.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            da.Fill(DSR, "ViewAllInvoice_InvoiceDetails")

            ' Branch data overrides company data: branch phone and fax are appended, the branch
            ' image is used when not null, and the branch VAT number is used unless it is an empty
            ' string.
            mSQL = "SELECT CompanyCode,CountryID,CityID,Phone +' - '+ (Select BWPhone from BranchsAndWarehouse where BWCode=@BranchID) as Phone,Fax +' - ' +(Select BWFax from BranchsAndWarehouse where BWCode=@BranchID) as Fax,Emails,PBox,Case when (Select BWImage from BranchsAndWarehouse where BWCode=@BranchID) IS NOT Null then (Select BWImage from BranchsAndWarehouse where BWCode=@BranchID) else CIImage End  as CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng as CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,Case When (Select BWVatNo from BranchsAndWarehouse where BWCode=@BranchID)='' then CIVATNo else (Select BWVatNo from BranchsAndWarehouse where BWCode=@BranchID) End as CIVATNo FROM ViewCompanyData"
            Dim da1 As SqlDataAdapter = New SqlDataAdapter(mSQL, mconnection)
            da1.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            da1.Fill(DSR, "ViewCompanyData")
            Dim RptName As String = ""
            Dim nametitle As String = ""
            If currentLanguage = "ar-Sa" Then
                ' Any language other than these two leaves RptName empty.
                RptName = Application.StartupPath & "\SalesInvoicesReturnCash.rpt"
            ElseIf currentLanguage = "en-Us" Then
                RptName = Application.StartupPath & "\SalesInvoicesReturnCashEng.rpt"
            End If
            nametitle = NameComPrint
            Dim footer As String = ""
            footer = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")
            Report.Load(RptName)
            Report.SetDataSource(DSR)
            paramFields = Report.DataDefinition.ParameterFields
            ' Per gets 0, Per1 the header built at load and Per2 an empty string.
            SetParameter(paramFields, "Per", 0)
            SetParameter(paramFields, "Per1", nametitle)
            SetParameter(paramFields, "Per2", "")
            Report.PrintOptions.NoPrinter = False
            Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier")
            ' Prints one collated copy; Crystal treats a page range of 0 to 0 as all pages.
            Report.PrintToPrinter(1, True, 0, 0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        Me.Close()
    End Sub
End Class
