' Stand-in for the ECR library CoreSkybandECR, class InteroperableService, used by Classes
' (ClsNamiBank) to talk to the Nami payment terminal over a serial port and to frame and sign its
' requests. There are no serial ports here: the terminal on any COM port is the stand-in terminal
' (NamiTerminal), which answers from the amount and the card in the card file.
Public Class InteroperableService
    Private terminal As NamiTerminal
    Private connectedPort As Integer

    Public Property DtrEnable As Boolean
    Public Property RtsEnable As Boolean

    ''' <summary>Opens the port; 0 when a terminal answers there (any port above 0).</summary>
    Public Function doCOMConnection(ByVal portNo As Integer, ByVal baudRate As String, ByVal parity As String, ByVal dataBits As Integer, ByVal stopBits As Integer) As Integer
        If portNo <= 0 Then Return 1
        connectedPort = portNo
        If terminal Is Nothing Then terminal = New NamiTerminal()
        Return 0
    End Function

    ''' <summary>
    ''' Sends one request of the given type with its signature and waits for the answer (fields
    ''' separated by ';'). 0 when an answer came, 1 when the port is not open, 2 when the frame is bad.
    ''' </summary>
    Public Function doCOMTransaction(ByVal portNo As Integer, ByVal baudRate As String, ByVal parity As String, ByVal dataBits As Integer, ByVal stopBits As Integer,
                                     ByVal request As String, ByVal trxType As Integer, ByVal signature As String, ByRef response As String) As Integer
        If terminal Is Nothing OrElse portNo <> connectedPort Then Return 1
        Dim block(199) As Byte
        pack(request, trxType, signature, block)
        Dim answer As Byte() = terminal.AnswerFrame(block)
        If answer Is Nothing Then Return 2
        Dim sb As New System.Text.StringBuilder()
        For Each b As Byte In answer
            If b = 3 Then Exit For
            sb.Append(If(b = &HFC, ";"c, ChrW(b)))
        Next
        response = sb.ToString()
        Return 0
    End Function

    Public Sub doCOMDisconnection()
        connectedPort = 0
    End Sub

    ''' <summary>Lower-case hex SHA-256 of the text (UTF-8).</summary>
    Public Function ComputeSha256Hash(ByVal text As String) As String
        Return NamiTerminal.Sha256Hex(text)
    End Function

    ''' <summary>Frames a request into block: STX, type, fields and signature split by 0xFC, 0xFC, ETX, LRC.</summary>
    Public Shared Sub pack(ByVal request As String, ByVal trxType As Integer, ByVal signature As String, ByVal block As Byte())
        NamiTerminal.Pack(request, trxType, signature, block)
    End Sub
End Class
