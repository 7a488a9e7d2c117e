' Collects how a booking invoice's net amount is split between cash and a bank or card amount, and
' returns that split to the caller through the shared ObIn array before closing. On load it fills
' the card types and then either reads the stored payment for InvoiceNoP or starts from defaults.
' Text-change handlers keep the remaining amount up to date, and they enable the card and fund
' controls only while a bank amount is present. The selected card type maps to a method number,
' which decides the fund list, the amount label, the prompts and whether the terminal button
' works. BtnVis sends the bank amount to a card terminal chosen by registry settings and, on
' approval, runs BtnOk_Click, which computes commission, validates and fills ObIn.
Imports System.Runtime.InteropServices
Imports System.Text
Imports Classes
Imports dotNET_ECRLIB
Imports SpanapiWrapper
Public Class FrmPaymentInvoiceBooking
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    Dim ObP(2) As Object
    ''' <summary>
    ''' Net invoice amount passed in as text by the caller. Val parses it into TxtNet, so an empty
    ''' value gives 0. When no stored payment row exists, ShowInvoicePayment also puts this amount
    ''' into cash.
    ''' </summary>
    Public NetInvP As String = ""
    ''' <summary>
    ''' MainData MDCode of the cash account. Validations requires it to resolve to a non-zero MAccID
    ''' whenever cash is non-zero, and it is returned unchanged in ObIn(2).
    ''' </summary>
    Public AccFIDP As String = ""
    ''' <summary>
    ''' When non-empty at load, ShowInvoicePayment prefills the form from the stored payment row.
    ''' When empty, every amount starts at zero.
    ''' </summary>
    Public InvoiceNoP As String = ""
    ''' <summary>The FrmValue of the payment rows read for InvoiceNoP: 4 for bookings.</summary>
    Protected PaymentFrmValue As Integer = 4
    ''' <summary>
    ''' The method number that ListFund was last filled for. The start value of -1 matches no
    ''' method, so the first selection change always loads funds. After that, a reload happens only
    ''' when the method really changes.
    ''' </summary>
    Private loadedFundMethod As Integer = -1
    ''' <summary>
    ''' Filled only by ShowComm's Catch. BtnOk_Click shows it and stops, so a failed commission
    ''' lookup is reported rather than silently saved as zero commission.
    ''' </summary>
    Private commError As String = ""

    ''' <summary>
    ''' Used only by the USB terminal path (TypeSpan "0") in BtnVis_Click.
    ''' </summary>
    Private spanInteg As New SpanInteg()
    ''' <summary>
    ''' Native entry used only by the TypeSpan "3" path. The caller supplies fixed-size byte arrays
    ''' that the call fills with the transaction fields. Of these outputs, BtnVis_Click reads only
    ''' rspCode and schemeId.
    ''' </summary>
    <DllImport("madaapi_v1_9.dll", EntryPoint:="api_RequestCOMTrxn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function api_RequestCOMTrxn(port As Integer, Rate As Integer, x As Integer, y As Integer, z As Integer, <[In]> inOutBuff As Byte(), <[In], Out> intval As Byte(), trnxType As Integer, <[Out]> panNo As Byte(), <[Out]> purAmount As Byte(), <[Out]> stanNo As Byte(), <[Out]> dataTime As Byte(), <[Out]> expDate As Byte(), <[Out]> trxRrn As Byte(), <[Out]> authCode As Byte(), <[Out]> rspCode As Byte(), <[Out]> terminalId As Byte(), <[Out]> schemeId As Byte(), <[Out]> merchantId As Byte(), <[Out]> addtlAmount As Byte(), <[Out]> ecrrefno As Byte(), <[Out]> version As Byte(), <MarshalAs(UnmanagedType.LPWStr)> outResp As StringBuilder, <[In], Out> outRespLen As Byte()) As IntPtr
    End Function
    ''' <summary>
    ''' One instance is shared by every form of this class and is used only by the TypeSpan "1"
    ''' path.
    ''' </summary>
    Private Shared CUSTOMDLLNET As ECRLIB = New ECRLIB

    ''' <summary>
    ''' Order matters here. LoadCardTypes binds the list and sets a selection, which can raise
    ''' ListTypeCard_SelectedIndexChanged and fill ListFund. SetThisFormPermissions then enables the
    ''' bank box only if that fill produced funds.
    ''' </summary>
    Private Sub FrmPaymentInvoiceBooking_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCardTypes()
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
        ' Val turns an empty or non-numeric NetInvP into 0, so the remaining-amount arithmetic
        ' always has a number.
        TxtNet.Text = Val(NetInvP)
        If InvoiceNoP.ToString <> "" Then
            ShowInvoicePayment()
        Else
            ' A new invoice starts with every amount at zero. This differs from a known invoice
            ' with no stored row, where ShowInvoicePayment puts the whole net into cash.
            TxtAmountCash.Text = 0
            TxtAmoutBank.Text = 0
            TxtCommAmount.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Reads the card types with MDDValueNo 1 to 9 from MainDataDefault, taking the Arabic or
    ''' English name column according to currentLanguage. The rows are then ordered by
    ''' GetCardTypeSort instead of by value.
    ''' </summary>
    Public Sub LoadCardTypes()
        Dim colName As String = If(currentLanguage = "ar-Sa", "MDDName", "MDDNameEng")
        Dim dt As New DataTable
        ' Any query error is swallowed. The table stays empty, and the next block adds the columns
        ' that binding needs, so the list simply shows nothing.
        Try
            Using cmd As New Data.SqlClient.SqlDataAdapter("Select MDDValueNo, " & colName & " as MDDName from MainDataDefault where MDDFrmValue=10 AND MDDValueNo IN (1,2,3,4,5,6,7,8,9)", SqlConstring)
                cmd.Fill(dt)
            End Using
        Catch ex As Exception
        End Try

        ' Ensure required columns always exist for ListBox binding
        If Not dt.Columns.Contains("MDDValueNo") Then
            dt.Columns.Add("MDDValueNo", GetType(Integer))
            dt.Columns.Add("MDDName", GetType(String))
        End If

        ' SortNo is added after the fill so every row, fetched or not, gets a rank. Sorting the
        ' DefaultView shows the types in the order 1, 2, 3, 5, 6, 7, 9, 8, 4.
        dt.Columns.Add("SortNo", GetType(Integer))
        For Each r As DataRow In dt.Rows
            r.Item("SortNo") = GetCardTypeSort(Val(r.Item("MDDValueNo")))
        Next
        dt.DefaultView.Sort = "SortNo"

        ListTypeCard.DisplayMember = "MDDName"
        ListTypeCard.ValueMember = "MDDValueNo"
        ' DisplayMember and ValueMember are set before DataSource so the binding uses them from
        ' the first item it shows.
        ListTypeCard.DataSource = dt.DefaultView
        If ListTypeCard.Items.Count > 0 Then
            ' Prefers card type 1. If no item has that value, SelectedIndex stays -1 and the first
            ' item in sorted order is chosen instead.
            ListTypeCard.SelectedValue = 1
            If ListTypeCard.SelectedIndex < 0 Then ListTypeCard.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Display rank for a card type. For example, type 5 ranks 4 and type 4 ranks 9, so type 4 is
    ''' listed last among the known types. Any other id gets 99 and sorts after all of them.
    ''' </summary>
    Public Function GetCardTypeSort(ByVal cardTypeId As Integer) As Integer
        Select Case cardTypeId
            Case 1
                Return 1
            Case 2
                Return 2
            Case 3
                Return 3
            Case 5
                Return 4
            Case 6
                Return 5
            Case 7
                Return 6
            Case 9
                Return 7
            Case 8
                Return 8
            Case 4
                Return 9
            Case Else
                Return 99
        End Select
    End Function

    ''' <summary>
    ''' Maps a card type to a payment method number: 9 gives 3, 8 gives 4 and 4 gives 5. Every other
    ''' id, including 0 when nothing is selected, gives 1. The method is used as the fund filter,
    ''' and it picks the label and prompt text. Only method 1 allows the terminal button.
    ''' </summary>
    Public Function GetMethodByCardType(ByVal cardTypeId As Integer) As Integer
        Select Case cardTypeId
            Case 9
                Return 3
            Case 8
                Return 4
            Case 4
                Return 5
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' Returns 0 when the list has no selection, which Validations treats as a missing card type.
    ''' </summary>
    Public Function GetBankCardTypeID() As Integer
        If ListTypeCard.SelectedValue Is Nothing Then Return 0
        Return Val(ListTypeCard.SelectedValue)
    End Function

    Public Function GetSelectedBankMethod() As Integer
        Return GetMethodByCardType(GetBankCardTypeID())
    End Function

    ''' <summary>
    ''' Refills ListFund through FILLCOMBOBOX10 with the MainData filters shown. The selected method
    ''' number, as text, is passed as the MNotes filter value.
    ''' </summary>
    Public Sub LoadFundsByMethod()
        Clsmain.FILLCOMBOBOX10("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", GetSelectedBankMethod().ToString, ListFund)
    End Sub

    ''' <summary>
    ''' Runs after every bank amount or card type change and in BtnVis_Click's Finally block. It
    ''' enables the card and fund lists only while the bank amount is positive, and the fund list
    ''' also needs items. The terminal button needs method 1 as well.
    ''' </summary>
    Public Sub ApplyBankMethodUI()
        Dim isBankMethodActive As Boolean = Val(TxtAmoutBank.Text) > 0
        ListTypeCard.Enabled = isBankMethodActive
        ListFund.Enabled = isBankMethodActive AndAlso ListFund.Items.Count > 0
        BtnVis.Enabled = GetSelectedBankMethod() = 1 AndAlso isBankMethodActive
        UpdateBankAmountLabel()
    End Sub

    Public Sub UpdateBankAmountLabel()
        Select Case GetSelectedBankMethod()
            Case 3
                Label23.Text = Clsmain.GetMsg("AmountTabby")
            Case 4
                Label23.Text = Clsmain.GetMsg("AmountTamara")
            Case 5
                Label23.Text = Clsmain.GetMsg("AmountSTCPay")
            Case Else
                Label23.Text = Clsmain.GetMsg("AmountBank")
        End Select
    End Sub

    ''' <summary>
    ''' Each method gets its own prompt key, and method 1 uses the network prompt. Any number
    ''' outside 1, 3, 4 and 5 falls back to a generic prompt.
    ''' </summary>
    Public Function GetPleaseSelectBankAccountMsg(ByVal method As Integer) As String
        Select Case method
            Case 3
                Return Clsmain.GetMsg("PleaseSelectAccountPaymentTabby")
            Case 4
                Return Clsmain.GetMsg("PleaseSelectAccountPaymentTamara")
            Case 5
                Return Clsmain.GetMsg("PleaseSelectAccountPaymentStcPay")
            Case 1
                Return Clsmain.GetMsg("PleaseSelectAccountPaymentNetwork")
            Case Else
                Return Clsmain.GetMsg("PleaseSelectBankAccountByPaymentType")
        End Select
    End Function

    ''' <summary>
    ''' Changing from card type 1 to 2 keeps method 1, so funds are not reloaded and the chosen fund
    ''' stays selected. Changing from 1 to 9 moves to method 3, so ListFund is refilled.
    ''' </summary>
    Private Sub ListTypeCard_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListTypeCard.SelectedIndexChanged
        Dim selectedMethod As Integer = GetSelectedBankMethod()
        If selectedMethod <> loadedFundMethod Then
            LoadFundsByMethod()
            loadedFundMethod = selectedMethod
        End If
        ApplyBankMethodUI()
    End Sub
    ''' <summary>
    ''' Runs once at load. The bank amount box stays disabled for the life of the form if no fund
    ''' matched the initially selected method.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        If Val(ListFund.Items.Count) > 0 Then
            TxtAmoutBank.Enabled = True
        Else
            TxtAmoutBank.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Reads the first payment row for this invoice, branch and financial year. Setting
    ''' ListTypeCard.SelectedValue can already reload funds through the selection handler. The
    ''' explicit LoadFundsByMethod and the loadedFundMethod sync make sure the list matches before
    ''' the stored AccCheckID is selected. They also stop a later event from reloading the list and
    ''' dropping that selection.
    ''' </summary>
    Public Sub ShowInvoicePayment()
        Dim SqlConn As New SqlClient.SqlConnection()
        Try
            SqlConn.ConnectionString = SqlConstring
            Dim SqlCommand As New SqlClient.SqlCommand()
            SqlCommand.Connection = SqlConn
            SqlConn.Open()
            SqlCommand.CommandText = "Select * from AllInvoicesDetailsPayment where BranchID=@BranchID and FinancialID=@FinancialID and InvoiceCode=@InvoiceCode and FrmValue=@FrmValue"
            ' Rows are filtered by PaymentFrmValue, so only payments of that kind are found.
            SqlCommand.Parameters.AddWithValue("@FrmValue", PaymentFrmValue)
            SqlCommand.Parameters.AddWithValue("@BranchID", BranchID)
            SqlCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            SqlCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceNoP)
            Dim SqlDReader As SqlClient.SqlDataReader = SqlCommand.ExecuteReader
            If SqlDReader.Read() Then
                ' Setting the bank text raises TxtAmoutBank_TextChanged before cash is set, so the
                ' remaining amount is recomputed with the old cash value. The explicit
                ' PaymnetAmount call below corrects it once every field is filled.
                TxtAmoutBank.Text = Math.Round(Val(SqlDReader.Item("AmountVBank").ToString), 2)
                TxtAmountCash.Text = Math.Round(Val(SqlDReader.Item("AmountCash").ToString), 2)
                TxtCommAmount.Text = Math.Round(Val(SqlDReader.Item("ComissCard").ToString), 2)
                TxtCashNotes.Text = SqlDReader.Item("AmountCashNote").ToString
                TxtVisaNote.Text = SqlDReader.Item("AmountVBankNote").ToString
                ListTypeCard.SelectedValue = SqlDReader.Item("BankCardTypeID").ToString
                LoadFundsByMethod()
                loadedFundMethod = GetSelectedBankMethod()
                ' An AccCheckID of 0 means no fund was stored, so the first fund of the method is
                ' chosen. Any other value is selected directly in ListFund.
                If Val(SqlDReader.Item("AccCheckID").ToString) = 0 Then
                    If ListFund.Items.Count > 0 Then ListFund.SelectedIndex = 0
                Else
                    ListFund.SelectedValue = SqlDReader.Item("AccCheckID").ToString
                End If
                ApplyBankMethodUI()
                PaymnetAmount()
            Else
                ' There is no stored payment, so the whole net amount is offered as cash.
                TxtAmountCash.Text = Val(NetInvP)
                TxtAmoutBank.Text = 0
                TxtCommAmount.Text = 0
            End If
            SqlCommand.Dispose()
            SqlDReader.Close()
            SqlConn.Close()
        Catch ex As Exception
            ' Database errors are shown to the user, and the Finally block still closes the
            ' connection.
            MessageBox.Show(ex.Message)
        Finally
            SqlConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the cash and bank boxes. Digits, '.', Backspace and '%' pass through, and every
    ''' other key is suppressed by setting Handled. A minus sign therefore cannot be typed.
    ''' </summary>
    Private Sub TxtCash_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAmountCash.KeyPress, TxtAmoutBank.KeyPress
        Try
            If Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9") Then
                Return
            ElseIf Asc(e.KeyChar) = Asc(".") Or Asc(e.KeyChar) = Keys.Back Then
            ElseIf Asc(e.KeyChar) = Asc("%") Then
            Else
                e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TxtAmountCash_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAmountCash.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves to the bank box only when it is enabled. Otherwise it goes straight
                ' to OK.
                If TxtAmoutBank.Enabled Then
                    TxtAmoutBank.Focus()
                    TxtAmoutBank.SelectAll()
                Else
                    BtnOk.Focus()
                End If
            Case Else
        End Select
    End Sub

    Private Sub TxtAmoutBank_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAmoutBank.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnOk.Focus()
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Caps the bank amount at the net. For example, with a net of 150 and a typed bank amount of
    ''' 200, the box becomes 150. A bank amount of zero or less also clears the commission.
    ''' </summary>
    Private Sub TxtAmoutBank_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAmoutBank.Leave
        Try
            If Val(TxtAmoutBank.Text) > Val(TxtNet.Text) Then
                TxtAmoutBank.Text = Math.Round(Val(TxtNet.Text), 2)
            End If
            If Val(TxtAmoutBank.Text) <= 0 Then
                TxtCommAmount.Text = 0
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TxtAmountCash_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAmountCash.TextChanged
        PaymnetAmount()
    End Sub
    ''' <summary>
    ''' Besides recomputing the remaining amount and the control states, a positive bank amount
    ''' forces a card type and a fund to be selected. This lets Validations and ShowComm find values
    ''' without extra input.
    ''' </summary>
    Private Sub TxtAmoutBank_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAmoutBank.TextChanged
        PaymnetAmount()
        ApplyBankMethodUI()
        If Val(TxtAmoutBank.Text) > 0 Then
            If ListTypeCard.Items.Count > 0 AndAlso ListTypeCard.SelectedIndex = -1 Then ListTypeCard.SelectedIndex = 0
            If ListFund.Items.Count > 0 AndAlso ListFund.SelectedIndex = -1 Then ListFund.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Looks up the ComissionBank row for the selected card type, branch and fund. ToAmount is the
    ''' amount cap, and Comiss and PerTax are percentages. Example: ToAmount 5000, Comiss 1.5, bank
    ''' 200 gives commission 200×1.5×0.01=3. Bank 8000 is capped at 5000×1.5×0.01=75. PerTax 15 on 3
    ''' gives tax 0.45. With no matching row every value stays 0, so commission and tax are 0.
    ''' </summary>
    Public Sub ShowComm()
        commError = ""
        Dim SqlConn As New Data.SqlClient.SqlConnection()
        Try
            ' With no bank amount there is no commission or tax. Exit Sub still runs the Finally
            ' block, which closes the unopened connection harmlessly.
            If Val(TxtAmoutBank.Text) <= 0 Then
                TxtCommAmount.Text = 0
                TxtPerCommTax.Text = 0
                TxtCommTax.Text = 0
                Exit Sub
            End If
            Dim FromAmount As String = "0"
            Dim Comiss As String = "0"
            Dim PerTax As String = "0"
            Dim TypeCard As Integer
            TypeCard = GetBankCardTypeID()
            SqlConn.ConnectionString = SqlConstring
            Dim SqlCommand As New Data.SqlClient.SqlCommand()
            SqlCommand.Connection = SqlConn
            SqlConn.Open()
            SqlCommand.CommandText = "Select * from ComissionBank where TypeCash =" & TypeCard & " and BranchID=@BranchID and FundID=@FundID"
            SqlCommand.Parameters.AddWithValue("@BranchID", BranchID)
            SqlCommand.Parameters.AddWithValue("@FundID", ListFund.SelectedValue)
            Dim SqlDReader As Data.SqlClient.SqlDataReader = SqlCommand.ExecuteReader
            If SqlDReader.Read() Then
                FromAmount = Math.Round(Val(SqlDReader.Item("ToAmount").ToString), 2)
                Comiss = Math.Round(Val(SqlDReader.Item("Comiss").ToString), 2)
                PerTax = Val(SqlDReader.Item("PerTax").ToString)
            End If
            SqlCommand.Dispose()
            SqlDReader.Close()
            SqlConn.Close()
            If Val(TxtAmoutBank.Text) <= Val(FromAmount) Then
                TxtCommAmount.Text = Math.Round(Val(TxtAmoutBank.Text) * Val(Comiss) * 0.01, 4)
            Else
                TxtCommAmount.Text = Math.Round((Val(FromAmount) * Val(Comiss) * 0.01), 4)
            End If
            ' The tax is based on the commission rounded to 4 places, as it reads back from the
            ' text box.
            TxtPerCommTax.Text = Val(PerTax)
            TxtCommTax.Text = Math.Round(Val(TxtCommAmount.Text) * Val(PerTax) * 0.01, 4)
        Catch ex As Exception
            ' The error is recorded rather than shown, so BtnOk_Click can report it after
            ' Validations.
            commError = ex.Message
        Finally
            SqlConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Escape behaves like Undo, setting the shared Undo flag to "1" before closing. F11 starts the
    ''' terminal payment, but only while BtnVis is enabled, which means method 1 and a positive bank
    ''' amount.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            Undo = "1"
            Me.Close()
        End If
        If keyData = Keys.F11 AndAlso BtnVis.Enabled Then
            BtnVis_Click(Nothing, EventArgs.Empty)
        End If
    End Function

    Private Sub BtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUndo.Click
        Undo = "1"
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns False at the first failing check, after showing a message and focusing the control
    ''' to correct. A negative bank amount fails without a message. Checks that come after a failure
    ''' are not reached.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        If Val(TxtAmountCash.Text) <> 0 Then
            ' A non-zero cash amount needs AccFIDP to resolve to a MainData MAccID other than "0".
            ' Otherwise the cash amount would have no account to post to.
            If Clsmain.GetEnter8("MainData", "MAccID", "MDCode", AccFIDP, "MFrmValue", 0, "MBranchID", BranchID) = "0" Then
                Validations = False
                MessageBox.Show(Clsmain.GetMsg("AccCashSalesN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Function
            End If
        End If
        If Val(TxtAmoutBank.Text) < 0 Then
            TxtAmoutBank.Focus()
            TxtAmoutBank.SelectAll()
            Validations = False
        Else
            ' For example, card type 9 (method 3) with a bank amount of 0 fails here. Card type 1
            ' with 0 passes, because only method 1 allows a cash-only payment.
            If GetSelectedBankMethod() <> 1 AndAlso Val(TxtAmoutBank.Text) <= 0 Then
                Validations = False
                MessageBox.Show(Clsmain.GetMsg("EnterBankAmount") & " - " & ListTypeCard.Text, Clsmain.GetMsg("HeaderRepN"))
                If TxtAmoutBank.Enabled Then
                    TxtAmoutBank.Focus()
                    TxtAmoutBank.SelectAll()
                Else
                    ListTypeCard.Focus()
                End If
                Exit Function
            End If
            If Val(TxtAmoutBank.Text) > 0 Then
                ' Val of a missing SelectedValue is 0, so a fund list with no selection fails the
                ' same way as an empty list.
                If ListFund.Items.Count = 0 OrElse Val(ListFund.SelectedValue) = 0 Then
                    Validations = False
                    MessageBox.Show(GetPleaseSelectBankAccountMsg(GetSelectedBankMethod()), Clsmain.GetMsg("HeaderRepN"))
                    TxtAmoutBank.Focus()
                    TxtAmoutBank.SelectAll()
                    Exit Function
                End If
                If ListTypeCard.Items.Count = 0 OrElse GetBankCardTypeID() = 0 Then
                    Validations = False
                    MessageBox.Show(Clsmain.GetMsg("PleaseSelectCardTypeNetwork"), Clsmain.GetMsg("HeaderRepN"))
                    ListTypeCard.Focus()
                    Exit Function
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' ShowComm runs first so the commission and tax boxes are current both for validation and for
    ''' ObIn. The commission error is checked after Validations, so input problems are reported
    ''' first.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ShowComm()
        If Validations() = False Then Exit Sub
        If commError <> "" Then
            MessageBox.Show(commError, Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' ObIn is shared outside this class, and the caller reads it after the form closes. Slots
        ' 0 and 1 hold cash and bank, 2 the cash account code, and 3 the fund code or 0. Slots 4
        ' and 8 hold the total paid and 9 the remaining amount. Slot 10 is the commission, 12 and
        ' 13 the notes, 18 the card type, and 21 and 22 the commission tax rate and amount.
        ObIn(0) = Val(TxtAmountCash.Text)
        ObIn(1) = Val(TxtAmoutBank.Text)
        ObIn(2) = AccFIDP
        If Val(ListFund.Items.Count) = 0 Then
            ObIn(3) = 0
        Else
            ObIn(3) = ListFund.SelectedValue
        End If
        ObIn(4) = Val(TxtAmoutBank.Text) + Val(TxtAmountCash.Text)
        ObIn(5) = 0
        ObIn(6) = 0
        ' MDCode of the branch MainData row whose MNotes is "2", as returned by GetEnter8.
        ObIn(7) = Clsmain.GetEnter8("MainData", "MDCode", "MNotes", "2", "MFrmValue", 0, "MBranchID", BranchID)
        ObIn(8) = Val(TxtAmoutBank.Text) + Val(TxtAmountCash.Text) ' Total Amount
        ' TxtRemain always shows a non-negative value, because PaymnetAmount stores the absolute
        ' value of an overpayment.
        ObIn(9) = Val(TxtRemain.Text)
        ObIn(10) = Val(TxtCommAmount.Text)
        ObIn(11) = 0
        ObIn(12) = TxtCashNotes.Text
        ObIn(13) = TxtVisaNote.Text
        ObIn(14) = ""
        ObIn(15) = ""
        ObIn(16) = 0
        ObIn(17) = 0
        ObIn(18) = GetBankCardTypeID()
        ObIn(19) = 0
        ObIn(20) = 0
        ObIn(21) = Val(TxtPerCommTax.Text) 'نسبة الضريبة على العمولة
        ObIn(22) = Val(TxtCommTax.Text) 'قيمة الضريبة على العمولة
        Me.Close()
    End Sub

    ''' <summary>
    ''' Recomputes remaining = net - bank - cash, rounded to 2 places. When the result is negative,
    ''' cash is reduced to net - bank. That change raises TxtAmountCash_TextChanged, which runs this
    ''' method again. Example: net 100, bank 30, cash typed 90 gives -20. Cash becomes 70, the inner
    ''' call writes 0 to TxtRemain, and this call then reads 0 and takes the white branch.
    ''' </summary>
    Public Sub PaymnetAmount()
        Try
            TxtRemain.Text = Math.Round(Val(TxtNet.Text) - Val(TxtAmoutBank.Text) - Val(TxtAmountCash.Text), 2)
            If Val(TxtRemain.Text) < 0 Then
                TxtAmountCash.Text = Math.Round(Val(TxtNet.Text) - Val(TxtAmoutBank.Text), 2)
            End If
            ' A positive remainder is shown in pink as still owed. A negative one is shown in
            ' yellow as its absolute value with the other caption. Zero is shown in white.
            If Val(TxtRemain.Text) > 0 Then
                TxtRemain.BackColor = Color.LightPink
                Label4.Text = Clsmain.GetMsg("RemainCustomer")
            ElseIf Val(TxtRemain.Text) < 0 Then
                TxtRemain.BackColor = Color.Yellow
                TxtRemain.Text = Math.Abs(Val(TxtRemain.Text))
                Label4.Text = Clsmain.GetMsg("RemainByCustomer")
            Else
                TxtRemain.BackColor = Color.White
                Label4.Text = Clsmain.GetMsg("RemainCustomer")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Focuses the first enabled input in the order cash, then bank, then OK.
    ''' </summary>
    Private Sub FrmPaymentInvoiceBooking_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If TxtAmountCash.Enabled Then
            TxtAmountCash.Focus()
        Else
            If TxtAmoutBank.Enabled Then
                TxtAmoutBank.Focus()
                TxtAmoutBank.SelectAll()
            Else
                BtnOk.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the keyboard layout to match the UI language whenever a notes box gains focus. Any
    ''' language other than these two leaves the layout unchanged.
    ''' </summary>
    Private Sub TxtCashNotes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCashNotes.GotFocus, TxtVisaNote.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    Private Sub TxtVisaNote_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVisaNote.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnOk.Focus()
            Case Else
        End Select
    End Sub
    Private Sub ListFund_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListFund.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtAmountCash.Text) > 0 Then
                    TxtVisaNote.Focus()
                    TxtVisaNote.SelectAll()
                Else
                    BtnOk.Focus()
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' With more than one fund and a positive bank amount, Enter moves to the fund list so a fund
    ''' can be picked. With a single fund it skips to the bank note, and with no bank amount it goes
    ''' to OK.
    ''' </summary>
    Private Sub ListTypeCard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListTypeCard.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(ListFund.Items.Count) > 1 Then
                    If Val(TxtAmoutBank.Text) > 0 Then
                        ListFund.Focus()
                    Else
                        BtnOk.Focus()
                    End If
                Else
                    If Val(TxtAmoutBank.Text) > 0 Then
                        TxtVisaNote.Focus()
                        TxtVisaNote.SelectAll()
                    Else
                        BtnOk.Focus()
                    End If
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Sends the bank amount to a card terminal. The amount goes as an integer string in
    ''' hundredths, so 125.5 becomes "12550". TypeSpan from the registry selects the protocol: "4"
    ''' is handled inline, and "0", "1" and "3" run on a background task. An approved payment sets
    ''' the card type from the reported scheme and then runs BtnOk_Click.
    ''' </summary>
    Private Async Sub BtnVis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnVis.Click
        Try
            Dim remainBank = Val(TxtAmoutBank.Text)
            If remainBank = 0 Then Exit Sub

            BtnVis.Enabled = False
            Cursor = Cursors.WaitCursor
            Dim portSpan As String = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "PortSpan")
            ' Val makes a missing or non-numeric TypeSpan "0", so the string comparisons below see
            ' "0" rather than an empty value.
            Dim typeSpan As String = Val(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "TypeSpan"))
            ' Exits only when the type is "0" and no port is configured. The Finally block still
            ' restores the button and cursor.
            If typeSpan = "0" And portSpan = "" Then Exit Sub
            Dim nbx As String = Math.Round(Val(TxtAmoutBank.Text) * 100, 0)

            If typeSpan = "4" Then
                ' --- NamiPos ---
                Dim nbmnm As String = portSpan
                ' When SpanLink is 1, the trimmed SpanIp value replaces the port as the terminal
                ' address.
                If Val(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "SpanLink")) = 1 Then
                    nbmnm = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "SpanIp")
                    nbmnm = nbmnm.Trim
                End If

                ' انتظار العملية كاملة بدون blocking
                Dim saleTask = Task.Run(Function() Classes.ClsNamiBank.Sale(nbmnm, nbx))

                ' Waits up to 180 seconds without blocking the UI. WhenAny only stops the waiting,
                ' and it does not cancel saleTask.
                Dim completed = Await Task.WhenAny(saleTask, Task.Delay(180000)) ' 180 ثانية
                If completed IsNot saleTask Then
                    MessageBox.Show("انتهت مهلة الاتصال بجهاز البنك", "تنبيه")
                Else
                    Dim result As Classes.NamiSaleResult = saleTask.Result

                    ' A rejection that carries detail text shows that text. An approval continues
                    ' below, and any other outcome shows the generic rejection message.
                    If result.Detail <> "" AndAlso Not result.Approved Then
                        MessageBox.Show(result.Detail, Clsmain.GetMsg("HeaderRepN"))
                        TxtAmoutBank.Focus()
                    ElseIf result.Approved Then
                        Dim Scheme As String = result.Scheme

                        Select Case Scheme
                            ' Scheme codes map to card types: P1 to 1, MC to 3, DM to 7, VC to 2,
                            ' AX to 6 and GN to 5. An unknown code keeps the current selection.
                            ' All six types map to method 1, so the selection change does not
                            ' reload the funds.
                            Case "P1" : ListTypeCard.SelectedValue = 1
                            Case "MC" : ListTypeCard.SelectedValue = 3
                            Case "DM" : ListTypeCard.SelectedValue = 7
                            Case "VC" : ListTypeCard.SelectedValue = 2
                            Case "AX" : ListTypeCard.SelectedValue = 6
                            Case "GN" : ListTypeCard.SelectedValue = 5
                        End Select

                        ' Completes the payment exactly as pressing OK would: commission,
                        ' validation, ObIn, then close.
                        Me.BtnOk_Click(sender, e)
                    Else
                        MessageBox.Show("CANCEL : مرفوضة", Clsmain.GetMsg("HeaderRepN"))
                        TxtAmoutBank.Focus()
                    End If
                End If

                ' Returns here so the 30-second wait for the other terminal types is never reached
                ' for type "4".
                Exit Sub
            End If

            ' The other terminal types run on a thread-pool thread. Every UI change inside goes
            ' through Me.Invoke, which runs on the UI thread and waits for it.
            Dim bankTask = Task.Run(
                Sub()
                    If typeSpan = "0" Then ' USB

                        ' Connection Check
                        Dim Result As Long
                        ' A non-zero result from CheckExistance means no terminal was found, and
                        ' nothing is shown to the user in that case.
                        Result = spanInteg.CheckExistance(portSpan)

                        If Result <> 0 Then
                        Else
                            Dim response As New StringBuilder(20480)
                            Dim authCode As Long = 0 ' do not care
                            Dim TranResult = spanInteg.PerformMadaEcrTrxWithCom(portSpan, "SALE", "  ", nbx, "", response, authCode)

                            ' The response is parsed as XML. A malformed reply throws inside the
                            ' task, which surfaces at Await bankTask and is shown by the outer
                            ' Catch.
                            Dim responseDoc As XDocument = XDocument.Parse(response.ToString())
                            Dim CardApplication As String
                            Dim responseElement = responseDoc.Root.Element("Result")
                            Dim englishResult As String = responseElement.Attribute("English").Value
                            If englishResult = "APPROVED" Then
                                CardApplication = responseDoc.Root.Element("CardScheme").Attribute("ID").Value
                                ' Both conditions are needed: an APPROVED result with a non-zero
                                ' TranResult completes nothing and shows no message.
                                If TranResult = 0 Then ' Sucessed
                                    Me.Invoke(Sub()
                                                  If CardApplication.ToString = "VC" Then
                                                      ListTypeCard.SelectedValue = 2
                                                  ElseIf CardApplication.ToString = "AX" Then
                                                      ListTypeCard.SelectedValue = 6
                                                  ElseIf CardApplication.ToString = "MC" Then
                                                      ListTypeCard.SelectedValue = 3
                                                  ElseIf CardApplication.ToString = "P1" Then
                                                      ListTypeCard.SelectedValue = 1
                                                  ElseIf CardApplication.ToString = "DM" Then
                                                      ListTypeCard.SelectedValue = 7
                                                  ElseIf CardApplication.ToString = "GN" Then
                                                      ListTypeCard.SelectedValue = 5
                                                  End If
                                                  Me.BtnOk_Click(sender, e)
                                              End Sub)

                                End If
                            Else
                                Me.Invoke(Sub()
                                              MessageBox.Show("CANCEL : مرفوضة", Clsmain.GetMsg("HeaderRepN"))
                                              TxtAmoutBank.Focus()
                                          End Sub)
                            End If
                        End If


                    ElseIf typeSpan = "1" Then ' Com
                        ' The serial path runs only when checkDeviceFn accepts the device found on
                        ' portSpan. Otherwise the task ends without any message.
                        If CUSTOMDLLNET.checkDeviceFn(CUSTOMDLLNET.checkDevice2(portSpan)) Then

                            Try


                                Dim [type] As Byte() = System.Text.Encoding.ASCII.GetBytes("E")
                                Dim amount As Byte() = System.Text.Encoding.ASCII.GetBytes(" ")
                                Dim amountBase As Byte() = System.Text.Encoding.ASCII.GetBytes(" ")
                                Dim cashBack As Byte() = System.Text.Encoding.ASCII.GetBytes(" ")
                                Dim cashBackBase As Byte() = System.Text.Encoding.ASCII.GetBytes(" ")
                                Dim cardSchemeId As Byte() = System.Text.Encoding.ASCII.GetBytes("PUR")
                                Dim retTransRef As Byte() = System.Text.Encoding.ASCII.GetBytes("123")
                                Dim schemes As Byte() = System.Text.Encoding.ASCII.GetBytes("0123456789")

                                ' Only this field carries the real amount, in hundredths. The
                                ' other request fields are fixed values.
                                Dim amountString As Byte() = System.Text.Encoding.ASCII.GetBytes(nbx) 'amount

                                Dim retcrtn As Byte() = CUSTOMDLLNET.StartAUCECRTran(
                                    cardSchemeId,
                                    retTransRef,
                                    schemes,
                                    amountString,
                                    [type],
                                    amount,
                                    amountBase,
                                    cashBack,
                                    cashBackBase,
                                    portSpan,
                                    1)

                                ' A null reply from StartAUCECRTran is treated as a rejection.
                                If retcrtn Is Nothing Then
                                    Me.Invoke(Sub()
                                                  MessageBox.Show("CANCEL : مرفوضة", Clsmain.GetMsg("HeaderRepN"))
                                                  TxtAmoutBank.Focus()
                                              End Sub)
                                Else

                                    Dim res As String = System.Text.Encoding.ASCII.GetString(retcrtn)

                                    ' The reply is read as ASCII text and checked by substring, so
                                    ' any reply containing "APPROVED" counts as approved.
                                    If res.Contains("APPROVED") Then
                                        Me.Invoke(
                                            Sub()
                                                ' The first matching substring decides the card
                                                ' type. If none matches, the current selection is
                                                ' kept.
                                                If res.Contains("mada") Or res.Contains("SPAN") Then
                                                    ListTypeCard.SelectedValue = 1 ' ميده
                                                ElseIf res.Contains("Visa") Then
                                                    ListTypeCard.SelectedValue = 2 ' فيزا
                                                ElseIf res.Contains("AMERICAN") Then
                                                    ListTypeCard.SelectedValue = 6 ' اكسبرس
                                                ElseIf res.Contains("MASTERCARD") Then
                                                    ListTypeCard.SelectedValue = 3 ' ماستر
                                                ElseIf res.Contains("MAESTRO") Then
                                                    ListTypeCard.SelectedValue = 7 ' مايسترو
                                                ElseIf res.Contains("GCCNET") Then
                                                    ListTypeCard.SelectedValue = 5 ' جينيه
                                                End If
                                                Me.BtnOk_Click(sender, e)
                                            End Sub
                                        )

                                    Else
                                        Me.Invoke(Sub()
                                                      MessageBox.Show("CANCEL : مرفوضة", Clsmain.GetMsg("HeaderRepN"))
                                                      TxtAmoutBank.Focus()
                                                  End Sub)
                                    End If
                                End If
                            Catch ex As Exception
                                Me.Invoke(Sub()
                                              MessageBox.Show(ex.Message)
                                          End Sub)
                            End Try

                        End If

                    ElseIf typeSpan = "3" Then

                        ' The output buffers have fixed sizes that the native call writes into,
                        ' and they must stay at least that large. The request is the amount
                        ' followed by ";0;1!", for example "12550;0;1!" (10 bytes). Its length is
                        ' passed in one byte in PInfo.
                        Dim PInfo(0) As Byte
                        Dim panNo(22) As Byte
                        Dim purAmount(12) As Byte
                        Dim stanNo(6) As Byte
                        Dim dataTime(12) As Byte
                        Dim expDate(4) As Byte
                        Dim trxRrn(12) As Byte
                        Dim authCode(6) As Byte
                        Dim rspCode(3) As Byte
                        Dim terminalId(16) As Byte
                        Dim schemeId(2) As Byte
                        Dim merchantId(15) As Byte
                        Dim addtlAmount(12) As Byte
                        Dim ecrrefno(16) As Byte
                        Dim version(9) As Byte
                        Dim outRespLen(0) As Byte

                        Dim ResponseString As New StringBuilder(15000)
                        Dim ni As Integer = 0

                        Dim spi As String = nbx & ";0;1!"

                        Dim bData() As Byte = System.Text.Encoding.ASCII.GetBytes(spi)

                        PInfo(0) = CByte(bData.Length)

                        ' The port number is parsed from a "COMn" name, so "COM3" gives 3. Any
                        ' other format leaves port 0.
                        Dim PortNo As Integer = 0
                        If portSpan.StartsWith("COM") Then
                            PortNo = Integer.Parse(portSpan.Substring(3))
                        End If
                        Dim intval As Integer = CInt(api_RequestCOMTrxn(PortNo, 38400, &H0, &H8, &H0, bData, PInfo, ni, panNo, purAmount, stanNo, dataTime, expDate, trxRrn, authCode, rspCode, terminalId, schemeId, merchantId, addtlAmount, ecrrefno, version, ResponseString, outRespLen))

                        ' Approval is decided only by a cleaned response code of "000". The card
                        ' type is still set from schemeId even when the payment is rejected.
                        Dim checkSum As String = Clsmain.CleanBytes(rspCode)
                        Dim cardApp As String = Clsmain.CleanBytes(schemeId)
                        Me.Invoke(Sub()
                                      Dim cleanApp As String = cardApp.Trim().ToUpper()

                                      Select Case cleanApp
                                          Case "P1" : ListTypeCard.SelectedValue = 1
                                          Case "MC" : ListTypeCard.SelectedValue = 3
                                          Case "DM" : ListTypeCard.SelectedValue = 7
                                          Case "VC" : ListTypeCard.SelectedValue = 2
                                          Case "AX" : ListTypeCard.SelectedValue = 6
                                          Case "GN" : ListTypeCard.SelectedValue = 5
                                      End Select

                                      If checkSum = "000" Then
                                          Me.BtnOk_Click(sender, e)
                                      Else
                                          MessageBox.Show("CANCEL : مرفوضة", Clsmain.GetMsg("HeaderRepN"))
                                          TxtAmoutBank.Focus()
                                      End If
                                  End Sub)

                    End If
                End Sub)

            ' Waits up to 30 seconds for the terminal task. When the task finishes first, Await
            ' rethrows any exception from it into the Catch below.
            Dim bankCompleted = Await Task.WhenAny(bankTask, Task.Delay(30000))
            If bankCompleted IsNot bankTask Then
                MessageBox.Show("انتهت مهلة الاتصال بجهاز البنك", "تنبيه")
            Else
                Await bankTask
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Runs on every exit, including the early ones. It re-evaluates BtnVis after it was
            ' disabled at the start, and it restores the cursor.
            ApplyBankMethodUI()
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
