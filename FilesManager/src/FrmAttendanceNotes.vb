' Pulls fingerprint attendance punches from a device or from a text file, shows them in
' DataGridView1 through the table Tb and inserts each one into AttendanceEmployessAutomated. A
' device read starts in BtnReadItem_Click. A 64-bit process runs the helper ZkAttPull.exe, and a
' 32-bit process calls plcommpro.dll directly on an STA thread; when neither connects, the
' zkemkeeper COM SDK is tried. Every reader turns device output into PunchLog objects already
' filtered to the chosen date range. ApplyPunches normalizes and sorts them, and each one then
' passes through AddNewDeviceAttendanceRow, SaveAttendancePunch and SAVERECORD. The readers share
' the employee lookup Tb1, the connection flag bIsConnected shown by Conc, and the calendar flag
' Cl. Cl decides whether the thread culture switches to an Arabic culture around a read.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Threading

Partial Public Class FrmAttendanceNotes
    ''' <summary>
    ''' Shared helper instance. All message texts, registry values, date conversions and transfer
    ''' logging on this form go through it.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses()

    ''' <summary>
    ''' In this file it is used only by ReleaseOldSdkConnection. The read paths create and dispose
    ''' their own local CZKEM.
    ''' </summary>
    Public axCZKEM1 As zkemkeeper.CZKEM
    ''' <summary>
    ''' Holds a Boolean in an Object and is tested directly with If, so it relies on late-bound
    ''' conversion. Worker threads change it only through NotifyDeviceConnected, which marshals to
    ''' the UI thread.
    ''' </summary>
    Dim bIsConnected As Object = False
    ''' <summary>
    ''' Set by EnsureDeviceIp from the device combo as index + 1, so the first entry is machine 1.
    ''' </summary>
    Dim iMachineNumber As Integer
    ''' <summary>
    ''' Grid source. LoadAttendance rebuilds it, and each device punch that is applied adds a row to
    ''' it.
    ''' </summary>
    Private Tb As New DataTable()
    ''' <summary>
    ''' Employee directory, used only for name lookups by EmployeeCode through DataTable.Compute.
    ''' </summary>
    Private Tb1 As New DataTable()
    ''' <summary>
    ''' LoadAttendance and LoadEmployess both reuse this adapter and builder, so after a reload they
    ''' belong to whichever loader ran last.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Calendar setting read at load. "0" leaves the thread culture alone; any other value switches
    ''' to Arabic cultures around reads, and "1" also sends file dates through Clsmain.GetDate.
    ''' </summary>
    Private Cl As String = ""

    ''' <summary>
    ''' Native pull-SDK entry points, bound by DLL name with ANSI strings. PrepareNativeSdkPath
    ''' preloads plcommpro.dll from the chosen folder, so these calls bind to the module already in
    ''' the process.
    ''' </summary>
    <DllImport("plcommpro.dll", EntryPoint:="Connect", CharSet:=CharSet.Ansi)>
    Private Shared Function PullConnect(parameters As String) As IntPtr
    End Function

    <DllImport("plcommpro.dll", EntryPoint:="Disconnect")>
    Private Shared Sub PullDisconnect(handle As IntPtr)
    End Sub

    ''' <summary>
    ''' StringBuilder overload of GetDeviceData. ReadPullTableData uses it only as a retry after the
    ''' raw-pointer overload below returns a negative code other than -2.
    ''' </summary>
    <DllImport("plcommpro.dll", EntryPoint:="GetDeviceData", CharSet:=CharSet.Ansi)>
    Private Shared Function PullGetDeviceData(handle As IntPtr, buffer As System.Text.StringBuilder, bufferSize As Integer, tableName As String, fieldNames As String, filter As String, options As String) As Integer
    End Function

    <DllImport("plcommpro.dll", EntryPoint:="GetDeviceData", CharSet:=CharSet.Ansi)>
    Private Shared Function PullGetDeviceDataPtr(handle As IntPtr, buffer As IntPtr, bufferSize As Integer, tableName As String, fieldNames As String, filter As String, options As String) As Integer
    End Function

    <DllImport("plcommpro.dll", EntryPoint:="GetDeviceDataCount", CharSet:=CharSet.Ansi)>
    Private Shared Function PullGetDeviceDataCount(handle As IntPtr, tableName As String, filter As String, options As String) As Integer
    End Function

    ''' <summary>
    ''' Queried once, in ReadLogsFromNewDevice, after every table and field combination has failed
    ''' to give punches in range.
    ''' </summary>
    <DllImport("plcommpro.dll", EntryPoint:="PullLastError")>
    Private Shared Function PullLastError(handle As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' One punch in the shape shared by every read path. InOutMode and EventType later decide
    ''' whether it is saved as type 0 or type 1, or skipped.
    ''' </summary>
    Private Class PunchLog
        Public EnrollNo As String
        Public LogTime As DateTime
        Public InOutMode As Integer
        ''' <summary>
        ''' The old SDK readers always store 0 here. Only parsed pull-SDK text can carry a real
        ''' value, and a value of 27 makes the punch be skipped.
        ''' </summary>
        Public EventType As Integer
    End Class

    ''' <summary>
    ''' Result of one read attempt. Connected means the device answered, and GotDeviceData means
    ''' some log text came back even if none of it fell in range. ErrorCode is set only by the
    ''' zkemkeeper path.
    ''' </summary>
    Private Class TransferOutcome
        Public Connected As Boolean
        Public GotDeviceData As Boolean
        Public ErrorCode As Integer
        Public ErrorText As String
        Public Punches As New List(Of PunchLog)()
    End Class

    ''' <summary>
    ''' Error text from the new-device attempt, appended to the error message when the zkemkeeper
    ''' fallback also fails.
    ''' </summary>
    Private lastPullError As String = ""
    ''' <summary>
    ''' Blocks a second click while a transfer runs. It also stops TxtPath_TextChanged from
    ''' overriding the button state that the transfer's Finally block restores.
    ''' </summary>
    Private isTransferring As Boolean = False
    ''' <summary>
    ''' Button caption saved so SetTransferStatusText can put it back when it is given blank text.
    ''' </summary>
    Private btnReadOriginalText As String = ""

    ''' <summary>
    ''' Rebuilds Tb from ViewAutoAttendance. It takes the view's columns plus constant DeveID and
    ''' TypeAt columns, and only rows whose DateInsert is empty.
    ''' </summary>
    Private Sub LoadAttendance()

        Try

            Dim Sql As String = ""
            Sql = "Select EmployeeCode,EmployeeNameA,DateInsert,TimeInsert,0 as DeveID,'' as TypeAt from ViewAutoAttendance where  DateInsert=''"

            Ad = New System.Data.SqlClient.SqlDataAdapter(Sql, Sqlcon)
            cmd = New SqlCommandBuilder(Ad)
            ' Clear removes the rows but keeps the columns, so a reload does not duplicate
            ' columns.
            Tb.Clear()
            Ad.Fill(Tb)
            Me.DataGridView1.DataSource = Tb

        Catch ex As Exception

        End Try
        ' Runs even when the query failed, so Tb always has the six named columns that
        ' AddNewDeviceAttendanceRow writes to.
        EnsureAttendanceColumns()

    End Sub

    ''' <summary>
    ''' Adds any missing column as a string column. Without them, row("...") assignments would throw
    ''' when the database could not be reached.
    ''' </summary>
    Private Sub EnsureAttendanceColumns()
        If Not Tb.Columns.Contains("EmployeeCode") Then
            Tb.Columns.Add("EmployeeCode")
        End If
        If Not Tb.Columns.Contains("EmployeeNameA") Then
            Tb.Columns.Add("EmployeeNameA")
        End If
        If Not Tb.Columns.Contains("DateInsert") Then
            Tb.Columns.Add("DateInsert")
        End If
        If Not Tb.Columns.Contains("TimeInsert") Then
            Tb.Columns.Add("TimeInsert")
        End If
        If Not Tb.Columns.Contains("DeveID") Then
            Tb.Columns.Add("DeveID")
        End If
        If Not Tb.Columns.Contains("TypeAt") Then
            Tb.Columns.Add("TypeAt")
        End If
        Me.DataGridView1.DataSource = Tb
    End Sub

    ''' <summary>
    ''' Called at the start of each device transfer, so rows from an earlier transfer are dropped.
    ''' The culture switches to ar-EG here, and RestoreAttendanceCulture switches to ar-SA when the
    ''' transfer ends.
    ''' </summary>
    Private Sub PrepareAttendanceGrid()
        LoadAttendance()
        LoadEmployess()
        If Cl = "0" Then
        Else
            Thread.CurrentThread.CurrentCulture = New CultureInfo("ar-EG")
        End If
    End Sub

    Private Sub ShowTransferDone(count As Integer)
        MessageBox.Show(Clsmain.GetMsg("TranaferDate") & vbCrLf & vbCrLf & Clsmain.GetMsg("CountRecoredTransferd") & " : " & count.ToString(), Clsmain.GetMsg("HeaderRepN"))
    End Sub

    ''' <summary>
    ''' Can be called from worker threads. Invoke runs the update on the UI thread and blocks the
    ''' caller until it is done.
    ''' </summary>
    Private Sub SetTransferStatusText(text As String)
        If InvokeRequired Then
            Me.Invoke(New Action(Of String)(AddressOf SetTransferStatusText), text)
            Return
        End If

        ' Captures the caption lazily in case this runs before the Load handler has stored it.
        If btnReadOriginalText = "" Then
            btnReadOriginalText = BtnReadItem.Text
        End If

        If String.IsNullOrWhiteSpace(text) Then
            BtnReadItem.Text = btnReadOriginalText
        Else
            BtnReadItem.Text = text
        End If
        ' Refresh repaints the button at once rather than waiting for the next paint cycle.
        BtnReadItem.Refresh()
    End Sub

    ''' <summary>
    ''' Each reader calls this as soon as the device answers, before the slow log read, so the
    ''' connected indicator shows while data is still being fetched.
    ''' </summary>
    Private Sub NotifyDeviceConnected()
        If InvokeRequired Then
            Me.Invoke(New Action(AddressOf NotifyDeviceConnected))
            Return
        End If

        bIsConnected = True
        Conc("1")
        SetTransferStatusText(Clsmain.GetMsg("Connecting"))
    End Sub

    Private Sub RestoreAttendanceCulture()
        If Cl = "0" Then
        Else
            Thread.CurrentThread.CurrentCulture = New CultureInfo("ar-SA")
        End If
    End Sub

    ''' <summary>
    ''' Fills Tb1 with codes and names. If the query fails, Tb1 stays empty and every row gets the
    ''' unknown-employee text.
    ''' </summary>
    Private Sub LoadEmployess()
        Try

            Dim Sql As String = ""
            Sql = "Select EmployeeCode,EmployeeNameA,EmployeeNameE from EmployeesDetails"

            Ad = New System.Data.SqlClient.SqlDataAdapter(Sql, Sqlcon)
            cmd = New SqlCommandBuilder(Ad)
            Tb1.Clear()
            Ad.Fill(Tb1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A blank IP shows a message and stops the transfer. Otherwise the raw text, including any
    ''' ":port", is stored through SetCommCurrentUserVar before parsing.
    ''' </summary>
    Private Function EnsureDeviceIp() As Boolean
        iMachineNumber = CmbDeveic.SelectedIndex + 1
        If TxtIPAddress.Text.Trim = "" Then
            MessageBox.Show("الرجاء تحديد رقم IP في جهاز البصمه", "IP Address")
            Return False
        End If
        Clsmain.SetCommCurrentUserVar(Clsmain.GetApplicationName, "IP", TxtIPAddress.Text)
        Return True
    End Function

    ''' <summary>
    ''' Runs work on a new background STA thread and exposes its result as a Task. COM and native
    ''' SDK calls then get a single-threaded apartment, which pool threads do not give. An exception
    ''' goes to SetException, so the Await in BtnReadItem_Click rethrows it into that handler's
    ''' Catch.
    ''' </summary>
    Private Function RunStaAsync(work As Func(Of TransferOutcome)) As Threading.Tasks.Task(Of TransferOutcome)
        Dim tcs As New Threading.Tasks.TaskCompletionSource(Of TransferOutcome)()
        Dim th As New Thread(Sub()
                                 Try
                                     tcs.SetResult(work())
                                 Catch ex As Exception
                                     tcs.SetException(ex)
                                 End Try
                             End Sub)
        ' A background thread does not keep the process alive if the form closes during a read.
        th.IsBackground = True
        th.SetApartmentState(ApartmentState.STA)
        th.Start()
        Return tcs.Task
    End Function

    ''' <summary>
    ''' Used only by 64-bit processes. It runs ZkAttPull.exe next to the application and reads its
    ''' standard output: lines starting #CONNECTED only update the UI, and the first other line
    ''' decides the outcome. #OK means the rest of the output is log text, #EMPTY means no logs, and
    ''' #ERR carries an error.
    ''' </summary>
    Private Function ReadLogsFromNewDeviceX86Host(ip As String, port As Integer, machineNo As Integer, fromDate As DateTime, toDate As DateTime) As TransferOutcome
        Dim result As New TransferOutcome()
        Dim readerPath As String = System.IO.Path.Combine(Application.StartupPath, "ZkAttPull.exe")

        If Not System.IO.File.Exists(readerPath) Then
            result.ErrorText = "ملف القراءة 32-bit غير موجود: ZkAttPull.exe"
            Return result
        End If

        Try
            Dim psi As New ProcessStartInfo()
            psi.FileName = readerPath
            ' Arguments are the quoted IP, the port and the machine number, for example "<ip>"
            ' 4370 1.
            psi.Arguments = """" & ip & """ " & port.ToString() & " " & machineNo.ToString()
            psi.WorkingDirectory = Application.StartupPath
            psi.UseShellExecute = False
            psi.CreateNoWindow = True
            ' Both streams are redirected. Standard error is read only when standard output
            ' produced neither a status nor a payload.
            psi.RedirectStandardOutput = True
            psi.RedirectStandardError = True

            Using proc As Process = Process.Start(psi)
            Dim status As String = ""
            Dim payload As String = ""

            While True
                Dim line As String = proc.StandardOutput.ReadLine()
                If line Is Nothing Then Exit While

                Dim trimmed As String = line.Trim()
                If trimmed.StartsWith("#CONNECTED") Then
                    NotifyDeviceConnected()
                Else
                    status = trimmed
                    If trimmed.StartsWith("#OK") Then
                        payload = proc.StandardOutput.ReadToEnd()
                        Exit While
                    ElseIf trimmed.StartsWith("#EMPTY") OrElse trimmed.StartsWith("#ERR") Then
                        Exit While
                    Else
                        ' A first line with no known marker is taken as log data: it is kept as
                        ' the first payload line, and the read goes on as if #OK had been sent.
                        status = "#OK"
                        payload = line & vbLf & proc.StandardOutput.ReadToEnd()
                        Exit While
                    End If
                End If
            End While

            ' Output has already been read to the end. If the helper still has not exited within
            ' 60 seconds, it is killed and the DeviceRead message is returned.
            If Not proc.WaitForExit(60000) Then
                Try
                    proc.Kill()
                Catch
                End Try
                result.ErrorText = Clsmain.GetMsg("DeviceRead")
                Return result
            End If

            ' The helper printed nothing it could use. Its standard error becomes the message, or
            ' a fixed Arabic text when that is blank too.
            If String.IsNullOrWhiteSpace(status) AndAlso String.IsNullOrWhiteSpace(payload) Then
                result.ErrorText = proc.StandardError.ReadToEnd()
                If String.IsNullOrWhiteSpace(result.ErrorText) Then result.ErrorText = "تعذر قراءة السجلات عبر المسار 32-bit"
                Return result
            End If

            If status.StartsWith("#ERR") Then
                result.ErrorText = status
                Return result
            End If

            ' Counts as connected with data but no punches. BtnReadItem_Click then shows the
            ' no-records message and skips the zkemkeeper fallback.
            If status.StartsWith("#EMPTY") Then
                result.Connected = True
                result.GotDeviceData = True
                Return result
            End If

            If status.StartsWith("#OK") Then
                result.Connected = True
                result.GotDeviceData = True
                ParseAndAddNewDeviceLogs(payload, result.Punches, fromDate, toDate)
                Return result
            End If

            result.ErrorText = status
            End Using
        Catch ex As Exception
            result.ErrorText = ex.Message
        End Try

        Return result
    End Function

    ''' <summary>
    ''' On .NET Framework this lets the Catch blocks below receive corrupted-state exceptions, such
    ''' as access violations raised in the native SDK; without it they end the process.
    ''' </summary>
    <System.Security.SecurityCritical>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions>
    Private Function ReadLogsFromOldDevice(ip As String, port As Integer, machineNo As Integer, fromDate As DateTime, toDate As DateTime) As TransferOutcome
        Dim result As New TransferOutcome()
        Dim sdk As zkemkeeper.CZKEM = Nothing

        Try
            ' Runs before the COM object is created, so the zkemkeeper.dll and zkemsdk.dll copies
            ' from the chosen folder are already loaded in the process.
            PrepareZkemSdkPath()
            sdk = New zkemkeeper.CZKEM()

            ' A failed connect records the device's last error and leaves Connected False. The
            ' click handler then reports it as a connection error.
            If Not sdk.Connect_Net(ip, port) Then
                Dim devErr As Integer = 0
                sdk.GetLastError(devErr)
                result.ErrorCode = devErr
                result.ErrorText = "Unable to connect the device,ErrorCode=" & devErr.ToString()
                Return result
            End If

            result.Connected = True
            NotifyDeviceConnected()

            Dim ok As Boolean = False
            Try
                ' An exception from the read counts as a failed read.
                ok = sdk.ReadGeneralLogData(machineNo)
            Catch
            End Try

            If Not ok Then
                Dim readErr As Integer = 0
                Try
                    sdk.GetLastError(readErr)
                Catch
                End Try

                ' For any last error other than -101 or 1, the read is tried once more after
                ' disabling the device and waiting 300 ms. Those two codes skip the retry.
                If readErr <> -101 AndAlso readErr <> 1 Then
                    Try
                        sdk.EnableDevice(machineNo, False)
                        Thread.Sleep(300)
                        ok = sdk.ReadGeneralLogData(machineNo)
                    Catch
                    End Try
                End If

                If Not ok Then
                    Try
                        sdk.GetLastError(readErr)
                    Catch
                    End Try
                    ' Kept so the click handler can show it when no punches are found.
                    result.ErrorCode = readErr
                End If
            End If

            ' The SSR call goes first. The legacy integer-PIN call runs only when the SSR pass
            ' gave no punch inside the date range.
            If ok Then
                CollectSsrLogs(sdk, machineNo, fromDate, toDate, result.Punches)
                If result.Punches.Count = 0 Then
                    CollectLegacyLogs(sdk, machineNo, fromDate, toDate, result.Punches)
                End If
            End If

            ' Reached when the buffer read failed or gave nothing in range. A success from the
            ' table read clears ErrorCode, and codes 1 and -101 are cleared as well, so the caller
            ' shows "no records" instead of an error.
            If result.Punches.Count = 0 Then
                CollectComDeviceData(sdk, machineNo, fromDate, toDate, result.Punches)
                If result.Punches.Count > 0 Then
                    result.ErrorCode = 0
                ElseIf result.ErrorCode = 1 OrElse result.ErrorCode = -101 Then
                    result.ErrorCode = 0
                End If
            End If
        Catch ex As Exception
            ' Keeps the first error text recorded rather than overwriting it with the exception
            ' message.
            If String.IsNullOrWhiteSpace(result.ErrorText) Then result.ErrorText = ex.Message
        Finally
            ' Re-enables the device, undoing any disable done for the retry, then disconnects.
            ' Each call has its own Try, so a failed enable does not skip the disconnect.
            If sdk IsNot Nothing Then
                Try
                    sdk.EnableDevice(machineNo, True)
                Catch
                End Try
                Try
                    sdk.Disconnect()
                Catch
                End Try
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' SSR_GetGeneralLogData returns True for each record in the loaded buffer and False after the
    ''' last one. An exception ends the loop but keeps the punches already added.
    ''' </summary>
    Private Sub CollectSsrLogs(sdk As zkemkeeper.CZKEM, machineNo As Integer, fromDate As DateTime, toDate As DateTime, punches As List(Of PunchLog))
        Try
            Dim enrollNo As String = ""
            Dim verifyMode As Integer
            Dim inOutMode As Integer
            Dim year As Integer
            Dim month As Integer
            Dim day As Integer
            Dim hour As Integer
            Dim minute As Integer
            Dim second As Integer
            Dim workcode As Integer

            While sdk.SSR_GetGeneralLogData(machineNo, enrollNo, verifyMode, inOutMode, year, month, day, hour, minute, second, workcode)
                AddOldDevicePunch(punches, enrollNo, year, month, day, hour, minute, second, inOutMode, fromDate, toDate)
            End While
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The legacy call gives integer enroll numbers and no seconds, so second is passed as 0.
    ''' </summary>
    Private Sub CollectLegacyLogs(sdk As zkemkeeper.CZKEM, machineNo As Integer, fromDate As DateTime, toDate As DateTime, punches As List(Of PunchLog))
        Try
            Dim dwTMachineNumber As Integer
            Dim dwEnrollNumber As Integer
            Dim dwEMachineNumber As Integer
            Dim dwVerifyMode As Integer
            Dim dwInOutMode As Integer
            Dim dwYear As Integer
            Dim dwMonth As Integer
            Dim dwDay As Integer
            Dim dwHour As Integer
            Dim dwMinute As Integer

            While sdk.GetGeneralLogData(machineNo, dwTMachineNumber, dwEnrollNumber, dwEMachineNumber, dwVerifyMode, dwInOutMode, dwYear, dwMonth, dwDay, dwHour, dwMinute)
                AddOldDevicePunch(punches, dwEnrollNumber.ToString(), dwYear, dwMonth, dwDay, dwHour, dwMinute, 0, dwInOutMode, fromDate, toDate)
            End While
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Tries 2 tables with 3 field lists each (6 reads) through SSR_GetDeviceData with a 1 MiB
    ''' size. It returns after the first read whose text yields a punch in range, and a failing
    ''' combination is skipped.
    ''' </summary>
    Private Sub CollectComDeviceData(sdk As zkemkeeper.CZKEM, machineNo As Integer, fromDate As DateTime, toDate As DateTime, punches As List(Of PunchLog))
        Dim tables = New String() {"transaction", "attlog"}
        Dim fields = New String() {"*", "Pin" & vbTab & "Time" & vbTab & "Status", "Pin,Time,Status"}

        For Each tableName In tables
            For Each fieldList In fields
                Try
                    Dim buffer As String = ""
                    Dim bufferSize As Integer = 1024 * 1024
                    If sdk.SSR_GetDeviceData(machineNo, buffer, bufferSize, tableName, fieldList, "", "") Then
                        ParseAndAddNewDeviceLogs(buffer, punches, fromDate, toDate)
                        If punches.Count > 0 Then Return
                    End If
                Catch
                End Try
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns True only when a punch was added. Years 1–99 get 2000 added, so 99 becomes 2099.
    ''' Negative hour, minute or second values are clamped to 0, and an impossible day or hour makes
    ''' the DateTime constructor throw, which returns False. The range check compares calendar days
    ''' inclusively, so a punch at 23:59 on toDate is kept.
    ''' </summary>
    Private Function AddOldDevicePunch(punches As List(Of PunchLog), enrollNo As String, year As Integer, month As Integer, day As Integer, hour As Integer, minute As Integer, second As Integer, inOutMode As Integer, fromDate As DateTime, toDate As DateTime) As Boolean
        Try
            If year > 0 AndAlso year < 100 Then
                year += 2000
            End If

            If year < 1900 OrElse month < 1 OrElse month > 12 OrElse day < 1 Then
                Return False
            End If

            Dim logTime As New DateTime(year, month, day, Math.Max(0, hour), Math.Max(0, minute), Math.Max(0, second))
            If logTime.Date < fromDate OrElse logTime.Date > toDate Then
                Return False
            End If

            punches.Add(New PunchLog() With {.EnrollNo = enrollNo, .LogTime = logTime, .InOutMode = inOutMode, .EventType = 0})
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Normalizes first, then sorts the whole list by time so grid rows and database inserts follow
    ''' clock order. Returns the number of rows saved, which is zero for Nothing or an empty list.
    ''' </summary>
    Private Function ApplyPunches(punches As List(Of PunchLog)) As Integer
        If punches Is Nothing OrElse punches.Count = 0 Then Return 0

        NormalizeAttendanceTypes(punches)
        punches.Sort(Function(a, b) a.LogTime.CompareTo(b.LogTime))
        Dim count As Integer = 0

        For Each punch In punches
            ' Rows are saved one by one as they are added. A punch skipped for its event type adds
            ' no grid row, while a row whose insert fails still shows in the grid but is not
            ' counted.
            If AddNewDeviceAttendanceRow(punch.EnrollNo, punch.LogTime, punch.InOutMode, punch.EventType) Then
                count += 1
            End If
        Next

        ' Rebinding makes the grid show the rows just added to Tb.
        DataGridView1.DataSource = Tb
        Return count
    End Function

    ''' <summary>
    ''' Modes 1, 2 and 5 count as check-out. Every other value, including 0, 3 and 4, counts as
    ''' check-in.
    ''' </summary>
    Private Function IsCheckOutMode(inOutMode As Integer) As Boolean
        Return inOutMode = 1 OrElse inOutMode = 2 OrElse inOutMode = 5
    End Function

    ''' <summary>
    ''' Event type 27 gives -1, and AddNewDeviceAttendanceRow then skips the punch whatever its
    ''' mode. Otherwise mode 5 gives 1 and mode 0 gives 0.
    ''' </summary>
    Private Function GetAttendanceSaveType(inOutMode As Integer, eventType As Integer) As Integer
        If eventType = 27 Then Return -1
        If IsCheckOutMode(inOutMode) Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Changes the InOutMode of PunchLog objects in place, so the caller's list sees the changes.
    ''' For each employee-day with at least two punches, the latest becomes check-out when none was,
    ''' and the earliest becomes check-in when none was. Example: 08:00, 12:00 and 17:00, all mode
    ''' 0, leave only 17:00 changed, to 1. Event-27 punches are left out of the grouping.
    ''' </summary>
    Private Sub NormalizeAttendanceTypes(punches As List(Of PunchLog))
        Dim days As New Dictionary(Of String, List(Of PunchLog))()

        For Each punch In punches
            If punch.EventType = 27 Then
                Continue For
            End If

            ' The key only needs to be the same for punches of one employee on one day within this
            ' call. Its text follows the thread culture that PrepareAttendanceGrid set.
            Dim key As String = punch.EnrollNo & "|" & punch.LogTime.ToString("yyyy/MM/dd")
            If Not days.ContainsKey(key) Then
                days.Add(key, New List(Of PunchLog)())
            End If
            days(key).Add(punch)
        Next

        For Each item In days
            Dim rows As List(Of PunchLog) = item.Value
            ' Sorting each group makes rows(0) the earliest punch and the last item the latest.
            rows.Sort(Function(a, b) a.LogTime.CompareTo(b.LogTime))
            If rows.Count = 1 Then
                Continue For
            End If

            Dim hasCheckIn As Boolean = False
            Dim hasCheckOut As Boolean = False

            For Each punch In rows
                If IsCheckOutMode(punch.InOutMode) Then
                    hasCheckOut = True
                Else
                    hasCheckIn = True
                End If
            Next

            ' Both flags come from the original modes, so a day with only check-ins changes just
            ' its last punch and a day with only check-outs just its first.
            If Not hasCheckOut Then
                rows(rows.Count - 1).InOutMode = 1
            End If
            If Not hasCheckIn Then
                rows(0).InOutMode = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Imports a text file of whitespace-separated lines holding code, date, time, device and an
    ''' optional mode. It writes straight into unbound grid rows and saves each row in range as it
    ''' goes. Unlike the device path, no per-day normalization is done here.
    ''' </summary>
    Public Function ReadFileSql()

        LoadEmployess()
        ' The culture must be switched before the loop, because CType(SF(1), Date) parses with the
        ' current thread culture.
        If Cl = "0" Then

        Else
            Thread.CurrentThread.CurrentCulture = New CultureInfo("ar-EG")
        End If

        Try
            Dim Dt As Date
            Dim SDt As String = ""
            Dim SF() As String
            Dim ReadOneLine = ""
            Using Fs As System.IO.StreamReader = System.IO.File.OpenText(TxtPath.Text)
            Dim RowCount As Integer = 1
            Dim Saved As Integer = 0
            With Me.DataGridView1
                .DataSource = Nothing
                ' One empty row is kept as the write target. Each filled row adds a fresh blank
                ' row below it, and the trailing blank is removed after the loop.
                .RowCount = 1
                Do
                    ReadOneLine = Fs.ReadLine()
                    If IsNothing(ReadOneLine) = False Then
                        ' Split() with no arguments splits on every whitespace character and keeps
                        ' empty entries, so fields must be separated by a single space or tab for
                        ' SF(0) to SF(4) to line up.
                        SF = ReadOneLine.Trim.Split()
                        Dt = CType(SF(1), Date)
                        If Cl = "1" Then
                            Dt = CType(Clsmain.GetDate(CType(SF(1), Date), "H"), Date)
                        Else
                            Dt = CType(SF(1), Date)
                        End If
                        SDt = Format(CType(Dt, Date), "yyyy/MM/dd")
                        ' This is a string comparison, so it follows date order only when both
                        ' picker texts are in the same zero-padded yyyy/MM/dd form as SDt.
                        If SDt >= DtOrderFrom.Text And SDt <= DtOrderTo.Text Then
                            .Item("EmployeeCode", .RowCount - 1).Value = SF(0)
                            ' Employees missing from Tb1 give an empty Min and get the fixed
                            ' unknown-employee text.
                            If Tb1.Compute("Min(EmployeeNameA)", "EmployeeCode='" & SF(0) & "'").ToString = "" Then
                                .Item("EmployeeNameA", .RowCount - 1).Value = "موظف غير معرف في النظام"
                            Else
                                .Item("EmployeeNameA", .RowCount - 1).Value = Tb1.Compute("Min(EmployeeNameA)", "EmployeeCode='" & SF(0) & "'").ToString
                            End If
                            .Item("DateInsert", .RowCount - 1).Value = SDt
                            .Item("TimeInsert", .RowCount - 1).Value = SF(2)
                            .Item("DeveID", .RowCount - 1).Value = SF(3)
                            Dim attendanceType As Integer = 0
                            ' The fifth field is optional. Only a numeric value that
                            ' IsCheckOutMode accepts makes the row type 1; a missing or
                            ' non-numeric field leaves it type 0.
                            If SF.Length > 4 AndAlso IsNumeric(SF(4)) AndAlso IsCheckOutMode(CType(SF(4), Integer)) Then
                                attendanceType = 1
                            End If
                            If attendanceType = 0 Then
                                .Item("TypeAt", .RowCount - 1).Value = "حضور"
                            Else
                                .Item("TypeAt", .RowCount - 1).Value = "إنصراف"
                            End If
                            .RowCount = .RowCount + 1
                            ' The row just filled is now second from the end, and InvalidateRow
                            ' repaints it.
                            .InvalidateRow(.RowCount - 2)
                            If SaveAttendancePunch(SF(0), SDt, SF(2), attendanceType) Then Saved += 1
                        End If
                    End If
                Loop Until IsNothing(ReadOneLine)
                ' Rows filled = grid rows minus the trailing blank. When that is 0, no message is
                ' shown and the button is not disabled.
                RowCount = .RowCount - 1
                If .RowCount > 1 Then
                    .RowCount = .RowCount - 1
                End If
            End With
            If RowCount > 0 Then
                ShowTransferDone(Saved)
                BtnReadItem.Enabled = False
            End If
            Fs.Close()
            End Using
            FileClose(1)

            ' Runs after the inserts, as on the device path.
            Clsmain.DBOperation()

            MoveRow()

        Catch ex As Exception

        End Try
        ' Puts back ar-SA, matching RestoreAttendanceCulture on the device path.
        If Cl = "0" Then

        Else
            Thread.CurrentThread.CurrentCulture = New CultureInfo("ar-SA")
        End If

    End Function

    ''' <summary>
    ''' Choosing a file starts the import at once. Setting TxtPath first fires TxtPath_TextChanged,
    ''' which enables BtnReadItem; ReadFileSql then disables it when it imported rows.
    ''' </summary>
    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            Dim s As String = OpenFileDialog1.FileName
            TxtPath.Text = OpenFileDialog1.FileName.ToString()
            ReadFileSql()
        End If
        MoveRow()
    End Sub

    ''' <summary>
    ''' Device transfer. It validates the IP, resets the grid, closes any old SDK link, parses
    ''' address and date range, then tries the new-device reader and falls back to zkemkeeper only
    ''' when that reader did not connect.
    ''' </summary>
    Private Async Sub BtnReadItem_Click(sender As Object, e As EventArgs) Handles BtnReadItem.Click
        If isTransferring Then Return
        If Not EnsureDeviceIp() Then Return

        isTransferring = True
        ' Restored in Finally, so the button ends in the state it had before the click whatever
        ' the outcome.
        Dim previousEnabled As Boolean = BtnReadItem.Enabled
        BtnReadItem.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Conc("0")
        SetTransferStatusText(Clsmain.GetMsg("Connecting"))

        Try
            PrepareAttendanceGrid()
            ' Closes any link held by axCZKEM1 and waits 200 ms before a new connection is opened.
            If bIsConnected Then
                ReleaseOldSdkConnection()
                Conc("0")
                SetTransferStatusText(Clsmain.GetMsg("Connecting"))
                Await Task.Delay(200)
            End If

            Dim ip As String = ""
            ' Default port, replaced when the address text ends in ":port".
            Dim port As Integer = 4370
            ParseDeviceAddress(TxtIPAddress.Text, ip, port)
            Dim machineNo As Integer = iMachineNumber
            Dim fromDate As DateTime = ReadFilterDate(DtOrderFrom.Text)
            Dim toDate As DateTime = ReadFilterDate(DtOrderTo.Text)
            ' A reversed range is swapped rather than rejected.
            If fromDate > toDate Then
                Dim tmpDate As DateTime = fromDate
                fromDate = toDate
                toDate = tmpDate
            End If

            Dim newResult As TransferOutcome
            ' A 64-bit process uses the helper executable. A 32-bit process loads plcommpro.dll
            ' itself on an STA thread, and that reader takes no machine number.
            If Environment.Is64BitProcess Then
                newResult = Await Task.Run(Function() ReadLogsFromNewDeviceX86Host(ip, port, machineNo, fromDate, toDate))
            Else
                newResult = Await RunStaAsync(Function() ReadLogsFromNewDevice(ip, port, fromDate, toDate))
            End If

            lastPullError = If(newResult Is Nothing, "", newResult.ErrorText)
            Dim newConnected As Boolean = newResult IsNot Nothing AndAlso newResult.Connected
            ' Once the new-device path connects, the click ends here even with zero punches, so
            ' zkemkeeper is not tried.
            If newConnected Then
                bIsConnected = True
                Conc("1")
                If newResult.Punches.Count > 0 Then
                    SetTransferStatusText(Clsmain.GetMsg("Connecting"))
                    ' Zero saved, because every punch was event type 27 or every insert failed,
                    ' falls through to the no-records message.
                    Dim newCount As Integer = ApplyPunches(newResult.Punches)
                    If newCount > 0 Then
                        ShowTransferDone(newCount)
                        Clsmain.DBOperation()
                        MoveRow()
                        Return
                    End If
                End If
                MsgBox(Clsmain.GetMsg("NoRecordFound"), MsgBoxStyle.Exclamation, Clsmain.GetMsg("TransferData"))
                Return
            End If

            If Not bIsConnected Then
                Conc("0")
                SetTransferStatusText(Clsmain.GetMsg("Connecting"))
            End If

            ' Reached only when the new-device reader did not connect.
            Dim oldResult As TransferOutcome = Await RunStaAsync(Function() ReadLogsFromOldDevice(ip, port, machineNo, fromDate, toDate))
            If oldResult IsNot Nothing AndAlso oldResult.Connected Then
                bIsConnected = True
                Conc("1")
                SetTransferStatusText(Clsmain.GetMsg("Connecting"))
                Dim oldCount As Integer = ApplyPunches(oldResult.Punches)
                If oldCount > 0 Then
                    ShowTransferDone(oldCount)
                    Clsmain.DBOperation()
                    MoveRow()
                ElseIf oldResult.ErrorCode <> 0 AndAlso Not newConnected Then
                    Dim errText As String = "Reading data from terminal failed,ErrorCode: " & oldResult.ErrorCode.ToString()
                    If lastPullError <> "" Then errText = errText & vbCrLf & lastPullError
                    MsgBox(errText, MsgBoxStyle.Exclamation, "Error")
                Else
                    MsgBox(Clsmain.GetMsg("NoRecordFound"), MsgBoxStyle.Exclamation, Clsmain.GetMsg("TransferData"))
                End If
            ElseIf newConnected Then
                bIsConnected = True
                Conc("1")
                MsgBox(Clsmain.GetMsg("NoRecordFound"), MsgBoxStyle.Exclamation, Clsmain.GetMsg("TransferData"))
            Else
                ' Neither path connected. The zkemkeeper error text is preferred, and a message
                ' built from its error code is used when that text is blank.
                bIsConnected = False
                Conc("0")
                Dim errCode As Integer = If(oldResult Is Nothing, 0, oldResult.ErrorCode)
                Dim errMsg As String = If(oldResult IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(oldResult.ErrorText), oldResult.ErrorText, "Unable to connect the device,ErrorCode=" & errCode.ToString())
                MsgBox(errMsg, MsgBoxStyle.Exclamation, "Error")
            End If
        Catch ex As Exception
            bIsConnected = False
            Conc("0")
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        Finally
            RestoreAttendanceCulture()
            Me.Cursor = Cursors.Default
            BtnReadItem.Enabled = previousEnabled
            SetTransferStatusText("")
            isTransferring = False
        End Try
    End Sub

    ''' <summary>
    ''' Any non-blank path enables the read button. Changes during a transfer are ignored so they
    ''' cannot undo the button state set in BtnReadItem_Click.
    ''' </summary>
    Private Sub TxtPath_TextChanged(sender As Object, e As EventArgs) Handles TxtPath.TextChanged
        If isTransferring Then Return
        If TxtPath.Text.Trim <> "" Then
            BtnReadItem.Enabled = True
        Else
            BtnReadItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Uses BeginInvoke, so a worker thread does not wait for the repaint. Only "0", "False" and ""
    ''' mean disconnected; "1" or True.ToString() show PNC.
    ''' </summary>
    Public Sub Conc(ByVal tt As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of String)(AddressOf Conc), tt)
            Return
        End If

        Dim connected As Boolean = (tt <> "0") AndAlso (tt <> "False") AndAlso (tt <> "")
        PNC.Visible = connected
        PC.Visible = Not connected
        If connected Then
            PNC.BringToFront()
        Else
            PC.BringToFront()
        End If
        PC.Refresh()
        PNC.Refresh()

    End Sub

    ''' <summary>
    ''' Enter is turned into Tab to move focus, and Escape closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    ''' <summary>
    ''' Loads the stored IP and the calendar setting, selects the first device, shows the
    ''' disconnected indicator and captures the button's original caption.
    ''' </summary>
    Private Sub FrmAttendanceNotes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxtIPAddress.Text = Clsmain.GetRegValue(Clsmain.GetApplicationName, "IP")
        Cl = Clsmain.GetEnter2("SettingSystem", "TypeCalendarNo")
        CmbDeveic.SelectedIndex = 0
        Conc("0")
        btnReadOriginalText = BtnReadItem.Text
    End Sub

    ''' <summary>
    ''' Copies the dialog's address and device number into the controls after it closes, whatever
    ''' the dialog result.
    ''' </summary>
    Private Sub BtnBrowseIP_Click(sender As Object, e As EventArgs) Handles BtnBrowseIP.Click
        Dim Frm As New FrmFingerprintDevices()
        Frm.ShowDialog()
        TxtIPAddress.Text = Frm.AddressIP
        CmbDeveic.Text = Frm.DeviceNo
    End Sub

    ''' <summary>
    ''' The folder name matches the process bitness, so the SDK DLLs loaded are built for it.
    ''' </summary>
    Private Function GetSdkCpu() As String
        Return If(Environment.Is64BitProcess, "x64", "x86")
    End Function

    ''' <summary>
    ''' Resolves to &lt;startup&gt;\PullSdk\x86 or &lt;startup&gt;\PullSdk\x64.
    ''' </summary>
    Private Function GetPullSdkDir() As String
        Return System.IO.Path.Combine(Application.StartupPath, "PullSdk", GetSdkCpu())
    End Function

    Private Function GetZkemSdkDir() As String
        Return System.IO.Path.Combine(Application.StartupPath, "ZkemSdk", GetSdkCpu())
    End Function

    ''' <summary>
    ''' SetDllDirectory adds the folder to the DLL search path, so modules loaded afterwards find
    ''' their dependencies there.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="SetDllDirectory", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function SetDllDirectory(lpPathName As String) As Boolean
    End Function

    <DllImport("kernel32.dll", EntryPoint:="LoadLibrary", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Private Shared Function LoadLibrary(lpFileName As String) As IntPtr
    End Function

    ''' <summary>
    ''' Candidates are the SDK folder, when it exists, and then the system directory. The first
    ''' folder holding plcommpro.dll becomes the DLL directory, its companion DLLs are preloaded,
    ''' and the loop stops once plcommpro.dll itself loads. If no folder has it, nothing is
    ''' preloaded and the DllImport calls use the normal search.
    ''' </summary>
    Private Sub PrepareNativeSdkPath(sdkDir As String)
        Dim candidateDirs As New List(Of String)
        If Not String.IsNullOrWhiteSpace(sdkDir) AndAlso System.IO.Directory.Exists(sdkDir) Then
            candidateDirs.Add(sdkDir)
        End If
        candidateDirs.Add(Environment.SystemDirectory)

        For Each dir As String In candidateDirs
            Dim mainDll = System.IO.Path.Combine(dir, "plcommpro.dll")
            If Not System.IO.File.Exists(mainDll) Then
                Continue For
            End If

            SetDllDirectory(dir)

            ' Companion modules are loaded before plcommpro.dll so its imports bind to these
            ' copies. plcommpro.dll is in the list too, so the LoadLibrary that follows only adds
            ' a reference to the module already loaded.
            For Each depName In New String() {"pltcpcomm.dll", "plcomms.dll", "plusbcomm.dll", "plrscagent.dll", "plrscomm.dll", "plcommpro.dll"}
                Dim depPath = System.IO.Path.Combine(dir, depName)
                If System.IO.File.Exists(depPath) Then
                    LoadLibrary(depPath)
                End If
            Next

            If LoadLibrary(mainDll) <> IntPtr.Zero Then
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same search as PrepareNativeSdkPath, for zkemkeeper.dll with zkemsdk.dll preloaded first.
    ''' </summary>
    Private Sub PrepareZkemSdkPath()
        Dim candidateDirs As New List(Of String)
        Dim preferredDir = GetZkemSdkDir()
        If System.IO.Directory.Exists(preferredDir) Then
            candidateDirs.Add(preferredDir)
        End If
        candidateDirs.Add(Environment.SystemDirectory)

        For Each dir As String In candidateDirs
            Dim mainDll = System.IO.Path.Combine(dir, "zkemkeeper.dll")
            If Not System.IO.File.Exists(mainDll) Then
                Continue For
            End If

            SetDllDirectory(dir)

            Dim coreDll = System.IO.Path.Combine(dir, "zkemsdk.dll")
            If System.IO.File.Exists(coreDll) Then
                LoadLibrary(coreDll)
            End If

            If LoadLibrary(mainDll) <> IntPtr.Zero Then
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Re-enables the device, then disconnects if the flag says connected; failures are ignored.
    ''' When axCZKEM1 is Nothing, only the flag is cleared, without updating the indicator.
    ''' </summary>
    Private Sub ReleaseOldSdkConnection()
        If axCZKEM1 Is Nothing Then
            bIsConnected = False
            Return
        End If

        Try
            axCZKEM1.EnableDevice(iMachineNumber, True)
        Catch
        End Try
        Try
            If bIsConnected Then axCZKEM1.Disconnect()
        Catch
        End Try
        bIsConnected = False
        Conc("0")
    End Sub

    <System.Security.SecurityCritical>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions>
    Private Function ReadLogsFromNewDevice(ip As String, port As Integer, fromDate As DateTime, toDate As DateTime) As TransferOutcome
        Dim result As New TransferOutcome()
        Dim handle As IntPtr = IntPtr.Zero
        Try
            Dim sdkDir As String = GetPullSdkDir()
            PrepareNativeSdkPath(sdkDir)

            Dim mainDllInSdkDir = System.IO.Path.Combine(sdkDir, "plcommpro.dll")
            Dim mainDllInSystem = System.IO.Path.Combine(Environment.SystemDirectory, "plcommpro.dll")
            ' The DLL may sit in either the per-CPU SDK folder or the system directory, so both
            ' are checked.
            If Not System.IO.File.Exists(mainDllInSdkDir) AndAlso Not System.IO.File.Exists(mainDllInSystem) Then
                result.ErrorText = "ملف plcommpro.dll غير موجود للمعالج الحالي (" & GetSdkCpu() & ")."
                Return result
            End If

            If ip = "" Then
                result.ErrorText = "رقم IP غير صحيح"
                Return result
            End If

            ' plcommpro Connect takes a comma-separated key=value string: TCP protocol, the IP and
            ' port, a 5000 ms timeout and a passwd value.
            Dim parameters As String = "protocol=TCP,ipaddress=" & ip & ",port=" & port.ToString() & ",timeout=5000,passwd=0"
            handle = PullConnect(parameters)
            If handle = IntPtr.Zero Then
                result.ErrorText = "تعذر الاتصال بالجهاز عبر plcommpro.dll" & vbCrLf & ip & ":" & port.ToString()
                Return result
            End If

            result.Connected = True
            NotifyDeviceConnected()

            ' 2 tables × 3 field lists, attlog first (the reverse of CollectComDeviceData's
            ' order). It returns at the first combination that yields a punch in range.
            For Each tableName In New String() {"attlog", "transaction"}
                For Each fieldList In New String() {"*", "Pin,Time,Status", "Pin" & vbTab & "Time" & vbTab & "Status"}
                    Dim buffer = ReadPullTableData(handle, tableName, fieldList)
                    If String.IsNullOrWhiteSpace(buffer) Then Continue For
                    ' Set for any non-blank text, even when every record falls outside the date
                    ' range.
                    result.GotDeviceData = True
                    result.Connected = True
                    ParseAndAddNewDeviceLogs(buffer, result.Punches, fromDate, toDate)
                    If result.Punches.Count > 0 Then Return result
                Next
            Next

            Dim lastErr As Integer = 0
            Try
                lastErr = PullLastError(handle)
            Catch
            End Try

            ' Data came back but nothing in range, so the result stays connected with the
            ' ConnectingPeriod message and the caller shows no records. No data at all marks it
            ' not connected, which sends the caller to the zkemkeeper fallback.
            If result.GotDeviceData Then
                result.Connected = True
                result.ErrorText = Clsmain.GetMsg("ConnectingPeriod")
            Else
                result.Connected = False
                result.ErrorText = "تم الاتصال لكن تعذر قراءة السجلات عبر plcommpro.dll (" & GetSdkCpu() & ")"
                If lastErr <> 0 Then
                    result.ErrorText &= " PullLastError=" & lastErr.ToString()
                End If
            End If
        Catch ex As Exception
            result.ErrorText = ex.Message
        Finally
            If handle <> IntPtr.Zero Then
                Try
                    PullDisconnect(handle)
                Catch
                End Try
            End If
        End Try
        Return result
    End Function

    <System.Security.SecurityCritical>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions>
    Private Function ReadPullTableData(handle As IntPtr, tableName As String, fieldList As String) As String
        Dim bufferSizes() As Integer = {262144, 1048576, 4194304}

        For Each bufferSize In bufferSizes
            Dim unmanagedBuffer As IntPtr = IntPtr.Zero
            Try
                unmanagedBuffer = Marshal.AllocHGlobal(bufferSize)
                ' A NUL in the first byte makes an untouched buffer read back as an empty string.
                Marshal.WriteByte(unmanagedBuffer, 0)
                Dim returnCode = PullGetDeviceDataPtr(handle, unmanagedBuffer, bufferSize, tableName, fieldList, "", "")

                ' Continue For from inside Try still runs Finally, so the buffer is freed before
                ' the larger one is allocated.
                If returnCode = -2 Then Continue For

                If returnCode < 0 Then
                    Dim retryBuffer As New System.Text.StringBuilder(bufferSize)
                    returnCode = PullGetDeviceData(handle, retryBuffer, retryBuffer.Capacity, tableName, fieldList, "", "")
                    If returnCode = -2 Then Continue For
                    If returnCode < 0 Then Return Nothing
                    Dim retryResult = retryBuffer.ToString()
                    If String.IsNullOrWhiteSpace(retryResult) Then Return Nothing
                    Return retryResult
                End If

                Dim result = Marshal.PtrToStringAnsi(unmanagedBuffer)
                ' When the text starts with a NUL but the call returned a positive length, that
                ' many bytes are read, capped at the buffer size.
                If String.IsNullOrWhiteSpace(result) AndAlso returnCode > 0 Then
                    result = Marshal.PtrToStringAnsi(unmanagedBuffer, Math.Min(returnCode, bufferSize))
                End If
                If String.IsNullOrWhiteSpace(result) Then Return Nothing
                Return result.Trim()
            Catch
            Finally
                If unmanagedBuffer <> IntPtr.Zero Then
                    Marshal.FreeHGlobal(unmanagedBuffer)
                End If
            End Try
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Keeps only ASCII digits, "." and ":". Arabic-Indic digits (U+0660–U+0669) and extended
    ''' Arabic-Indic digits (U+06F0–U+06F9) become 0–9, so "٤٣٧٠" becomes "4370". Every other
    ''' character, including spaces, is dropped.
    ''' </summary>
    Private Function SanitizeDeviceText(rawText As String) As String
        If String.IsNullOrEmpty(rawText) Then Return ""
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In rawText
            Dim code = AscW(c)
            If code >= &H660 AndAlso code <= &H669 Then
                sb.Append(ChrW(AscW("0"c) + (code - &H660)))
            ElseIf code >= &H6F0 AndAlso code <= &H6F9 Then
                sb.Append(ChrW(AscW("0"c) + (code - &H6F0)))
            ElseIf (c >= "0"c AndAlso c <= "9"c) OrElse c = "."c OrElse c = ":"c Then
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Splits at the last colon when it is neither the first nor the last character and a number
    ''' follows it. A clean text ending in ":5005" gives port 5005 and the text before the colon. A
    ''' trailing colon keeps port 4370 and leaves the colon in ip.
    ''' </summary>
    Private Sub ParseDeviceAddress(rawAddress As String, ByRef ip As String, ByRef port As Integer)
        ip = SanitizeDeviceText(rawAddress)
        port = 4370
        If ip = "" Then Return
        Dim idx As Integer = ip.LastIndexOf(":"c)
        If idx > 0 AndAlso idx < ip.Length - 1 Then
            Dim maybePort As String = ip.Substring(idx + 1)
            If IsNumeric(maybePort) Then
                port = CInt(maybePort)
                ip = ip.Substring(0, idx)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blank text, or text holding only slashes, gives today. When Cl is not "0", ar-SA is tried
    ''' first; its default calendar is Um Al Qura, so Hijri picker text becomes a Gregorian
    ''' DateTime. Invariant Gregorian parsing comes next, and unparseable text also gives today.
    ''' </summary>
    Private Function ReadFilterDate(pickerText As String) As DateTime
        Dim normalized As String = NormalizeDateDigits(If(pickerText, "").Trim())
        If normalized = "" OrElse normalized.Replace("/", "").Trim() = "" Then Return Date.Today

        If Cl <> "0" Then
            Dim arCulture As New CultureInfo("ar-SA")
            Dim arabicParsed As DateTime
            If DateTime.TryParseExact(normalized, New String() {"yyyy/MM/dd", "yyyy/M/d", "dd/MM/yyyy"}, arCulture, DateTimeStyles.None, arabicParsed) Then
                Return arabicParsed.Date
            End If
        End If

        Dim invParsed As DateTime
        If DateTime.TryParseExact(normalized, New String() {"yyyy/MM/dd", "yyyy/M/d", "dd/MM/yyyy"}, CultureInfo.InvariantCulture, DateTimeStyles.None, invParsed) Then
            Return invParsed.Date
        End If

        Return Date.Today
    End Function

    ''' <summary>
    ''' Same digit mapping as SanitizeDeviceText, but every other character is kept, so date
    ''' separators survive.
    ''' </summary>
    Private Function NormalizeDateDigits(text As String) As String
        If String.IsNullOrEmpty(text) Then Return ""
        Dim sb As New System.Text.StringBuilder(text.Length)
        For Each c As Char In text
            Dim code As Integer = AscW(c)
            If code >= &H660 AndAlso code <= &H669 Then
                sb.Append(ChrW(AscW("0"c) + (code - &H660)))
            ElseIf code >= &H6F0 AndAlso code <= &H6F9 Then
                sb.Append(ChrW(AscW("0"c) + (code - &H6F0)))
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Splits the text into lines and each line into fields, by tab, then comma, then runs of
    ''' spaces. The first line naming pin, userid or time sets the column indexes; without one, the
    ''' PIN is column 0 and the time column 1. Records need a positive integer PIN and a date in
    ''' range. Returns how many punches were added.
    ''' </summary>
    Private Function ParseAndAddNewDeviceLogs(buffer As String, punches As List(Of PunchLog), fromDate As DateTime, toDate As DateTime) As Integer
        Dim count As Integer = 0
        If String.IsNullOrWhiteSpace(buffer) OrElse punches Is Nothing Then Return 0

        ' NULs become spaces so a buffer padded with NULs still splits into clean lines.
        buffer = buffer.Replace(vbNullChar, " ").Trim()
        Dim lines() As String = buffer.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(New Char() {vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim idxPin As Integer = 0
        Dim idxTime As Integer = 1
        Dim idxEvent As Integer = -1
        Dim idxInOut As Integer = -1
        Dim headerParsed As Boolean = False

        For Each rawLine In lines
            Dim line As String = rawLine.Trim()
            If line = "" Then Continue For

            Dim fields() As String
            If line.Contains(vbTab) Then
                fields = line.Split(New Char() {vbTab})
            ElseIf line.Contains(",") Then
                fields = line.Split(New Char() {","c})
            Else
                fields = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            End If

            If fields.Length < 2 Then Continue For

            Dim lowerLine As String = line.ToLowerInvariant()
            ' Only a line before any data can be a header; a data line sets headerParsed, so later
            ' lines mentioning "time" are parsed as data. A header such as
            ' "Pin,Verified,EventType,InOutState,Time_second" gives PIN 0, event 2, in/out 3 and
            ' time 4, since underscores are removed before the names are compared.
            If Not headerParsed AndAlso (lowerLine.Contains("pin") OrElse lowerLine.Contains("userid") OrElse lowerLine.Contains("time")) Then
                For k As Integer = 0 To fields.Length - 1
                    Dim fname As String = fields(k).Trim().ToLowerInvariant().Replace("_", "")
                    If fname = "pin" OrElse fname = "userid" OrElse fname = "enrollnumber" Then idxPin = k
                    If fname = "time" OrElse fname = "datetime" OrElse fname = "checktime" OrElse fname = "timesecond" Then idxTime = k
                    If fname = "eventtype" OrElse fname = "event" Then idxEvent = k
                    If fname = "inoutstate" OrElse fname = "inout" OrElse fname = "state" Then idxInOut = k
                    ' Status is used only when no inoutstate, inout or state column came before
                    ' it; such a column later in the header still overrides it.
                    If idxInOut < 0 AndAlso fname = "status" Then idxInOut = k
                Next
                headerParsed = True
                Continue For
            End If

            headerParsed = True
            Dim enrollNo As String = ""
            Dim logTime As DateTime
            If Not TryParseNewDeviceRecord(fields, idxPin, idxTime, enrollNo, logTime) Then Continue For
            Dim pinValue As Integer = 0
            ' PINs that are zero, negative or non-numeric, such as "0" or "A12", are dropped.
            If Not Integer.TryParse(enrollNo, pinValue) OrElse pinValue <= 0 Then
                Continue For
            End If
            If logTime.Date < fromDate OrElse logTime.Date > toDate Then Continue For

            Dim inOutMode As Integer = 0
            ' A missing column or a non-numeric value leaves the mode or event type at 0.
            If idxInOut >= 0 AndAlso idxInOut < fields.Length Then Integer.TryParse(fields(idxInOut).Trim(), inOutMode)
            Dim eventType As Integer = 0
            If idxEvent >= 0 AndAlso idxEvent < fields.Length Then Integer.TryParse(fields(idxEvent).Trim(), eventType)
            punches.Add(New PunchLog() With {.EnrollNo = enrollNo, .LogTime = logTime, .InOutMode = inOutMode, .EventType = eventType})
            count += 1
        Next

        Return count
    End Function

    ''' <summary>
    ''' An integer time field above 100000 is decoded as a packed device time, and then only the PIN
    ''' column can supply the enroll number. Otherwise candidates are tried in order: the time
    ''' field, joined to the next field when that one holds a colon, then each other field and each
    ''' adjacent pair. The first candidate that parses as a date wins.
    ''' </summary>
    Private Function TryParseNewDeviceRecord(parts() As String, pinIdx As Integer, timeIdx As Integer, ByRef enrollNo As String, ByRef logTime As DateTime) As Boolean
        enrollNo = ""
        logTime = DateTime.MinValue
        If pinIdx < parts.Length Then enrollNo = parts(pinIdx).Trim()

        Dim candidates As New List(Of String)()
        If timeIdx < parts.Length Then
            Dim tf As String = parts(timeIdx).Trim()
            Dim tLong As Long = 0
            If Long.TryParse(tf, tLong) AndAlso tLong > 100000 Then
                Return TryDecodeZkTime(tLong, logTime) AndAlso enrollNo <> ""
            End If

            ' A short date followed by a time field, as in "yyyy-MM-dd" then "HH:mm:ss", is joined
            ' into one candidate.
            If timeIdx + 1 < parts.Length AndAlso tf.Length <= 10 AndAlso parts(timeIdx + 1).IndexOf(":"c) >= 0 Then
                tf = (tf & " " & parts(timeIdx + 1).Trim()).Trim()
            End If
            candidates.Add(tf)
        End If

        For i As Integer = 0 To parts.Length - 1
            If i <> timeIdx Then candidates.Add(parts(i).Trim())
            If i + 1 < parts.Length Then
                candidates.Add((parts(i).Trim() & " " & parts(i + 1).Trim()).Trim())
            End If
        Next

        Dim formats() As String = {"yyyy-MM-dd HH:mm:ss", "yyyy/MM/dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy/MM/dd HH:mm", "dd/MM/yyyy HH:mm:ss", "dd-MM-yyyy HH:mm:ss"}
        For Each candidate In candidates
            ' Exact formats come first, then invariant parsing, then parsing with the current
            ' thread culture.
            If DateTime.TryParseExact(candidate, formats, CultureInfo.InvariantCulture, DateTimeStyles.None, logTime) OrElse DateTime.TryParse(candidate, CultureInfo.InvariantCulture, DateTimeStyles.None, logTime) OrElse DateTime.TryParse(candidate, logTime) Then
                ' With no PIN column value, the first field holding a positive integer becomes the
                ' enroll number.
                If enrollNo = "" Then
                    For Each part In parts
                        Dim v As Integer
                        If Integer.TryParse(part.Trim(), v) AndAlso v > 0 Then
                            enrollNo = part.Trim()
                            Exit For
                        End If
                    Next
                End If
                Return enrollNo <> ""
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Decodes a mixed-radix count: seconds base 60, minutes 60, hours 24, days 31 (plus 1), months
    ''' 12 (plus 1), years plus 2000. For example, 3723 gives 01:02:03 on day 1, month 1, year 2000.
    ''' A day beyond the month's length is clamped, so day 31 in month 4 becomes 30, and a year too
    ''' large for CInt returns False through the Catch.
    ''' </summary>
    Private Function TryDecodeZkTime(packed As Long, ByRef logTime As DateTime) As Boolean
        Try
            Dim tmp As Long = packed
            Dim sec As Integer = CInt(tmp Mod 60)
            tmp = tmp \ 60
            Dim min As Integer = CInt(tmp Mod 60)
            tmp = tmp \ 60
            Dim hour As Integer = CInt(tmp Mod 24)
            tmp = tmp \ 24
            Dim day As Integer = CInt(tmp Mod 31) + 1
            tmp = tmp \ 31
            Dim month As Integer = CInt(tmp Mod 12) + 1
            tmp = tmp \ 12
            Dim year As Integer = CInt(tmp) + 2000

            If year < 2000 OrElse month < 1 OrElse month > 12 OrElse day < 1 Then
                Return False
            End If

            Dim daysInMonth As Integer = DateTime.DaysInMonth(year, month)
            If day > daysInMonth Then day = daysInMonth
            logTime = New DateTime(year, month, day, hour, min, sec)
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds one grid row and saves it to the database at once. Returns False for skipped event
    ''' types and for a row that was not saved.
    ''' </summary>
    Private Function AddNewDeviceAttendanceRow(enrollNo As String, logTime As DateTime, inOutMode As Integer, eventType As Integer) As Boolean
        Dim saveType As Integer = GetAttendanceSaveType(inOutMode, eventType)
        If saveType < 0 Then Return False

        Dim dateText As String = logTime.ToString("yyyy/MM/dd")
        Dim timeText As String = logTime.ToString("HH:mm:ss")
        Dim employeeName As String = "موظف غير معرف في النظام"
        Try
            ' Quotes are doubled so a code containing an apostrophe does not break the Compute
            ' filter.
            Dim nameObj = Tb1.Compute("Min(EmployeeNameA)", "EmployeeCode='" & enrollNo.Replace("'", "''") & "'")
            If nameObj IsNot Nothing AndAlso Not IsDBNull(nameObj) AndAlso nameObj.ToString().Trim() <> "" Then
                employeeName = nameObj.ToString()
            End If
        Catch
        End Try

        Dim row As DataRow = Tb.NewRow()
        row("EmployeeCode") = enrollNo
        row("EmployeeNameA") = employeeName
        row("DateInsert") = dateText
        row("TimeInsert") = timeText
        ' The device column takes the combo's current text, not a value from the punch record.
        row("DeveID") = CmbDeveic.Text.ToString()
        If saveType = 0 Then
            row("TypeAt") = "حضور"
        Else
            row("TypeAt") = "إنصراف"
        End If
        ' The row is added before the insert, so it stays in the grid even when the save fails.
        Tb.Rows.Add(row)
        Return SaveAttendancePunch(enrollNo, dateText, timeText, saveType)
    End Function

    ''' <summary>
    ''' Selects the EmployeeCode cell of the last grid row, so the grid scrolls to the newest entry.
    ''' Errors, such as a missing column, are ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.CurrentCell = DataGridView1.Item("EmployeeCode", DataGridView1.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the punch, then, when AppTyp is 0, looks up its ID by code, date and time to log the
    ''' transfer. With duplicate rows the lookup returns whichever row the reader yields first.
    ''' Returns False, with nothing logged, when the punch was not saved.
    ''' </summary>
    Private Function SaveAttendancePunch(empId As String, dateIn As String, timeIn As String, saveType As Integer) As Boolean
        If Not SAVERECORD(empId, dateIn, timeIn, saveType) Then Return False
        If AppTyp = 0 Then
            ' Values are quote-doubled before being placed in the SQL text. MaxAccount returns 0
            ' when no row matches.
            Dim id As String = MaxAccount("Select ID from AttendanceEmployessAutomated where EmployeeCode='" & empId.Replace("'", "''") & "' and DateInsert='" & dateIn.Replace("'", "''") & "' and TimeInsert='" & timeIn.Replace("'", "''") & "'")
            Clsmain.SaveAllTransfer("إضافة حضور وأنصراف", 1000, 0, id, BranchID)
        End If
        Return True
    End Function

#Region "DATA BASE "
    ''' <summary>
    ''' Runs the query on a new connection and returns the first column of the first row as a
    ''' string. It returns 0 when there is no row, the value is empty or any error occurs.
    ''' </summary>
    Public Function MaxAccount(ByVal Sql As String)
        Try
            Dim con As SqlConnection = New SqlConnection()
            MaxAccount = 0
            Dim Dr As SqlDataReader
            con.ConnectionString = Sqlcon()
            Dim cmd As SqlCommand = New SqlCommand()
            cmd.Connection = con
            con.Open()
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader()
            If Dr.Read = True Then
                MaxAccount = Dr.Item(0).ToString()
            Else
                MaxAccount = 0
            End If
            If MaxAccount.ToString = "" Then
                MaxAccount = 0
            End If
            Dr.Close()
            con.Close()
        Catch ex As Exception
            MaxAccount = 0
        End Try
    End Function

    ''' <summary>
    ''' Inserts one punch with Done = False. Errors are swallowed; it returns True only when the
    ''' insert ran, so callers count only saved rows.
    ''' </summary>
    Public Function SAVERECORD(ByVal EmpID As String, ByVal DataIN As String, ByVal TimeIn As String, ByVal TypeAtt As Integer) As Boolean
        Try
            Dim con As SqlConnection = New SqlConnection()
            con.ConnectionString = Sqlcon()
            con.Open()
            Dim cmd As SqlCommand = New SqlCommand()
            cmd.Connection = con
            cmd.CommandType = CommandType.Text
            Try
                cmd.CommandText = "INSERT INTO [dbo].[AttendanceEmployessAutomated] ([EmployeeCode] ,[DateInsert],[TimeInsert],[Type],[Done],[DayID]) VALUES(@EmployeeCode,@DateInsert,@TimeInsert,@Type,@Done,@DayID)"
                cmd.Parameters.Add("@EmployeeCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@DateInsert", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@TimeInsert", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@Type", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                cmd.Parameters.Add("@DayID", SqlDbType.Int).Direction = ParameterDirection.Input
                cmd.Parameters(0).Value = EmpID
                cmd.Parameters(1).Value = DataIN
                cmd.Parameters(2).Value = TimeIn
                cmd.Parameters(3).Value = TypeAtt
                cmd.Parameters(4).Value = False
                ' DataIN is converted to Date under the current culture and passed through
                ' Clsmain.ConvertDateCalendar. DatePart("w") then gives its weekday number, with
                ' Sunday = 1 through Saturday = 7 by default.
                cmd.Parameters(5).Value = DatePart("w", Clsmain.ConvertDateCalendar(CType(DataIN, Date), "Gregorian", "ar-Sa"))
                Dim i As Integer = cmd.ExecuteNonQuery
                ' Reached only when ExecuteNonQuery did not throw. Every other path leaves the
                ' function's default value, False.
                SAVERECORD = True
            Catch ex As Exception
            End Try
            cmd.Dispose()
            con.Close()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' The database name comes from the registry value DBAttandance, or from ModFilesvb.DBName when
    ''' that is blank. AppTyp 0 uses Windows authentication; any other value uses the remote user ID
    ''' and password with a 9000-second connect timeout. On an exception it returns Nothing.
    ''' </summary>
    Public Function Sqlcon() As String
        Try
            Dim DBName As String = Clsmain.GetRegValue(Clsmain.GetApplicationName, "DBAttandance")
            If DBName = "" Then
                DBName = ModFilesvb.DBName
            End If
            If AppTyp = 0 Then
                Sqlcon = "Data Source=" & DbPath.Trim & ";Initial Catalog=" & DBName & ";Integrated Security=True"
            Else
                Sqlcon = "Data Source=" & DbPath.Trim & ";Initial Catalog=" & DBName & ";User ID=" & UserIdRemote & ";Password=" & UserPasswordRemote & ";connect Timeout=9000;"
            End If


        Catch ex As Exception
        End Try
    End Function


#End Region
End Class
