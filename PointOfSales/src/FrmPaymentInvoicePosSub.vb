' Splits an invoice's net amount between cash, one bank or card amount and customer points, works
' out the rounding, the amount still due and the bank commission, and can send the bank amount to
' a card terminal. The caller sets NetInv and PresetPaymentType before the form loads, because
' Load copies NetInv into the net and cash boxes and then applies the preset. From then on the
' TextChanged handlers keep cash equal to net less bank less points, and each of them ends in
' PaymnetAmount, which recomputes the remainder. The bank method picked in BankPaymentMethod
' decides which funds ListFund offers, whether the amount can be edited and whether the terminal
' button is enabled. BtnOk_Click runs Validations, writes the results into ObIn and clears Undo
' before closing, while Escape and BtnUndo set Undo to "1" and close.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Text
Imports Classes
Public Class FrmPaymentInvoicePosSub
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Kept as text and compared with "True" in PaymnetAmount. ShowSetting sets it from
    ''' ChRoundSales, and it stays "False" if the settings read fails.
    ''' </summary>
    Dim RoundTotals As String = "False"
    ''' <summary>
    ''' The customer's point balance as text, set by ShowBalancePoint. Both TxtAmountPoint handlers
    ''' cap the point amount at it. While it is "" its Val is 0, so any point entry is capped to 0.
    ''' </summary>
    Dim CustomerPoint As String = ""
    ''' <summary>
    ''' Points multiplier from the settings, rounded to 2 places. It is used only in the point
    ''' tooltip.
    ''' </summary>
    Dim DiscountPoint As String = ""
    ''' <summary>
    ''' Chooses how a point redemption is confirmed in TxtAmountPoint_Leave: 1 sends a code by SMS,
    ''' 2 asks for PassWordPoint, and any other value, including "", asks for nothing.
    ''' </summary>
    Dim TypePayPoint As String = ""
    Dim PassWordPoint As String = ""
    ''' <summary>
    ''' Set by the caller before Load. Load copies its Val into TxtNet and TxtAmountCash, and
    ''' PaymnetAmount computes the rounding from it rather than from TxtNet.
    ''' </summary>
    Public NetInv As String = ""
    ''' <summary>
    ''' A value of 0 or less keeps the defaults and 1 forces cash. The values 3, 4 and 5 select card
    ''' types 9, 8 and 4, and any other positive value selects card type 1 (see ApplyPresetPayment).
    ''' </summary>
    Public PresetPaymentType As Integer = 0

    Public Delegate Sub CallBack(ByVal strParam As String)
    ''' <summary>
    ''' Starts at -1, which GetMethodByCardType never returns (it yields 1, 3, 4 or 5). The first
    ''' SelectedIndexChanged therefore always loads the fund list.
    ''' </summary>
    Dim loadedFundMethod As Integer = -1
    Dim spanInteg As New SpanapiWrapper.SpanInteg

    ''' <summary>
    ''' Native terminal call used by terminal type 3 in BtnVis_Click. The Out byte arrays are filled
    ''' by the library, so the caller must size each one before the call.
    ''' </summary>
    <DllImport("madaapi_v1_9.dll", EntryPoint:="api_RequestCOMTrxn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function api_RequestCOMTrxn(ByVal port As Integer, ByVal Rate As Integer, ByVal x As Integer, ByVal y As Integer, ByVal z As Integer,
                                              <[In]> ByVal inOutBuff As Byte(), <[In], Out> ByVal intval As Byte(), ByVal trnxType As Integer,
                                              <Out> ByVal panNo As Byte(), <Out> ByVal purAmount As Byte(), <Out> ByVal stanNo As Byte(), <Out> ByVal dataTime As Byte(),
                                              <Out> ByVal expDate As Byte(), <Out> ByVal trxRrn As Byte(), <Out> ByVal authCode As Byte(), <Out> ByVal rspCode As Byte(),
                                              <Out> ByVal terminalId As Byte(), <Out> ByVal schemeId As Byte(), <Out> ByVal merchantId As Byte(), <Out> ByVal addtlAmount As Byte(),
                                              <Out> ByVal ecrrefno As Byte(), <Out> ByVal version As Byte(),
                                              <MarshalAs(UnmanagedType.LPWStr)> ByVal outResp As StringBuilder, <[In], Out> ByVal outRespLen As Byte()) As IntPtr
    End Function

    ''' <summary>
    ''' Shared by every instance of this form. Terminal type 2 in BtnVis_Click is its only user
    ''' here.
    ''' </summary>
    Private Shared CUSTOMDLLNET As New dotNET_ECRLIB.ECRLIB

    ''' <summary>
    ''' The steps run in a fixed order. The card types are loaded first, and selecting one there
    ''' raises SelectedIndexChanged, which fills ListFund. Permissions come next, so the cash box is
    ''' enabled or not before any amount is written.
    ''' </summary>
    Private Sub FrmPaymentInvoicePosSub_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadBankPaymentMethods()
        ListFund.Visible = True
        ' The permission string must be read before SetThisFormPermissions checks it.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()

        ' TxtNet is set before TxtAmountCash, because the cash TextChanged caps cash at TxtNet and
        ' would clip it to 0 otherwise. Writing 0 to the bank and point boxes fires their
        ' TextChanged handlers, which set cash again to net less bank less points. ShowSetting
        ' also has to run before ShowBalancePoint, which uses DiscountPoint.
        ShowSetting() : TxtNet.Text = Val(NetInv) : TxtAmountCash.Text = Val(NetInv) : TxtAmoutBank.Text = 0 : TxtAmountPoint.Text = 0
        ' ApplyPresetPayment runs last, so a preset overrides the cash-first defaults set above.
        ShowBalancePoint() : FillDataSalesman() : ApplyBankMethodUI() : ApplyPresetPayment()

    End Sub

    ''' <summary>
    ''' Worked case: PresetPaymentType 3 selects card type 9, which GetMethodByCardType maps to
    ''' method 3, so the funds for that method are loaded. The value 2 falls to Case Else and
    ''' selects card type 1, which is method 1.
    ''' </summary>
    Sub ApplyPresetPayment()
        If PresetPaymentType <= 0 Then Exit Sub
        If PresetPaymentType = 1 Then
            TxtAmountCash.Text = Math.Round(Val(NetInv), 2)
            TxtAmoutBank.Text = 0
            ApplyBankMethodUI()
        Else
            Dim bankMethodValue As Integer = 1
            Select Case PresetPaymentType
                Case 3 : bankMethodValue = 9
                Case 4 : bankMethodValue = 8
                Case 5 : bankMethodValue = 4
                Case Else : bankMethodValue = 1
            End Select
            Try
                ' If the card type is not in the list, the selection falls back to the first item.
                ' Any exception from the selection is swallowed, and the amount logic below still
                ' runs.
                BankPaymentMethod.SelectedValue = bankMethodValue
                If BankPaymentMethod.SelectedIndex < 0 AndAlso BankPaymentMethod.Items.Count > 0 Then
                    BankPaymentMethod.SelectedIndex = 0
                End If
            Catch
            End Try
            ' The net goes to the bank box only when the chosen method has funds. Writing it fires
            ' the bank TextChanged, which sets cash to net less bank less points. For example, a
            ' net of 115.5 gives a bank amount of 115.5 and cash of 0. Without funds the whole net
            ' stays in cash.
            If TxtAmoutBank.Enabled AndAlso ListFund.Items.Count > 0 Then
                TxtAmoutBank.Text = Math.Round(Val(NetInv), 2)
            Else
                TxtAmountCash.Text = Math.Round(Val(NetInv), 2)
                TxtAmoutBank.Text = 0
            End If
            ' Runs again after the amounts change, so BtnVis reflects the new positive bank
            ' amount.
            ApplyBankMethodUI()
        End If
    End Sub

    Sub LoadBankPaymentMethods()
        ' Any language other than "ar-Sa" reads the English name column.
        Dim f = If(currentLanguage = "ar-Sa", "MDDName", "MDDNameEng")
        Dim dt As New DataTable
        Try
            ' A failed query is swallowed and leaves dt empty. The checks below still produce a
            ' bindable, empty list.
            Using da As New SqlDataAdapter("Select MDDValueNo, " & f & " as MDDName from MainDataDefault where MDDFrmValue=10 AND MDDValueNo IN (1,2,3,4,5,6,7,8,9)", SqlConstring)
                da.Fill(dt)
            End Using
        Catch ex As Exception
        End Try

        ' The columns are added when the query failed, so the bindings and the SortNo column below
        ' still work on an empty table.
        If Not dt.Columns.Contains("MDDValueNo") Then
            dt.Columns.Add("MDDValueNo", GetType(Integer))
            dt.Columns.Add("MDDName", GetType(String))
        End If

        ' The combo box is bound to DefaultView sorted on SortNo. Items therefore appear in the
        ' order GetCardTypeSort gives, which puts card type 4 last, for example.
        dt.Columns.Add("SortNo", GetType(Integer))
        For Each r As DataRow In dt.Rows
            r("SortNo") = GetCardTypeSort(Val(r("MDDValueNo")))
        Next
        dt.DefaultView.Sort = "SortNo"
        BankPaymentMethod.DisplayMember = "MDDName"
        BankPaymentMethod.ValueMember = "MDDValueNo"
        BankPaymentMethod.DataSource = dt.DefaultView
        If BankPaymentMethod.Items.Count > 0 Then
            ' The default selection is card type 1, and the first item is used when type 1 is
            ' absent.
            BankPaymentMethod.SelectedValue = 1
            If BankPaymentMethod.SelectedIndex < 0 Then BankPaymentMethod.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Display order for the card types: 1, 2, 3, 5, 6, 7, 9, 8, 4. Unknown types get 99 and sort
    ''' after all of them.
    ''' </summary>
    Function GetCardTypeSort(cardTypeId As Integer) As Integer
        Select Case cardTypeId
            Case 1 : Return 1
            Case 2 : Return 2
            Case 3 : Return 3
            Case 5 : Return 4
            Case 6 : Return 5
            Case 7 : Return 6
            Case 9 : Return 7
            Case 8 : Return 8
            Case 4 : Return 9
            Case Else : Return 99
        End Select
    End Function
    ''' <summary>
    ''' Maps a card type to a payment method: 9 gives 3, 8 gives 4, 4 gives 5, and every other type,
    ''' including 0 for no selection, gives 1. Only method 1 enables the terminal button, and every
    ''' other method needs a positive bank amount to pass Validations.
    ''' </summary>
    Function GetMethodByCardType(cardTypeId As Integer) As Integer
        Select Case cardTypeId
            Case 9 : Return 3
            Case 8 : Return 4
            Case 4 : Return 5
            Case Else : Return 1
        End Select
    End Function

    ''' <summary>
    ''' When nothing is selected GetBankCardTypeID returns 0, so this returns method 1.
    ''' </summary>
    Function GetSelectedBankMethod() As Integer
        Return GetMethodByCardType(GetBankCardTypeID())
    End Function

    ''' <summary>
    ''' Fills ListFund for the current branch, filtered on MNotes matching the method number as
    ''' text. Only "ar-Sa" and "en-Us" are handled, and for any other language ListFund keeps its
    ''' previous items.
    ''' </summary>
    Sub LoadFundsByMethod()
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX10("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", GetSelectedBankMethod().ToString, ListFund)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX10("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", GetSelectedBankMethod().ToString, ListFund)
        End If
        ListFund.Visible = True
    End Sub

    ''' <summary>
    ''' The bank amount and the fund list can be edited only while ListFund has items. BtnVis is
    ''' enabled only for method 1 with a bank amount above zero. This is called after every change
    ''' that can affect those conditions.
    ''' </summary>
    Sub ApplyBankMethodUI()
        TxtAmoutBank.Enabled = ListFund.Items.Count > 0 : ListFund.Enabled = ListFund.Items.Count > 0
        ListFund.Visible = True
        BtnVis.Enabled = (GetSelectedBankMethod() = 1 AndAlso Val(TxtAmoutBank.Text) > 0)
        UpdateBankAmountLabel()
    End Sub

    ''' <summary>
    ''' Methods 3, 4 and 5 each have their own label message key, and every other method uses the
    ''' generic bank label.
    ''' </summary>
    Sub UpdateBankAmountLabel()
        Select Case GetSelectedBankMethod()
            Case 3 : Label23.Text = Clsmain.GetMsg("AmountTabby")
            Case 4 : Label23.Text = Clsmain.GetMsg("AmountTamara")
            Case 5 : Label23.Text = Clsmain.GetMsg("AmountSTCPay")
            Case Else : Label23.Text = Clsmain.GetMsg("AmountBank")
        End Select
    End Sub

    ''' <summary>
    ''' Called only with GetSelectedBankMethod, which yields 1, 3, 4 or 5. The generic message key
    ''' covers any other value.
    ''' </summary>
    Function GetPleaseSelectBankAccountMsg(method As Integer) As String
        Select Case method
            Case 3 : Return Clsmain.GetMsg("PleaseSelectAccountPaymentTabby")
            Case 4 : Return Clsmain.GetMsg("PleaseSelectAccountPaymentTamara")
            Case 5 : Return Clsmain.GetMsg("PleaseSelectAccountPaymentStcPay")
            Case 1 : Return Clsmain.GetMsg("PleaseSelectAccountPaymentNetwork")
            Case Else : Return Clsmain.GetMsg("PleaseSelectBankAccountByPaymentType")
        End Select
    End Function

    ''' <summary>
    ''' On Enter, focus moves to the bank amount if it is enabled. Otherwise it goes to the fund
    ''' list if that has more than one item, then to the point box if it is enabled, and last to the
    ''' payment box. Errors during focus changes are ignored.
    ''' </summary>
    Private Sub BankPaymentMethod_KeyUp(sender As Object, e As KeyEventArgs) Handles BankPaymentMethod.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtAmoutBank.Enabled Then
                    TxtAmoutBank.Focus()
                    TxtAmoutBank.SelectAll()
                Else
                    If ListFund.Items.Count > 1 Then
                        ListFund.Focus()
                    Else
                        If TxtAmountPoint.Enabled Then
                            TxtAmountPoint.Focus()
                            TxtAmountPoint.SelectAll()
                        Else
                            TxtPayment.Focus()
                            TxtPayment.SelectAll()
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The funds are reloaded only when the method changes, not on every card type change.
    ''' Switching from card type 2 to 3 keeps method 1, so the fund list and its selection stay.
    ''' </summary>
    Private Sub BankPaymentMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BankPaymentMethod.SelectedIndexChanged
        Dim newMethod As Integer = GetSelectedBankMethod()
        If newMethod <> loadedFundMethod Then
            LoadFundsByMethod()
            loadedFundMethod = newMethod
            ' If the new method has no funds the bank amount is zeroed. The bank TextChanged then
            ' moves the whole net back into cash.
            If ListFund.Items.Count = 0 AndAlso Val(TxtAmoutBank.Text) > 0 Then
                TxtAmoutBank.Text = 0
            End If
        End If
        ApplyBankMethodUI()
        If TxtAmoutBank.Enabled Then
            TxtAmoutBank.Focus()
            TxtAmoutBank.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Reads the first SettingSystem row. If anything fails the error is swallowed and the fields
    ''' keep their defaults, which means no rounding and no point confirmation.
    ''' </summary>
    Sub ShowSetting()
        Try
            Dim ConS As New SqlConnection
            ConS.ConnectionString = SqlConstring
            Dim CmdS As New SqlCommand
            CmdS.Connection = ConS
            If ConS.State = ConnectionState.Closed Then ConS.Open()
            CmdS.CommandText = "Select ChRoundSales,DisPoint,TypePayPoint,PassWordUser from SettingSystem"
            Dim DrS As SqlDataReader
            DrS = CmdS.ExecuteReader
            If DrS.Read Then
                DiscountPoint = Math.Round(Val(DrS("DisPoint").ToString), 2)
                TypePayPoint = DrS("TypePayPoint").ToString
                PassWordPoint = DrS("PassWordUser").ToString
                RoundTotals = DrS("ChRoundSales").ToString
            End If
            CmdS.Dispose()
            DrS.Close()
            ConS.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Checks which control has focus at the moment of the call. TxtAmountPoint_Leave runs its
    ''' confirmation prompts only when this returns True, meaning none of the listed controls has
    ''' focus.
    ''' </summary>
    Public Function ValdatBtn()
        ValdatBtn = True
        If CC.Focused = True Then
            ValdatBtn = False
        ElseIf CP.Focused = True Then
            ValdatBtn = False
        ElseIf C0.Focused = True Then
            ValdatBtn = False
        ElseIf C1.Focused = True Then
            ValdatBtn = False

        ElseIf C2.Focused = True Then
            ValdatBtn = False
        ElseIf C3.Focused = True Then
            ValdatBtn = False
        ElseIf C4.Focused = True Then
            ValdatBtn = False
        ElseIf C5.Focused = True Then
            ValdatBtn = False
        ElseIf C6.Focused = True Then
            ValdatBtn = False
        ElseIf C7.Focused = True Then
            ValdatBtn = False
        ElseIf C8.Focused = True Then
            ValdatBtn = False
        ElseIf C9.Focused = True Then
            ValdatBtn = False
        ElseIf BtnUndo.Focused = True Then
            ValdatBtn = False
        Else
        End If
        Return ValdatBtn
    End Function

    ''' <summary>
    ''' The amount is capped first at the balance and then at the net. With a balance of 40, a net
    ''' of 30 and an entry of 50, the amount becomes 40 and then 30.
    ''' </summary>
    Private Sub TxtAmountPoint_Leave(sender As Object, e As EventArgs) Handles TxtAmountPoint.Leave
        If Val(TxtAmountPoint.Text) <= Math.Round(Val(CustomerPoint), 2) Then
        Else
            TxtAmountPoint.Text = Math.Round(Val(CustomerPoint), 2)
        End If
        If Val(TxtAmountPoint.Text) > Val(TxtNet.Text) Then
            TxtAmountPoint.Text = Math.Round(Val(TxtNet.Text), 2)
        End If
        If ValdatBtn() = True Then
            If Val(TxtAmountPoint.Text) > 0 Then
                If Val(TypePayPoint) = 1 Then
                    ' The SMS confirmation needs ConnectToInternet to return True. If it returns
                    ' False the point amount is cleared with no prompt.
                    If Clsmain.ConnectToInternet() = True Then
                        ' The generated code is sent to the number in TxtMobileNo and compared
                        ' with the reply below.
                        Dim R = Clsmain.RandProduct()
                        Dim MsgText = "رمز التحقق لتأكيد صرف نقاطي :" & R & vbNewLine & vbNewLine
                        MsgText = MsgText & "مبلغ صرف نقاطي : " & Val(TxtAmountPoint.Text) & " " & CurrCode
                        Clsmain.SendMobile(TxtMobileNo.Text, MsgText, "صرف نقاطي")
                        ' The loop ends only on an exact match or an empty reply, and a wrong code
                        ' brings the prompt back.
                        Do While True
                            Dim R1 As String = ""
                            R1 = InputBox("الرجاء ادخال الرقم السري المرسل لجوال العميل .. ؟", "صرف نقاطي")
                            If R1 = "" Then
                                ' An empty reply clears the point amount, and
                                ' TxtAmountPoint_TextChanged then returns that value to cash.
                                TxtAmountPoint.Text = 0
                            ElseIf R1 <> R Then
                                Continue Do
                            End If
                            Exit Do
                        Loop
                    Else
                        TxtAmountPoint.Text = 0
                    End If
                ElseIf Val(TypePayPoint) = 2 Then
                    ' Same loop as above, but the reply is compared with PassWordPoint from the
                    ' settings.
                    Do While True
                        Dim R1 As String = ""
                        R1 = InputBox("الرجاء ادخال الرقم السري.. ؟", "صرف نقاطي")
                        If R1 = "" Then
                            TxtAmountPoint.Text = 0
                        ElseIf R1 <> PassWordPoint Then
                            Continue Do
                        End If
                        Exit Do
                    Loop
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Without a card number the point entry and BtnQitaf are disabled, and CustomerPoint keeps its
    ''' previous value.
    ''' </summary>
    Sub ShowBalancePoint()
        If TxtCardNo.Text <> "" Then
            ' The balance is the opening balance plus the movement balance for this card number,
            ' with type 0. Single quotes in the card number are doubled for the SQL literal.
            CustomerPoint = Clsmain.MaxAccount("Select PoOpenBalance+PoMoveBalance from CustomersPoints where PoCustomerCardNo='" & TxtCardNo.Text.Replace("'", "''") & "' and PoCustomerType=0")
            ' A negative balance is treated as 0, so the point amount can never go negative
            ' through the caps.
            If Val(CustomerPoint.ToString) < 0 Then CustomerPoint = 0

            ' The tooltip shows the balance times DiscountPoint and then the balance itself. A
            ' balance of 200 with a DisPoint of 0.05 shows 10.
            ToolTip1.SetToolTip(TxtAmountPoint, Clsmain.GetMsg("PointDue") & Math.Round(Val(DiscountPoint) * Val(CustomerPoint), 2) & vbCrLf & "------------------------" & vbCrLf &
             Clsmain.GetMsg("PointAmount") + CustomerPoint)
            TxtAmountPoint.Enabled = True : BtnQitaf.Enabled = True
        Else
            TxtAmountPoint.Enabled = False : BtnQitaf.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Fl stays "" for languages other than "ar-Sa" and "en-Us".
    ''' </summary>
    Sub FillDataSalesman()
        Dim Fl As String = "" : If currentLanguage = "ar-Sa" Then Fl = "SalName" Else If currentLanguage = "en-Us" Then Fl = "SalNameEng"
        ' With a SalesmanID already set, only that salesman is loaded and the grid is disabled, so
        ' the choice is fixed. Row code 0 shows the "NoneN" message instead of a name.
        If SalesmanID <> "" Then
            DGVINVOICE.Enabled = False
            Ad = New SqlDataAdapter("SELECT SalesManCode,Case When SalesManCode=0 Then N'" & Clsmain.GetMsg("NoneN") & "' else " & Fl & " End as SalName FROM SalesManInfo where  SalesManCode=" & SalesmanID & "" _
                                    , SqlConstring)
        Else
            ' A SalesmanPosID other than "0" loads that salesman from this branch. Otherwise every
            ' salesman of the branch is loaded, plus code 0 as the "none" row.
            If SalesmanPosID <> "0" Then
                Ad = New SqlDataAdapter("SELECT SalesManCode," & Fl & " as SalName FROM SalesManInfo where  BranchID=" & BranchID & " and SalesManCode=" & SalesmanPosID & "" _
                                  , SqlConstring)
            Else
                Ad = New SqlDataAdapter("SELECT SalesManCode,Case When SalesManCode=0 Then N'" & Clsmain.GetMsg("NoneN") & "' else " & Fl & " End as SalName FROM SalesManInfo where  (BranchID=" & BranchID & " Or SalesManCode=0) " _
                                  , SqlConstring)
            End If
        End If
        cmd = New SqlCommandBuilder(Ad)
        ' Tb is cleared before the fill, so a second call does not add its rows to the old ones.
        ' BtnOk_Click reads SalesManCode back from the grid's current row.
        Tb.Clear() : Ad.Fill(Tb, "T") : DGVINVOICE.DataSource = Tb.Tables("T")
    End Sub
    Private Sub SetThisFormPermissions()
        ' Permission 347 decides whether cash can be edited. With cash locked, Validations demands
        ' that the parts add up to the net exactly, BtnOk_Click demands a remainder of 0 or less,
        ' and PaymnetAmount may apply rounding.
        If ClsPer.HasPermission(PermissionString, 347) = True Then
            TxtAmountCash.Enabled = True
        Else
            TxtAmountCash.Enabled = False
        End If
        ApplyBankMethodUI()
    End Sub
    ''' <summary>
    ''' Records which amount box last got focus: "1" cash, "2" bank, "3" points, "4" payment. The
    ''' C0–C9, CP and CC click handlers edit the box it names and do nothing but beep while it is
    ''' "".
    ''' </summary>
    Dim INK As String = ""
    Private Sub TxtAmountCash_GotFocus(sender As Object, e As EventArgs) Handles TxtAmountCash.GotFocus
        INK = "1"

    End Sub
    Private Sub TxtAmountBank_GotFocus(sender As Object, e As EventArgs) Handles TxtAmoutBank.GotFocus
        INK = "2"
    End Sub
    Private Sub TxtAmountPoint_GotFocus(sender As Object, e As EventArgs) Handles TxtAmountPoint.GotFocus
        INK = "3"
    End Sub
    Private Sub TxtPayment_GotFocus(sender As Object, e As EventArgs) Handles TxtPayment.GotFocus
        INK = "4"
    End Sub
    ''' <summary>
    ''' Shared by all four amount boxes. It lets through digits (codes 48–57), '.' (46), backspace
    ''' (8) and code 37, and drops every other character.
    ''' </summary>
    Private Sub TxtCash_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAmountCash.KeyPress, TxtAmoutBank.KeyPress, TxtAmountPoint.KeyPress, TxtPayment.KeyPress
        Try
            If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
            ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
            ElseIf Asc(e.KeyChar) = 37 Then
            Else
                e.Handled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' On Enter, focus moves to the bank amount if it is enabled, otherwise to the points if they
    ''' are enabled, otherwise to the payment.
    ''' </summary>
    Private Sub TxtAmountCash_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtAmountCash.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtAmoutBank.Enabled Then
                    TxtAmoutBank.Focus() : TxtAmoutBank.SelectAll()
                Else
                    If TxtAmountPoint.Enabled Then
                        TxtAmountPoint.Focus()
                        TxtAmountPoint.SelectAll()
                    Else
                        TxtPayment.Focus()
                        TxtPayment.SelectAll()
                    End If
                End If
        End Select

    End Sub
    ''' <summary>
    ''' The fund list gets focus only when a bank amount is entered and there is more than one fund
    ''' to choose from. Otherwise focus moves on to points or payment.
    ''' </summary>
    Private Sub TxtAmoutBank_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtAmoutBank.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If (Val(TxtAmoutBank.Text) > 0) AndAlso (ListFund.Items.Count > 1) Then
                    ListFund.Focus()
                Else
                    If TxtAmountPoint.Enabled Then
                        TxtAmountPoint.Focus()
                        TxtAmountPoint.SelectAll()
                    Else
                        TxtPayment.Focus()
                        TxtPayment.SelectAll()
                    End If
                End If
        End Select
    End Sub
    Private Sub TxtAmountPoint_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtAmountPoint.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtPayment.Focus()
                TxtPayment.SelectAll()
        End Select


    End Sub
    ''' <summary>
    ''' Cash is capped at the net alone, not at the net less the other parts. With a net of 100,
    ''' typing 150 gives 100. The capped write fires this handler a second time, which finds nothing
    ''' to cap.
    ''' </summary>
    Private Sub TxtCash_TextChanged(sender As Object, e As EventArgs) Handles TxtAmountCash.TextChanged
        If Val(TxtAmountCash.Text) > Val(TxtNet.Text) Then
            TxtAmountCash.Text = Math.Round(Val(TxtNet.Text), 2)
            TxtAmountCash.SelectAll()
        End If
        ' Any change to cash resets the tendered payment, so the remainder is worked out from
        ' scratch.
        TxtPayment.Text = 0
        PaymnetAmount()
    End Sub

    Private Sub TxtAmoutBank_TextChanged(sender As Object, e As EventArgs) Handles TxtAmoutBank.TextChanged
        ' The bank amount is capped at the net less the points. With a net of 100 and points of
        ' 20, an entry of 90 becomes 80.
        If Val(TxtAmoutBank.Text) > Val(TxtNet.Text) - Val(TxtAmountPoint.Text) Then
            TxtAmoutBank.Text = Math.Round(Val(TxtNet.Text) - Val(TxtAmountPoint.Text), 2) : TxtAmoutBank.SelectAll()
        End If
        ' Cash takes whatever is left. With a net of 100, bank 30 and points 20, cash becomes 50.
        ' This write fires TxtCash_TextChanged, which resets the payment again.
        TxtAmountCash.Text = Math.Round(Val(TxtNet.Text) - Val(TxtAmoutBank.Text) - Val(TxtAmountPoint.Text), 2)
        TxtPayment.Text = 0 : TxtRoundAmount.Text = 0
        PaymnetAmount()
        ' Called because BtnVis depends on the bank amount being above zero.
        ApplyBankMethodUI()
    End Sub
    ''' <summary>
    ''' The entry is capped at the net less the bank amount and then at the balance, so the result is
    ''' at most the smaller of the two.
    ''' </summary>
    Private Sub TxtAmountPoint_TextChanged(sender As Object, e As EventArgs) Handles TxtAmountPoint.TextChanged
        If Val(TxtAmountPoint.Text) > Val(TxtNet.Text) - Val(TxtAmoutBank.Text) Then
            TxtAmountPoint.Text = Math.Round(Val(TxtNet.Text) - Val(TxtAmoutBank.Text), 2)
            TxtAmountPoint.SelectAll()
        Else
            TxtAmountPoint.Text = TxtAmountPoint.Text
        End If
        If Val(TxtAmountPoint.Text) <= Val(CustomerPoint) Then
        Else
            TxtAmountPoint.Text = Math.Round(Val(CustomerPoint), 2)
        End If
        ' With a net of 100, bank 30 and points 25, cash becomes 45.
        TxtAmountCash.Text = Math.Round(Val(TxtNet.Text) - Val(TxtAmoutBank.Text) - Val(TxtAmountPoint.Text), 2)

        ' Rounding is reset here as well, and PaymnetAmount recomputes it only when cash is
        ' locked.
        TxtPayment.Text = 0 : TxtRoundAmount.Text = 0
        PaymnetAmount()
    End Sub

    Sub ShowComm()
        Try
            ' With no bank amount the commission is 0 and the method returns early. The tax fields
            ' keep their earlier values.
            If Val(TxtAmoutBank.Text) <= 0 Then
                TxtCommAmount.Text = 0
                Exit Sub
            End If
            Dim C As String = "0" : Dim P As String = "0" : Dim T As String = "0"
            Dim ConS As New SqlConnection
            ConS.ConnectionString = SqlConstring
            Dim CmdS As New SqlCommand
            CmdS.Connection = ConS
            If ConS.State = ConnectionState.Closed Then ConS.Open()
            ' The lookup is keyed on the selected card type, the branch and the selected fund. Any
            ' error, such as a missing fund selection, is swallowed and leaves the fields as they
            ' were.
            CmdS.CommandText = "Select * from ComissionBank where TypeCash =" & GetBankCardTypeID() & " and BranchID=" & BranchID & " and FundID=" & ListFund.SelectedValue & ""

            Dim DrS As SqlDataReader
            DrS = CmdS.ExecuteReader
            ' When no row matches, C stays "0". Any positive bank amount then exceeds the cap, and
            ' the commission comes out as 0.
            If DrS.Read Then
                C = Math.Round(Val(DrS("ToAmount").ToString), 2)
                P = Math.Round(Val(DrS("Comiss").ToString), 2)
                T = Val(DrS("PerTax").ToString)

            End If
            CmdS.Dispose()
            DrS.Close()
            ConS.Close()
            ' The commission is P percent of the bank amount, limited by the cap C. With C 5000
            ' and P 1.5, a bank amount of 2000 gives 30 and 8000 gives 75.
            If Val(TxtAmoutBank.Text) <= Val(C) Then
                TxtCommAmount.Text = Math.Round(Val(TxtAmoutBank.Text) * Val(P) * 0.01, 4)
            Else
                TxtCommAmount.Text = Math.Round(Val(C) * Val(P) * 0.01, 4)
            End If
            TxtPerCommTax.Text = Val(T)
            ' The tax is T percent of the commission. A commission of 30 at T 15 gives 4.5.
            TxtCommTax.Text = Math.Round(Val(TxtCommAmount.Text) * Val(T) * 0.01, 4)
        Catch ex As Exception

        End Try

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            ' Escape marks the dialog as cancelled through Undo before closing, in the same way as
            ' BtnUndo_Click.
            Undo = "1"
            Me.Close()
        End If
    End Function

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        Undo = "1"
        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order. The first failure moves focus or shows a message and returns
    ''' False. The function returns True only if every check passes.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True
        If Val(TxtAmoutBank.Text) < 0 Then
            TxtAmoutBank.Focus()
            TxtAmoutBank.SelectAll()
            Validations = False
            Exit Function
        End If
        If Val(TxtAmountPoint.Text) < 0 Then
            TxtAmountPoint.Focus()
            TxtAmountPoint.SelectAll()
            Validations = False
            Exit Function
        End If
        ' Both sides are rounded to 2 places, so cents left over from floating point do not reject
        ' a payment that matches the net.
        If Math.Round(Val(TxtAmoutBank.Text) + Val(TxtAmountCash.Text) + Val(TxtAmountPoint.Text), 2) > Math.Round(Val(TxtNet.Text), 2) Then
            If TxtAmountCash.Enabled Then
                TxtAmountCash.Focus()
                TxtAmountCash.SelectAll()
            Else
                TxtAmoutBank.Focus()
                TxtAmoutBank.SelectAll()
            End If
            Validations = False
            Exit Function
        End If
        ' With cash locked, the parts must equal the net exactly, so an underpayment also fails.
        If TxtAmountCash.Enabled = False Then
            If Not Math.Round(Val(TxtAmoutBank.Text) + Val(TxtAmountCash.Text) + Val(TxtAmountPoint.Text), 2) = Math.Round(Val(TxtNet.Text), 2) Then
                If TxtAmountCash.Enabled Then
                    TxtAmountCash.Focus()
                    TxtAmountCash.SelectAll()
                Else
                    TxtAmoutBank.Focus()
                    TxtAmoutBank.SelectAll()
                End If
                Validations = False
                Exit Function
            End If
        End If
        If Val(TxtAmountCash.Text) <> 0 Then
            ' Nonzero cash needs an account linked to AccFID in this branch. A result of "0"
            ' rejects the payment.
            If Clsmain.GetEnter8("MainData", "MAccID", "MDCode", AccFID, "MFrmValue", 0, "MBranchID", BranchID) = "0" Then
                Validations = False
                MessageBox.Show(Clsmain.GetMsg("AccCashSalesN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Function
            End If
        End If
        If TxtAmountCash.Enabled = True Then
            ' While cash is editable, the posting account with number 19 must exist, even when the
            ' cash amount is 0.
            If Clsmain.GetAccountPost(19) = "0" Then
                Validations = False
                MessageBox.Show(Clsmain.GetMsg("CashPaymentN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Function
            End If
        End If
        If Val(TxtAmountPoint.Text) > 0 Then
            ' Points need the posting account with number 17.
            If Clsmain.GetAccountPost(17) = 0 Then
                MessageBox.Show(Clsmain.GetMsg("DiscoutCuN"), Clsmain.GetMsg("HeaderRepN"))
                Validations = False
                Exit Function
            End If
        End If
        ' Methods other than 1 exist only to take a bank amount, so choosing one with no amount
        ' fails here.
        If GetSelectedBankMethod() <> 1 AndAlso Val(TxtAmoutBank.Text) <= 0 Then
            Validations = False
            MessageBox.Show(Clsmain.GetMsg("EnterBankAmount") & " - " & BankPaymentMethod.Text, Clsmain.GetMsg("HeaderRepN"))
            If TxtAmoutBank.Enabled Then
                TxtAmoutBank.Focus() : TxtAmoutBank.SelectAll()
            Else
                BankPaymentMethod.Focus()
            End If
            Exit Function
        End If
        If Val(TxtAmoutBank.Text) > 0 Then
            ' A bank amount needs a selected fund with a nonzero value. The message names the fund
            ' type for the current method.
            If ListFund.Items.Count = 0 OrElse Val(ListFund.SelectedValue) = 0 Then
                Validations = False
                MessageBox.Show(GetPleaseSelectBankAccountMsg(GetSelectedBankMethod()), Clsmain.GetMsg("HeaderRepN"))
                TxtAmoutBank.Focus() : TxtAmoutBank.SelectAll()
                Exit Function
            End If
            If BankPaymentMethod.Items.Count = 0 OrElse GetBankCardTypeID() = 0 Then
                Validations = False
                MessageBox.Show(Clsmain.GetMsg("PleaseSelectCardTypeNetwork"), Clsmain.GetMsg("HeaderRepN"))
                BankPaymentMethod.Focus()
                Exit Function
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns 0 when nothing is selected, and GetMethodByCardType maps 0 to method 1.
    ''' </summary>
    Function GetBankCardTypeID() As Integer
        If BankPaymentMethod.SelectedValue Is Nothing Then Return 0
        Return Val(BankPaymentMethod.SelectedValue)
    End Function

    ''' <summary>
    ''' Maps a scheme code from the terminal to a card-type value. Unknown codes leave the selection
    ''' as it was. All of these values map to method 1, so the SelectedIndexChanged this raises
    ''' keeps the fund list.
    ''' </summary>
    Private Sub SetCardTypeValue(code As String)
        Select Case code.Trim().ToUpper()
            Case "P1"
                BankPaymentMethod.SelectedValue = 1 ' mada
            Case "MC"
                BankPaymentMethod.SelectedValue = 3 ' MASTERCARD
            Case "DM"
                BankPaymentMethod.SelectedValue = 7 ' MAESTRO
            Case "VC"
                BankPaymentMethod.SelectedValue = 2 ' VISA
            Case "AX"
                BankPaymentMethod.SelectedValue = 6 ' AMERICAN EXPRESS
            Case "GN"
                BankPaymentMethod.SelectedValue = 5 ' GCCNET
        End Select
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' ShowComm runs first, so the commission fields are current when ObIn is filled.
        ' SalesmanID is taken from the grid's current row.
        ShowComm() : If DGVINVOICE.Rows.Count > 0 Then SalesmanID = DGVINVOICE.CurrentRow.Cells("SalesManCode").Value

        ' With cash locked, the tendered payment plus bank plus points must cover the net plus
        ' rounding. If not, focus returns to the payment box and nothing is saved.
        If TxtAmountCash.Enabled = False Then
            If Math.Round(Val(TxtNet.Text) + Val(TxtRoundAmount.Text) - Val(TxtPayment.Text) - Val(TxtAmoutBank.Text) - Val(TxtAmountPoint.Text), 2) > 0 Then
                TxtPayment.Focus()
                TxtPayment.SelectAll()
                Exit Sub
            End If
        End If
        If Validations() = True Then
            ' ObIn holds the cash amount at 0, the bank amount at 1, AccFID at 2 and 7, and the
            ' fund at 3, or 0 when there are no funds.
            ObIn(0) = Val(TxtAmountCash.Text)
            ObIn(1) = Val(TxtAmoutBank.Text)
            ObIn(2) = AccFID
            If Val(ListFund.Items.Count) = 0 Then
                ObIn(3) = 0
            Else
                ObIn(3) = ListFund.SelectedValue
            End If
            ' Index 4 holds the total of the three parts, and index 5 holds the net less that
            ' total, which is 0 or more after Validations.
            ObIn(4) = Val(TxtAmoutBank.Text) + Val(TxtAmountCash.Text) + Val(TxtAmountPoint.Text)
            ObIn(5) = Val(TxtNet.Text) - (Val(TxtAmoutBank.Text) + Val(TxtAmountCash.Text) + Val(TxtAmountPoint.Text))
            ObIn(6) = 0
            ObIn(7) = AccFID
            ObIn(8) = Val(TxtPayment.Text)
            ' TxtRemain always shows an absolute value, so index 9 holds no sign.
            ObIn(9) = Val(TxtRemain.Text)
            ' Index 10 is the commission, 11 the points, 17 the rounding, 18 the card type, and 21
            ' and 22 the commission tax percent and amount. Indexes 6, 16, 19 and 20 are set to 0,
            ' and 12 to 15 are empty.
            ObIn(10) = Val(TxtCommAmount.Text) : ObIn(11) = Val(TxtAmountPoint.Text) : ObIn(12) = "" : ObIn(13) = "" : ObIn(14) = "" : ObIn(15) = ""
            ObIn(16) = 0
            ObIn(17) = Val(TxtRoundAmount.Text)
            ObIn(18) = GetBankCardTypeID()
            ObIn(19) = 0
            ObIn(20) = 0
            ObIn(21) = Val(TxtPerCommTax.Text)
            ObIn(22) = Val(TxtCommTax.Text)
            ' An empty Undo marks the dialog as accepted. Escape and BtnUndo set it to "1"
            ' instead.
            Undo = "" : Me.Close()
        End If
    End Sub

    Private Sub TxtPayment_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPayment.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                ' Enter keeps focus on the payment box while anything is still due and moves to OK
                ' once the remainder is 0 or less.
                If Math.Round(Val(TxtNet.Text) + Val(TxtRoundAmount.Text) - Val(TxtPayment.Text) - Val(TxtAmoutBank.Text) - Val(TxtAmountPoint.Text), 2) > 0 Then
                    TxtPayment.Focus()
                Else
                    BtnOk.Focus()
                End If
        End Select
    End Sub
    Private Sub TxtPayment_TextChanged(sender As Object, e As EventArgs) Handles TxtPayment.TextChanged
        PaymnetAmount()
    End Sub

    Sub PaymnetAmount()
        Try
            ' Rounding is applied only when cash is locked and rounding is switched on. Otherwise
            ' TxtRoundAmount keeps the value the handlers last set, which is 0 after any amount
            ' change.
            If TxtAmountCash.Enabled = False Then
                If RoundTotals = "True" Then
                    ' Rounding is 0 when any single part (bank, points or tendered payment) equals
                    ' the whole net.
                    If Val(TxtNet.Text) = Val(TxtAmoutBank.Text) Or Val(TxtNet.Text) = Val(TxtAmountPoint.Text) Or Val(TxtNet.Text) = Val(TxtPayment.Text) Then
                        TxtRoundAmount.Text = 0
                    Else
                        ' The rounding is the value GetDisNo returns for NetInv, rounded to a
                        ' whole number away from zero, less NetInv. If that value and NetInv are
                        ' both 57.5, the rounding is 58 − 57.5 = 0.5.
                        TxtRoundAmount.Text = Math.Round(Math.Round(Val(Clsmain.GetDisNo(NetInv)), MidpointRounding.AwayFromZero) - Val(NetInv), 2)

                    End If
                End If
            End If
            ' Cash is not subtracted here, because the tendered payment stands in for it. With a
            ' net of 100, bank 30 and payment 50, the remainder is 20.
            TxtRemain.Text = Math.Round(Val(TxtNet.Text) + Val(TxtRoundAmount.Text) - Val(TxtPayment.Text) - Val(TxtAmoutBank.Text) - Val(TxtAmountPoint.Text), 2)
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
    ''' On Enter, focus goes back to the bank amount while cash is above zero, otherwise on to
    ''' points or payment.
    ''' </summary>
    Private Sub ListFund_KeyUp(sender As Object, e As KeyEventArgs) Handles ListFund.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtAmountCash.Text) > 0 Then
                    TxtAmoutBank.Focus()
                    TxtAmoutBank.SelectAll()
                Else
                    If TxtAmountPoint.Enabled Then
                        TxtAmountPoint.Focus()
                        TxtAmountPoint.SelectAll()
                    Else
                        TxtPayment.Focus()
                        TxtPayment.SelectAll()
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Appends this control's text to the box named by INK and rounds the result to 2 places. The
    ''' payment box gets no rounding, only Val. Each write fires that box's TextChanged, so the
    ''' usual caps apply at once.
    ''' </summary>
    Private Sub C9_Click(sender As Object, e As EventArgs) Handles C9.Click
        If INK = "1" Then
            TxtAmountCash.Text = TxtAmountCash.Text & C9.Text
            TxtAmountCash.Text = Math.Round(Val(TxtAmountCash.Text), 2) : TxtAmountCash.Focus()
        ElseIf INK = "2" Then
            TxtAmoutBank.Text = TxtAmoutBank.Text & C9.Text
            TxtAmoutBank.Text = Math.Round(Val(TxtAmoutBank.Text), 2) : TxtAmoutBank.Focus()
        ElseIf INK = "3" Then
            TxtAmountPoint.Text = TxtAmountPoint.Text & C9.Text
            TxtAmountPoint.Text = Math.Round(Val(TxtAmountPoint.Text), 2) : TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            TxtPayment.Text = TxtPayment.Text & C9.Text
            TxtPayment.Text = Val(TxtPayment.Text) : TxtPayment.Focus()
        End If
        Beep()
    End Sub

    ''' <summary>
    ''' On Enter with more than one fund, focus moves to the fund list when a bank amount is
    ''' entered, and otherwise to points or payment. With one fund or none, focus moves only when a
    ''' bank amount is entered.
    ''' </summary>
    Private Sub ListTypeCard_KeyUp(sender As Object, e As KeyEventArgs)
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(ListFund.Items.Count) > 1 Then
                    If Val(TxtAmoutBank.Text) > 0 Then
                        ListFund.Focus()
                    Else
                        If TxtAmountPoint.Enabled Then
                            TxtAmountPoint.Focus()
                            TxtAmountPoint.SelectAll()
                        Else
                            TxtPayment.Focus()
                            TxtPayment.SelectAll()
                        End If
                    End If
                Else
                    If Val(TxtAmoutBank.Text) > 0 Then
                        If TxtAmountPoint.Enabled Then
                            TxtAmountPoint.Focus()
                            TxtAmountPoint.SelectAll()
                        Else
                            TxtPayment.Focus()
                            TxtPayment.SelectAll()
                        End If
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Same as C9_Click, using C8's text.
    ''' </summary>
    Private Sub C8_Click(sender As Object, e As EventArgs) Handles C8.Click
        If INK = "1" Then
            TxtAmountCash.Text = TxtAmountCash.Text & C8.Text
            TxtAmountCash.Text = Math.Round(Val(TxtAmountCash.Text), 2) : TxtAmountCash.Focus()
        ElseIf INK = "2" Then
            TxtAmoutBank.Text = TxtAmoutBank.Text & C8.Text
            TxtAmoutBank.Text = Math.Round(Val(TxtAmoutBank.Text), 2) : TxtAmoutBank.Focus()
        ElseIf INK = "3" Then
            TxtAmountPoint.Text = TxtAmountPoint.Text & C8.Text
            TxtAmountPoint.Text = Math.Round(Val(TxtAmountPoint.Text), 2) : TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            TxtPayment.Text = TxtPayment.Text & C8.Text
            TxtPayment.Text = Val(TxtPayment.Text) : TxtPayment.Focus()
        End If
        Beep()
    End Sub

    ''' <summary>
    ''' Same as C9_Click, using C7's text.
    ''' </summary>
    Private Sub C7_Click(sender As Object, e As EventArgs) Handles C7.Click
        If INK = "1" Then
            TxtAmountCash.Text = TxtAmountCash.Text & C7.Text
            TxtAmountCash.Text = Math.Round(Val(TxtAmountCash.Text), 2) : TxtAmountCash.Focus()
        ElseIf INK = "2" Then
            TxtAmoutBank.Text = TxtAmoutBank.Text & C7.Text
            TxtAmoutBank.Text = Math.Round(Val(TxtAmoutBank.Text), 2) : TxtAmoutBank.Focus()
        ElseIf INK = "3" Then
            TxtAmountPoint.Text = TxtAmountPoint.Text & C7.Text
            TxtAmountPoint.Text = Math.Round(Val(TxtAmountPoint.Text), 2) : TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            TxtPayment.Text = TxtPayment.Text & C7.Text
            TxtPayment.Text = Val(TxtPayment.Text) : TxtPayment.Focus()
        End If
        Beep()
    End Sub

    ''' <summary>
    ''' Same as C9_Click, using C6's text.
    ''' </summary>
    Private Sub C6_Click(sender As Object, e As EventArgs) Handles C6.Click
        If INK = "1" Then
            TxtAmountCash.Text = TxtAmountCash.Text & C6.Text
            TxtAmountCash.Text = Math.Round(Val(TxtAmountCash.Text), 2) : TxtAmountCash.Focus()
        ElseIf INK = "2" Then
            TxtAmoutBank.Text = TxtAmoutBank.Text & C6.Text
            TxtAmoutBank.Text = Math.Round(Val(TxtAmoutBank.Text), 2) : TxtAmoutBank.Focus()
        ElseIf INK = "3" Then
            TxtAmountPoint.Text = TxtAmountPoint.Text & C6.Text
            TxtAmountPoint.Text = Math.Round(Val(TxtAmountPoint.Text), 2) : TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            TxtPayment.Text = TxtPayment.Text & C6.Text
            TxtPayment.Text = Val(TxtPayment.Text) : TxtPayment.Focus()
        End If
        Beep()
    End Sub

    ''' <summary>
    ''' Same as C9_Click, using C5's text.
    ''' </summary>
    Private Sub C5_Click(sender As Object, e As EventArgs) Handles C5.Click
        If INK = "1" Then
            TxtAmountCash.Text = TxtAmountCash.Text & C5.Text
            TxtAmountCash.Text = Math.Round(Val(TxtAmountCash.Text), 2) : TxtAmountCash.Focus()

        ElseIf INK = "2" Then
            TxtAmoutBank.Text = TxtAmoutBank.Text & C5.Text
            TxtAmoutBank.Text = Math.Round(Val(TxtAmoutBank.Text), 2) : TxtAmoutBank.Focus()

        ElseIf INK = "3" Then
            TxtAmountPoint.Text = TxtAmountPoint.Text & C5.Text
            TxtAmountPoint.Text = Math.Round(Val(TxtAmountPoint.Text), 2) : TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            TxtPayment.Text = TxtPayment.Text & C5.Text
            TxtPayment.Text = Val(TxtPayment.Text) : TxtPayment.Focus()
        End If
        Beep()
    End Sub

    ''' <summary>
    ''' Same as C9_Click, using C4's text.
    ''' </summary>
    Private Sub C4_Click(sender As Object, e As EventArgs) Handles C4.Click
        If INK = "1" Then
            TxtAmountCash.Text = TxtAmountCash.Text & C4.Text
            TxtAmountCash.Text = Math.Round(Val(TxtAmountCash.Text), 2) : TxtAmountCash.Focus()
        ElseIf INK = "2" Then
            TxtAmoutBank.Text = TxtAmoutBank.Text & C4.Text
            TxtAmoutBank.Text = Math.Round(Val(TxtAmoutBank.Text), 2) : TxtAmoutBank.Focus()
        ElseIf INK = "3" Then
            TxtAmountPoint.Text = TxtAmountPoint.Text & C4.Text
            TxtAmountPoint.Text = Math.Round(Val(TxtAmountPoint.Text), 2) : TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            TxtPayment.Text = TxtPayment.Text & C4.Text
            TxtPayment.Text = Val(TxtPayment.Text) : TxtPayment.Focus()
        End If
        Beep()
    End Sub

    ''' <summary>
    ''' Same as C9_Click, using C3's text.
    ''' </summary>
    Private Sub C3_Click(sender As Object, e As EventArgs) Handles C3.Click
        If INK = "1" Then
            TxtAmountCash.Text = TxtAmountCash.Text & C3.Text
            TxtAmountCash.Text = Math.Round(Val(TxtAmountCash.Text), 2) : TxtAmountCash.Focus()
        ElseIf INK = "2" Then
            TxtAmoutBank.Text = TxtAmoutBank.Text & C3.Text
            TxtAmoutBank.Text = Math.Round(Val(TxtAmoutBank.Text), 2) : TxtAmoutBank.Focus()
        ElseIf INK = "3" Then
            TxtAmountPoint.Text = TxtAmountPoint.Text & C3.Text
            TxtAmountPoint.Text = Math.Round(Val(TxtAmountPoint.Text), 2) : TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            TxtPayment.Text = TxtPayment.Text & C3.Text
            TxtPayment.Text = Val(TxtPayment.Text) : TxtPayment.Focus()
        End If
        Beep()
    End Sub

    ''' <summary>
    ''' Same as C9_Click, using C2's text.
    ''' </summary>
    Private Sub C2_Click(sender As Object, e As EventArgs) Handles C2.Click
        If INK = "1" Then
            TxtAmountCash.Text = TxtAmountCash.Text & C2.Text
            TxtAmountCash.Text = Math.Round(Val(TxtAmountCash.Text), 2) : TxtAmountCash.Focus()
        ElseIf INK = "2" Then
            TxtAmoutBank.Text = TxtAmoutBank.Text & C2.Text
            TxtAmoutBank.Text = Math.Round(Val(TxtAmoutBank.Text), 2) : TxtAmoutBank.Focus()
        ElseIf INK = "3" Then
            TxtAmountPoint.Text = TxtAmountPoint.Text & C2.Text
            TxtAmountPoint.Text = Math.Round(Val(TxtAmountPoint.Text), 2) : TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            TxtPayment.Text = TxtPayment.Text & C2.Text
            TxtPayment.Text = Val(TxtPayment.Text) : TxtPayment.Focus()
        End If
        Beep()
    End Sub

    ''' <summary>
    ''' Same as C9_Click, using C1's text.
    ''' </summary>
    Private Sub C1_Click(sender As Object, e As EventArgs) Handles C1.Click
        If INK = "1" Then
            TxtAmountCash.Text = TxtAmountCash.Text & C1.Text
            TxtAmountCash.Text = Math.Round(Val(TxtAmountCash.Text), 2) : TxtAmountCash.Focus()
        ElseIf INK = "2" Then
            TxtAmoutBank.Text = TxtAmoutBank.Text & C1.Text
            TxtAmoutBank.Text = Math.Round(Val(TxtAmoutBank.Text), 2) : TxtAmoutBank.Focus()
        ElseIf INK = "3" Then
            TxtAmountPoint.Text = TxtAmountPoint.Text & C1.Text
            TxtAmountPoint.Text = Math.Round(Val(TxtAmountPoint.Text), 2) : TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            TxtPayment.Text = TxtPayment.Text & C1.Text
            TxtPayment.Text = Val(TxtPayment.Text) : TxtPayment.Focus()
        End If
        Beep()
    End Sub
    ''' <summary>
    ''' Same as C9_Click, using C0's text. A leading "0" is dropped by the Val conversion.
    ''' </summary>
    Private Sub C0_Click(sender As Object, e As EventArgs) Handles C0.Click
        If INK = "1" Then
            TxtAmountCash.Text = TxtAmountCash.Text & C0.Text
            TxtAmountCash.Text = Math.Round(Val(TxtAmountCash.Text), 2) : TxtAmountCash.Focus()
        ElseIf INK = "2" Then
            TxtAmoutBank.Text = TxtAmoutBank.Text & C0.Text
            TxtAmoutBank.Text = Math.Round(Val(TxtAmoutBank.Text), 2) : TxtAmoutBank.Focus()
        ElseIf INK = "3" Then
            TxtAmountPoint.Text = TxtAmountPoint.Text & C0.Text
            TxtAmountPoint.Text = Math.Round(Val(TxtAmountPoint.Text), 2) : TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            TxtPayment.Text = TxtPayment.Text & C0.Text
            TxtPayment.Text = Val(TxtPayment.Text) : TxtPayment.Focus()
        End If
        Beep()
    End Sub

    ''' <summary>
    ''' The text is split before the append. With no separator yet, the appended text is kept as it
    ''' is, so "12" becomes "12." and decimals can follow. With one already present, Val removes the
    ''' second one, so "12.5" becomes 12.5.
    ''' </summary>
    Private Sub CP_Click(sender As Object, e As EventArgs) Handles CP.Click
        If INK = "1" Then
            Dim CalcNo1 As Array = Split(TxtAmountCash.Text, ".")
            TxtAmountCash.Text = TxtAmountCash.Text & CP.Text
            If CalcNo1.Length = 1 Then
                TxtAmountCash.Text = TxtAmountCash.Text
            Else
                TxtAmountCash.Text = Math.Round(Val(TxtAmountCash.Text), 2)
            End If

            TxtAmountCash.Focus()
        ElseIf INK = "2" Then
            Dim CalcNo2 As Array = Split(TxtAmoutBank.Text, ".")
            TxtAmoutBank.Text = TxtAmoutBank.Text & CP.Text
            If CalcNo2.Length = 1 Then
                TxtAmoutBank.Text = TxtAmoutBank.Text
            Else
                TxtAmoutBank.Text = Math.Round(Val(TxtAmoutBank.Text), 2)
            End If
            TxtAmoutBank.Focus()
        ElseIf INK = "3" Then
            Dim CalcNo3 As Array = Split(TxtAmountPoint.Text, ".")
            TxtAmountPoint.Text = TxtAmountPoint.Text & CP.Text
            If CalcNo3.Length = 1 Then
                TxtAmountPoint.Text = TxtAmountPoint.Text
            Else
                TxtAmountPoint.Text = Math.Round(Val(TxtAmountPoint.Text), 2)
            End If
            TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            Dim CalcNo4 As Array = Split(TxtPayment.Text, ".")
            TxtPayment.Text = TxtPayment.Text & CP.Text
            If CalcNo4.Length = 1 Then
                TxtPayment.Text = TxtPayment.Text
            Else
                TxtPayment.Text = Val(TxtPayment.Text)
            End If
            TxtPayment.Focus()
        End If
        Beep()
    End Sub

    ''' <summary>
    ''' Resets the box named by INK to "0", and its TextChanged redistributes the amounts.
    ''' </summary>
    Private Sub CC_Click(sender As Object, e As EventArgs) Handles CC.Click
        If INK = "1" Then
            TxtAmountCash.Text = "0" : TxtAmountCash.Focus()
        ElseIf INK = "2" Then
            TxtAmoutBank.Text = "0" : TxtAmoutBank.Focus()
        ElseIf INK = "3" Then
            TxtAmountPoint.Text = "0" : TxtAmountPoint.Focus()
        ElseIf INK = "4" Then
            TxtPayment.Text = "0" : TxtPayment.Focus()
        End If
        Beep()
    End Sub

    Private Sub FrmPaymentInvoicePosSub_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Giving the payment box focus also sets INK to "4", so the C handlers work straight away.
        TxtPayment.Focus() : TxtPayment.SelectAll()
    End Sub

    Private Sub BtnQitaf_Click(sender As Object, e As EventArgs) Handles BtnQitaf.Click
        ' The full point balance is entered, and the TextChanged handler caps it at the net less
        ' the bank amount.
        TxtAmountPoint.Text = Math.Round(Val(CustomerPoint), 2) : TxtAmountPoint.Focus()

    End Sub

    ''' <summary>
    ''' Sends the bank amount to a card terminal. Four terminal types exist, and each one calls
    ''' BtnOk_Click on approval, so the form closes with the figures as they stand. An error on the
    ''' way is shown, as an approved payment may then be left unrecorded.
    ''' </summary>
    Private Async Sub BtnVis_Click(sender As Object, e As EventArgs) Handles BtnVis.Click
        Try
            ' Rate comes from the PortSpan registry value and is used as the port or host.
            ' PortSpan comes from TypeSpan, and its Val chooses terminal type 1 to 4, becoming "0"
            ' when the value is missing.
            If Val(TxtAmoutBank.Text) = 0 Then Exit Sub
            Dim Amount As String
            Dim Rate As String = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "PortSpan")
            Dim PortSpan As String = Val(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "TypeSpan"))
            ' The method exits early only when both values are missing. A type outside 1 to 4
            ' matches no branch and just refreshes the UI.
            If PortSpan = "0" And Rate = "" Then Exit Sub
            ' The amount is sent in hundredths, so 125.75 becomes 12575.
            Amount = Math.Round(Val(TxtAmoutBank.Text) * 100, 0)
            If PortSpan = "4" Then
                Dim SpanHost As String = Rate
                ' When SpanLink is 1, the host comes from SpanIp instead of Rate.
                If Val(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "SpanLink")) = 1 Then
                    SpanHost = CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "SpanIp")).Trim
                End If
                Dim SaleTask As Task(Of Classes.NamiSaleResult) = Task.Run(Function() Classes.ClsNamiBank.Sale(SpanHost, Amount))
                ' The sale runs on a worker thread and is given 180000 ms. After a timeout the
                ' message is shown, but the task is not cancelled and its result is never read.
                If (Await Task.WhenAny(SaleTask, Task.Delay(180000))) IsNot SaleTask Then
                    MessageBox.Show("انتهت مهلة الاتصال بجهاز البنك", "تنبيه")
                Else
                    Dim SaleResult As Classes.NamiSaleResult = SaleTask.Result
                    If SaleResult.Approved Then
                        SetCardTypeValue(SaleResult.Scheme)
                        BtnOk_Click(sender, e)
                    Else
                        MessageBox.Show(If(SaleResult.Detail <> "", SaleResult.Detail, "CANCEL : مرفوضة"), Clsmain.GetMsg("HeaderRepN"))
                        TxtAmoutBank.Focus()
                    End If
                End If
                ' The early exit keeps the shared ApplyBankMethodUI at the end from running a
                ' second time for this branch.
                ApplyBankMethodUI()
                Exit Sub
            ElseIf PortSpan = "1" Then
                Dim spanInteg1 As SpanapiWrapper.SpanInteg = New SpanapiWrapper.SpanInteg
                ' A nonzero result from CheckExistance ends this branch silently.
                Dim existancRet As Long = spanInteg1.CheckExistance(Rate)

                If existancRet = 0 Then
                    Dim response As System.Text.StringBuilder = New StringBuilder(20480)
                    Dim OutputLen As Long = 0
                    Dim a As Long = spanInteg1.PerformMadaEcrTrxWithCom(Rate, "SALE", "  ", Amount, "", response, OutputLen)

                    ' The response must be XML with a Result element carrying an English
                    ' attribute. A parse failure drops to the outer Catch, which shows it.
                    Dim xml As XDocument = XDocument.Parse(response.ToString())
                    Dim result As String = xml.Root.Element("Result").Attribute("English").Value

                    If result = "APPROVED" Then
                        Dim cardScheme As String = xml.Root.Element("CardScheme").Attribute("ID").Value
                        ' Both the APPROVED result and a return value of 0 are required. An
                        ' approval with any other return value closes nothing and shows nothing.
                        If a = 0 Then
                            ' Each branch passes the same code it tested, so this chain acts like
                            ' SetCardTypeValue(cardScheme) limited to the six known codes.
                            If cardScheme.ToString = "VC" Then
                                SetCardTypeValue("VC")
                            ElseIf cardScheme.ToString() = "AX" Then
                                SetCardTypeValue("AX")
                            ElseIf cardScheme.ToString() = "MC" Then
                                SetCardTypeValue("MC")
                            ElseIf cardScheme.ToString() = "P1" Then
                                SetCardTypeValue("P1")

                            ElseIf cardScheme.ToString() = "DM" Then
                                SetCardTypeValue("DM")

                            ElseIf cardScheme.ToString() = "GN" Then
                                SetCardTypeValue("GN")

                            End If
                            BtnOk_Click(sender, e)
                        End If
                    Else
                        MessageBox.Show("CANCEL : مرفوضة", Clsmain.GetMsg("HeaderRepN")) : TxtAmoutBank.Focus()
                    End If
                End If

            ElseIf PortSpan = "2" Then
                ' The transaction is attempted only when checkDeviceFn accepts the device
                ' response. Otherwise nothing is shown.
                Dim RespArr() As Byte = CUSTOMDLLNET.checkDevice2(Rate)

                If CUSTOMDLLNET.checkDeviceFn(RespArr) Then
                    Try
                        Dim trantype, tip, arqc, aid, resDispCode, Puramount, tender As Byte()
                        trantype = System.Text.Encoding.ASCII.GetBytes("E")
                        tip = System.Text.Encoding.ASCII.GetBytes(" ")
                        arqc = System.Text.Encoding.ASCII.GetBytes(" ")
                        aid = System.Text.Encoding.ASCII.GetBytes(" ")
                        resDispCode = System.Text.Encoding.ASCII.GetBytes(" ")
                        Dim readText As Byte() = System.Text.Encoding.ASCII.GetBytes("PUR")
                        Puramount = System.Text.Encoding.ASCII.GetBytes("123")
                        tender = System.Text.Encoding.ASCII.GetBytes("0123456789")
                        Dim bufCashier As Byte()
                        bufCashier = System.Text.Encoding.ASCII.GetBytes(Amount)
                        Dim results As Byte() = CUSTOMDLLNET.StartAUCECRTran(readText, Puramount, tender, bufCashier, trantype, tip, arqc, aid, resDispCode, Rate, 1)
                        If results Is Nothing Then
                            MessageBox.Show("CANCEL : مرفوضة", Clsmain.GetMsg("HeaderRepN")) : TxtAmoutBank.Focus()
                        Else
                            Dim str As String = System.Text.Encoding.ASCII.GetString(results)
                            ' Approval and card type are found by searching for text in the ASCII
                            ' response. The first match in this order wins, and a response without
                            ' "APPROVED" closes nothing and shows nothing.
                            If str.Contains("APPROVED") Then
                                If str.Contains("mada") Or str.Contains("SPAN") Then
                                    BankPaymentMethod.SelectedValue = 1
                                ElseIf str.Contains("Visa") Then
                                    BankPaymentMethod.SelectedValue = 2
                                ElseIf str.Contains("AMERICAN") Then
                                    BankPaymentMethod.SelectedValue = 6
                                ElseIf str.Contains("MASTERCARD") Then
                                    BankPaymentMethod.SelectedValue = 3
                                ElseIf str.Contains("MAESTRO") Then
                                    BankPaymentMethod.SelectedValue = 7
                                ElseIf str.Contains("GCCNET") Then
                                    BankPaymentMethod.SelectedValue = 5
                                End If
                                BtnOk_Click(sender, e)
                            Else
                            End If
                        End If

                    Catch ex As Exception
                        ' Errors in this branch are shown here and do not reach the outer Catch.
                        MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                    End Try
                End If
            ElseIf PortSpan = "3" Then
                Dim trantype2 As Byte()
                Dim pinVerification As Byte()
                Dim panNo As Byte()
                Dim purAmount As Byte()
                Dim trnxRrn As Byte()
                Dim authCode As Byte()
                Dim rspCode As Byte()
                Dim terminalId As Byte()
                Dim schemeId As Byte()
                Dim merchantId As Byte()
                Dim dataTime As Byte()
                Dim stanNo As Byte()
                Dim expDate As Byte()
                Dim addtlAmount As Byte()
                Dim ecrrefno As Byte()
                Dim version As Byte()
                ' ReDim n makes n + 1 bytes, so each buffer is one byte longer than its number.
                ' All of them are sized before the native call writes into them.
                ReDim trantype2(0)
                ReDim panNo(22)
                ReDim purAmount(12)
                ReDim stanNo(6)
                ReDim dataTime(12)
                ReDim expDate(4)
                ReDim trnxRrn(12)
                ReDim authCode(6)
                ReDim rspCode(3)
                ReDim terminalId(16)
                ReDim schemeId(2)
                ReDim merchantId(15)
                ReDim addtlAmount(12)
                ReDim ecrrefno(16)
                ReDim version(9)
                Dim outputBuff As New StringBuilder(15000)
                Dim trxType As Integer = 0
                Dim outputLen(0) As Byte

                ' The request is the amount in hundredths followed by ";0;1!". Its byte length is
                ' passed in trantype2(0).
                Dim input As String = System.Math.Round((Val(TxtAmoutBank.Text) * 100), 0) & ";0;1!"
                Dim inputInBytes() As Byte = System.Text.Encoding.ASCII.GetBytes(input)
                trantype2(0) = CByte(inputInBytes.Length)
                Dim comPort As String = Rate
                Dim rate1 As Integer = 0
                ' The port number is parsed after the "COM" prefix, so "COM5" gives 5. Any other
                ' form of value leaves it at 0.
                If comPort.StartsWith("COM") Then
                    rate1 = Integer.Parse(comPort.Substring(3))
                End If
                Dim retVal As Integer = CInt(api_RequestCOMTrxn(rate1, 38400, 0, 8, 0,
                                                           inputInBytes, trantype2, trxType, panNo, purAmount, stanNo, dataTime, expDate, trnxRrn, authCode, rspCode,
                                                           terminalId, schemeId, merchantId, addtlAmount, ecrrefno, version, outputBuff, outputLen))

                Dim responseCodeClean As String = Clsmain.CleanBytes(rspCode)
                Dim schemeIdClean As String = Clsmain.CleanBytes(schemeId)

                Dim normalized As String = schemeIdClean.Trim().ToUpper()

                ' The card type is set from the scheme before the response code is checked, so a
                ' declined sale can still change the selection.
                Select Case normalized
                    Case "P1", "MC", "DM", "VC", "AX", "GN"
                        SetCardTypeValue(schemeIdClean)
                End Select

                ' Only a response code of exactly "000" counts as approval and closes the form
                ' through BtnOk_Click.
                If responseCodeClean = "000" Then
                    BtnOk_Click(sender, e)
                Else
                    MessageBox.Show("CANCEL : مرفوضة", Clsmain.GetMsg("HeaderRepN"))
                    TxtAmoutBank.Focus()
                End If


            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        ' Runs after every path except type 4, so BtnVis and the label match the amounts as they
        ' stand.
        ApplyBankMethodUI()
    End Sub
    Private Sub BtnPaymentAll_Click(sender As Object, e As EventArgs) Handles BtnPaymentAll.Click
        ' Copies the shown remainder into the payment. With 70 due and a payment of 0, the payment
        ' becomes 70 and the remainder 0. Because TxtRemain is an absolute value, a nonzero
        ' earlier payment does not settle in one click.
        TxtPayment.Text = Val(TxtRemain.Text)
    End Sub
End Class
