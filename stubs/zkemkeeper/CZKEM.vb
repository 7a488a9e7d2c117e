' Stand-in for the attendance/fingerprint device SDK (COM class zkemkeeper.CZKEM), used by
' FilesManager (FrmAttendanceNotes) to read the punches from the device. The device's punch log
' is a local file, named by the environment variable ATTENDANCE_PUNCHES, else
' attendance-punches.txt in the current folder or the program's folder: a header line
' "Pin,Time,Status" and one punch a line, e.g. "1,2026-12-14 08:01:00,0" (employee number, time,
' in/out state). Connect_Net succeeds when that file exists.
Imports System.Globalization
Imports System.IO

''' <summary>
''' Plays the device from the punch file. Connect_Net reads the whole file into logText, and
''' ReadGeneralLogData parses it into punches and rewinds readIndex. SSR_GetGeneralLogData and
''' GetGeneralLogData share that cursor, so each punch is handed out once across both;
''' SSR_GetDeviceData returns the raw text instead. After Disconnect, every read fails until
''' Connect_Net and ReadGeneralLogData run again.
''' </summary>
Public Class CZKEM
    Private Class Punch
        Public EnrollNo As String
        Public Time As DateTime
        Public InOut As Integer
    End Class

    Private lastError As Integer
    Private logText As String
    Private punches As List(Of Punch)
    Private readIndex As Integer

    Private Shared Function PunchFile() As String
        Dim named As String = Environment.GetEnvironmentVariable("ATTENDANCE_PUNCHES")
        If Not String.IsNullOrEmpty(named) Then Return named
        If File.Exists("attendance-punches.txt") Then Return "attendance-punches.txt"
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "attendance-punches.txt")
    End Function

    ''' <summary>
    ''' The port is ignored, and the address only has to be non-blank; the real SDK opens a network
    ''' connection to the device at that address.
    ''' </summary>
    Public Function Connect_Net(ByVal IPAdd As String, ByVal Port As Integer) As Boolean
        If String.IsNullOrWhiteSpace(IPAdd) OrElse Not File.Exists(PunchFile()) Then
            lastError = -201   ' device not reachable
            Return False
        End If
        logText = File.ReadAllText(PunchFile())
        lastError = 0
        Return True
    End Function

    Public Sub Disconnect()
        logText = Nothing
        punches = Nothing
    End Sub

    Public Function GetLastError(ByRef dwErrorCode As Integer) As Boolean
        dwErrorCode = lastError
        Return True
    End Function

    Public Function EnableDevice(ByVal dwMachineNumber As Integer, ByVal bFlag As Boolean) As Boolean
        Return logText IsNot Nothing
    End Function

    ''' <summary>Loads the punch log for the Get…GeneralLogData calls; False (error 0) when it holds none.</summary>
    Public Function ReadGeneralLogData(ByVal dwMachineNumber As Integer) As Boolean
        If logText Is Nothing Then lastError = -1 : Return False
        punches = New List(Of Punch)
        For Each line In logText.Replace(vbCr, "").Split(New Char() {vbLf(0)}, StringSplitOptions.RemoveEmptyEntries)
            Dim f As String() = line.Split(New Char() {","c, vbTab(0)})
            Dim t As DateTime
            If f.Length >= 2 AndAlso DateTime.TryParse(f(1).Trim(), CultureInfo.InvariantCulture, DateTimeStyles.None, t) Then
                Dim inOut As Integer = 0
                If f.Length >= 3 Then Integer.TryParse(f(2).Trim(), inOut)
                punches.Add(New Punch With {.EnrollNo = f(0).Trim(), .Time = t, .InOut = inOut})
            End If
        Next
        readIndex = 0
        lastError = If(punches.Count = 0, 0, lastError)
        Return punches.Count > 0
    End Function

    Public Function SSR_GetGeneralLogData(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer,
                                          ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer,
                                          ByRef dwSecond As Integer, ByRef dwWorkCode As Integer) As Boolean
        If punches Is Nothing OrElse readIndex >= punches.Count Then Return False
        Dim p As Punch = punches(readIndex)
        readIndex += 1
        dwEnrollNumber = p.EnrollNo : dwVerifyMode = 1 : dwInOutMode = p.InOut : dwWorkCode = 0
        dwYear = p.Time.Year : dwMonth = p.Time.Month : dwDay = p.Time.Day
        dwHour = p.Time.Hour : dwMinute = p.Time.Minute : dwSecond = p.Time.Second
        Return True
    End Function

    Public Function GetGeneralLogData(ByVal dwMachineNumber As Integer, ByRef dwTMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwEMachineNumber As Integer,
                                      ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer,
                                      ByRef dwHour As Integer, ByRef dwMinute As Integer) As Boolean
        Do
            If punches Is Nothing OrElse readIndex >= punches.Count Then Return False
            Dim p As Punch = punches(readIndex)
            readIndex += 1
            ' This older call carries numeric employee numbers only.
            If Integer.TryParse(p.EnrollNo, dwEnrollNumber) Then
                dwTMachineNumber = dwMachineNumber : dwEMachineNumber = dwMachineNumber
                dwVerifyMode = 1 : dwInOutMode = p.InOut
                dwYear = p.Time.Year : dwMonth = p.Time.Month : dwDay = p.Time.Day
                dwHour = p.Time.Hour : dwMinute = p.Time.Minute
                Return True
            End If
        Loop
    End Function

    ''' <summary>Returns the device table "transaction"/"attlog" as text (header line, one punch a line).</summary>
    Public Function SSR_GetDeviceData(ByVal dwMachineNumber As Integer, ByRef Buffer As String, ByVal BufferSize As Integer, ByVal TableName As String,
                                      ByVal FieldNames As String, ByVal Filter As String, ByVal Options As String) As Boolean
        If logText Is Nothing Then lastError = -1 : Return False
        If Not (String.Equals(TableName, "transaction", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(TableName, "attlog", StringComparison.OrdinalIgnoreCase)) Then
            lastError = -3 : Return False
        End If
        If logText.Length >= BufferSize Then lastError = -2 : Return False
        Buffer = logText
        Return True
    End Function
End Class
