' Keeps the payment-terminal settings (terminal type, link kind, serial port or IP address) in
' per-application settings and can then run a test sale of 1.00 to check that the terminal
' answers. Loading fills the port list, restores the saved values and calls ApplyLink, which both
' combo boxes also call on every selection change to show either the port list or the IP box.
' Saving writes the settings first and then asks whether to test. Type 4 is tested through
' ClsNamiBank.Sale with a 180-second wait, and the other types through ExecuteBank with a
' 20-second wait, both on a worker thread so the form stays responsive.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports dotNET_ECRLIB
Imports SpanapiWrapper
Imports System.Text

Public Class FrmSettingBanksSpan
    ''' <summary>
    ''' Shared helper for reading and writing settings, fetching message texts and turning reply
    ''' bytes into text.
    ''' </summary>
    Private Clsmain As New Classes.ClsClasses
    Dim spanInteg As New SpanInteg
    Public Declare Unicode Function api_RequestCOMTrxn Lib "madaapi_v1_9.dll" (ByVal port As Integer, ByVal Rate As Integer, ByVal x As Integer, ByVal y As Integer, ByVal z As Integer, <[In]()> ByVal inOutBuff() As Byte, <[In](), Out()> ByVal intval() As Byte, ByVal trnxType As Integer, <Out()> ByVal panNo() As Byte, <Out()> ByVal purAmount() As Byte, <Out()> ByVal stanNo() As Byte, <Out()> ByVal dataTime() As Byte, <Out()> ByVal expDate() As Byte, <Out()> ByVal trxRrn() As Byte, <Out()> ByVal authCode() As Byte, <Out()> ByVal rspCode() As Byte, <Out()> ByVal terminalId() As Byte, <Out()> ByVal schemeId() As Byte, <Out()> ByVal merchantId() As Byte, <Out()> ByVal addtlAmount() As Byte, <Out()> ByVal ecrrefno() As Byte, <Out()> ByVal version() As Byte, <MarshalAs(UnmanagedType.LPWStr)> ByVal outResp As StringBuilder, <[In](), Out()> ByVal outRespLen() As Byte) As IntPtr
    ''' <summary>
    ''' Shared, so every instance of this form uses the same library object.
    ''' </summary>
    Private Shared CUSTOMDLLNET As New dotNET_ECRLIB.ECRLIB

    ''' <summary>
    ''' Runs on a worker thread from BtnSave_Click, so it reads only its parameters and fields and
    ''' never a control. It returns True only when the chosen terminal reports approval; any type
    ''' other than 1, 2 or 3 gives False.
    ''' </summary>
    Private Function ExecuteBank(type As Integer, port As String, amountBank As String) As Boolean

        Try

            If type = 1 Then

                Dim SPAN As New SpanapiWrapper.SpanInteg
                ' Any nonzero result ends the test before a sale is sent.
                If SPAN.CheckExistance(port) <> 0 Then
                    Return False
                End If

                ' Capacity of 20 KB for the XML reply that the call writes in.
                Dim response As New StringBuilder(20 * 1024)
                Dim errCode As Long
                Dim returnCode As Long = SPAN.PerformMadaEcrTrxWithCom(port, "SALE", "  ", amountBank, "", response, errCode)
                ' A response without a Result element throws, and the caller shows the error message.
                Dim xml As XDocument = XDocument.Parse(response.ToString())
                Dim result As String = xml.Root.Element("Result").Attribute("English").Value

                ' Exact, case-sensitive match, so any other wording in the English attribute
                ' counts as a refusal.
                Return result = "APPROVED"

            ElseIf type = 2 Then

                ' A False here ends the test before any transaction starts.
                If CUSTOMDLLNET.checkDeviceFn(CUSTOMDLLNET.checkDevice2(port)) = False Then
                    Return False
                End If

                Dim enDLLres As Byte() = CUSTOMDLLNET.StartAUCECRTran(Encoding.ASCII.GetBytes("PUR"), Encoding.ASCII.GetBytes("123"), Encoding.ASCII.GetBytes("0123456789"), Encoding.ASCII.GetBytes(amountBank), Encoding.ASCII.GetBytes("E"), Encoding.ASCII.GetBytes(" "), Encoding.ASCII.GetBytes(" "), Encoding.ASCII.GetBytes(" "), Encoding.ASCII.GetBytes(" "), port, 1)


                ' A missing reply counts as a refusal rather than an error.
                If enDLLres Is Nothing Then
                    Return False
                End If
                Dim strenDLLres As String = Encoding.ASCII.GetString(enDLLres)

                ' Substring match anywhere in the ASCII reply, so any reply that contains
                ' "APPROVED" counts as approved.
                Return strenDLLres.Contains("APPROVED")

            ElseIf type = 3 Then

                ' Four bytes receive the result code, which CleanBytes turns into text that is
                ' compared with "000".
                Dim outResp(3) As Byte
                Dim OutBuffLen(0) As Byte
                Dim resPackageToPercom As Byte() = Encoding.ASCII.GetBytes("1;0;1!")
                ' "COM3" gives 3. A name that does not parse throws to the caller.
                Dim portNumber As Integer = Integer.Parse(port.Replace("COM", ""))
                ' The request length goes in the single length byte; here it is 6.
                OutBuffLen(0) = resPackageToPercom.Length
                Dim ret As Integer = CInt(api_RequestCOMTrxn(portNumber, 38400, 0, 8, 0, resPackageToPercom, OutBuffLen, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, outResp, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, New StringBuilder(15000), Nothing))

                Dim resultCodeStr As String = Clsmain.CleanBytes(outResp)
                Return (resultCodeStr = "000")

            End If

            Return False

        Catch
            ' Any exception goes on to the caller, which shows the error message.
            Throw
        End Try
    End Function


    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            ' Enter still goes on to the base handler and the focused control after this
            ' handling, so a focused button is pressed.
            SendKeys.Send("{TAB}")
        End If

        ' Escape is consumed here, so the base handler never sees it.
        If keyData = Keys.Escape Then
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Private Sub FrmSettingBanksSpan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            FillPorts()
            CmbTypeSpan.SelectedIndex = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "TypeSpan")
            SelectPort()
            TxtIp.Text = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "SpanIp")

            ' Val turns a missing or non-numeric value into 0, so only a stored 1 selects TCP/IP.
            Dim linkSaved As Double = Val(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "SpanLink"))
            CmbLink.SelectedIndex = If(linkSaved = 1, 1, 0)

            ApplyLink()
        Catch ex As Exception

        End Try

    End Sub

    Sub FillPorts()
        Dim ports As IEnumerable(Of String) = My.Computer.Ports.SerialPortNames.Cast(Of String)
        ' Sorts by port number rather than as text, so COM2, COM10 comes out in that order instead
        ' of COM10, COM2.
        Dim portsSorted As List(Of String) = ports.OrderBy(Function(p) PortOrder(p)).ToList()

        ListPorts.Items.Clear()
        For Each p As String In portsSorted
            ListPorts.Items.Add(p)
        Next
    End Sub

    ''' <summary>
    ''' "COM12" and "com12" both give 12. A null name, or one whose rest is not a whole number,
    ''' gives Integer.MaxValue, so OrderBy puts it last and keeps such names in their original
    ''' order.
    ''' </summary>
    Private Function PortOrder(portName As String) As Integer
        Dim name As String = If(portName, "")

        If name.StartsWith("COM", StringComparison.OrdinalIgnoreCase) Then name = name.Substring(3)
        Dim n As Integer
        If Integer.TryParse(name, n) Then Return n
        Return Integer.MaxValue
    End Function

    Private Sub SelectPort()
        Dim savedPort As String = ""

        ' Nakhod l port li tsauvgarda
        Dim v = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "PortSpan")
        ' Both a missing value and a database null count as no saved port.
        If v IsNot Nothing AndAlso Not IsDBNull(v) Then
            savedPort = Convert.ToString(v).Trim()
        End If

        ' FindStringExact kay lQa lport lmsgouss f lcombo w ykhatarha
        Dim idx As Integer = ListPorts.FindStringExact(savedPort)

        ' ila ma ltqat lport lmsgouss wkai ports f lcombo, khawi bdakhol lowel port
        If idx < 0 AndAlso ListPorts.Items.Count > 0 Then idx = 0

        ' ila ltqathji, khitarha f combo
        If idx >= 0 Then ListPorts.SelectedIndex = idx
    End Sub

    Private Sub txtPOSFlag_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CmbTypeSpan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTypeSpan.SelectedIndexChanged
        ApplyLink()
    End Sub

    Private Sub CmbLink_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbLink.SelectedIndexChanged
        ApplyLink()
    End Sub

    Private Sub ApplyLink()
        Dim isNotNone As Boolean = (CmbTypeSpan.SelectedIndex > 0)
        Dim isNami As Boolean = (CmbTypeSpan.SelectedIndex = 4)

        ' CmbLink stays on the first link unless Nami
        If Not isNami Then
            ' Changing the index raises CmbLink_SelectedIndexChanged, which calls ApplyLink again
            ' with link 0 and finishes the update, so this call stops to avoid doing the work
            ' twice.
            If CmbLink.SelectedIndex <> 0 Then
                CmbLink.SelectedIndex = 0
                Exit Sub
            End If
        End If

        Dim isTcpIp As Boolean = (isNami AndAlso CmbLink.SelectedIndex = 1)

        ' RS232: select the first port if none is selected
        If Not isTcpIp Then
            If ListPorts.SelectedIndex < 0 AndAlso ListPorts.Items.Count > 0 Then
                ListPorts.SelectedIndex = 0
            End If
        End If

        ' CmbLink enabled only for Nami
        CmbLink.Enabled = isNami

        ' RS232 visible in default and Nami RS232; if Nami TCP/IP then IP instead
        ListPorts.Visible = Not isTcpIp
        ' With type 0 (no terminal) the list stays visible but disabled.
        ListPorts.Enabled = (isNotNone AndAlso Not isTcpIp)

        ' IP visible and enabled only in Nami TCP/IP
        TxtIp.Visible = isTcpIp
        ' Same value as isTcpIp, because TCP/IP already requires Nami.
        TxtIp.Enabled = If(isNami, isTcpIp, False)
    End Sub

    Private Sub TxtIp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtIp.KeyPress
        ' Digits, '.' and backspace pass through, so a dotted address can be typed; letters,
        ' spaces and other keys are swallowed.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then Exit Sub 'Allows only numbers
        If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then Exit Sub
        e.Handled = True ' handle all other characters
    End Sub


    ''' <summary>
    ''' Async Sub: each Await resumes on the UI thread, so the controls can be touched after it. The
    ''' settings are saved before the test, so a failed or declined test still keeps them.
    ''' </summary>
    Private Async Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click

        Dim mTypeSpan As String = Clsmain.GetApplicationName()
        Clsmain.SetCommCurrentUserVar(mTypeSpan, "TypeSpan", CmbTypeSpan.SelectedIndex)

        ' 1 only when the type is Nami and the link is TCP/IP, matching the rule in ApplyLink.
        Dim mTypeLink As Integer = If(CmbTypeSpan.SelectedIndex = 4 AndAlso CmbLink.SelectedIndex = 1, 1, 0)
        Clsmain.SetCommCurrentUserVar(mTypeSpan, "SpanLink", mTypeLink.ToString())

        ' Only one of SpanIp and PortSpan is written, and the other keeps its earlier value.
        If mTypeLink = 1 Then
            Clsmain.SetCommCurrentUserVar(mTypeSpan, "SpanIp", TxtIp.Text.Trim())
        Else
            Clsmain.SetCommCurrentUserVar(mTypeSpan, "PortSpan", ListPorts.Text.Trim())
        End If


        ' With no terminal type the settings are saved without a test, and the form stays open.
        If CmbTypeSpan.SelectedIndex = 0 Then Exit Sub

        Dim resld As DialogResult = MessageBox.Show(Clsmain.GetMsg("CheckSpan"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If resld <> Windows.Forms.DialogResult.Yes Then Exit Sub

        ' Disabled so a second test cannot start while one is running; Finally turns it back on.
        BtnSave.Enabled = False
        Cursor = Cursors.WaitCursor

        Try

            Dim currPort = ListPorts.Text.Trim()

            If CmbLink.SelectedIndex = 1 Then
                If CmbTypeSpan.SelectedIndex <> 4 Then
                    MessageBox.Show("TCP/IP متاح لشبكة نامي فقط")
                    Exit Sub
                End If
                currPort = TxtIp.Text.Trim()
            End If

            ' The decimal keeps two places, so this yields "1.00" with the invariant culture's
            ' decimal separator, whatever the machine's culture.
            Dim amountBank As String = Math.Round(1.00D, 2).ToString(System.Globalization.CultureInfo.InvariantCulture)

            If CmbTypeSpan.SelectedIndex = 4 Then

                ' Task.Run keeps the blocking sale off the UI thread.
                Dim saleTask As Task(Of Classes.NamiSaleResult) = Task.Run(Function() Classes.ClsNamiBank.Sale(currPort, amountBank))

                ' WhenAny finishes with whichever task ends first. After 180 seconds the sale task
                ' is left running and its result is never read.
                Dim winner As Task = Await Task.WhenAny(saleTask, Task.Delay(180000))

                If winner IsNot saleTask Then
                    MessageBox.Show("Timeout : الشبكة البنكية لا تستجيب")
                    Exit Sub
                End If

                ' saleTask has already completed, so Result does not block. An exception inside it
                ' is rethrown wrapped in an AggregateException and reaches the Catch.
                Dim namiRes As Classes.NamiSaleResult = saleTask.Result

                If namiRes.Approved Then
                    MessageBox.Show("APPROVED : مقبولة", Clsmain.GetMsg("HeaderRepN"))
                ElseIf namiRes.Detail <> "" Then
                    MessageBox.Show(namiRes.Detail, Clsmain.GetMsg("HeaderRepN"))
                Else
                    MessageBox.Show("CANCEL : مرفوضة", Clsmain.GetMsg("HeaderRepN"))
                End If

                Exit Sub
            End If

            ' The index is copied to a local so the worker never reads the combo box from another
            ' thread.
            Dim typeSpanIdx As Integer = CmbTypeSpan.SelectedIndex
            Dim bankTask As Task(Of Boolean) = Task.Run(Function() ExecuteBank(typeSpanIdx, currPort, amountBank))

            ' The same race as for Nami, but with a 20-second limit.
            Dim winner2 As Task = Await Task.WhenAny(bankTask, Task.Delay(20000))

            If winner2 IsNot bankTask Then
                MessageBox.Show("Timeout : الشبكة البنكية لا تستجيب")
                Exit Sub
            End If

            Dim ok As Boolean = bankTask.Result

            If ok Then
                MessageBox.Show("APPROVED : مقبولة", Clsmain.GetMsg("HeaderRepN"))
            Else
                MessageBox.Show("CANCEL : مرفوضة", Clsmain.GetMsg("HeaderRepN"))
            End If

        Catch ex As Exception
            ' Any exception, including one from ExecuteBank that surfaces through bankTask.Result,
            ' gets this single generic message.
            MessageBox.Show("خطأ في الاتصال بالشبكة البنكية")
        Finally
            BtnSave.Enabled = True
            Cursor = Cursors.Default
            ' Every path that enters the Try closes the form here, including timeouts and the
            ' TCP/IP check.
            Me.Close()
        End Try

    End Sub

End Class
